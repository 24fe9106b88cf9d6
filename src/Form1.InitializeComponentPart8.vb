Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart8()
        '
        'TransferClear
        '
        Me.TransferClear.Size = New System.Drawing.Size(160, 23)
        Me.TransferClear.TabIndex = 8
        Me.TransferClear.Text = "Clear Data From DLL"
        '
        'FastTransferFrom
        '
        Me.FastTransferFrom.Location = New System.Drawing.Point(8, 88)
        Me.FastTransferFrom.Name = "FastTransferFrom"
        Me.FastTransferFrom.Size = New System.Drawing.Size(160, 23)
        Me.FastTransferFrom.TabIndex = 7
        Me.FastTransferFrom.Text = "Fast Transfer Data From DLL"
        '
        'TransferFrom
        '
        Me.TransferFrom.Location = New System.Drawing.Point(8, 56)
        Me.TransferFrom.Name = "TransferFrom"
        Me.TransferFrom.Size = New System.Drawing.Size(160, 23)
        Me.TransferFrom.TabIndex = 6
        Me.TransferFrom.Text = "Transfer Data From DLL"
        '
        'TabPageDefault
        '
        Me.TabPageDefault.Controls.Add(Me.GroupBox90)
        Me.TabPageDefault.Controls.Add(Me.GroupBox89)
        Me.TabPageDefault.Controls.Add(Me.ColorBlue)
        Me.TabPageDefault.Controls.Add(Me.ColorGreen)
        Me.TabPageDefault.Controls.Add(Me.ColorRed)
        Me.TabPageDefault.Controls.Add(Me.Label46)
        Me.TabPageDefault.Controls.Add(Me.Label30)
        Me.TabPageDefault.Controls.Add(Me.RwxTag)
        Me.TabPageDefault.Controls.Add(Me.RwxTextureModes)
        Me.TabPageDefault.Controls.Add(Me.RwxLightSampling)
        Me.TabPageDefault.Controls.Add(Me.RwxGeometrySampling)
        Me.TabPageDefault.Controls.Add(Me.Label31)
        Me.TabPageDefault.Controls.Add(Me.Label32)
        Me.TabPageDefault.Controls.Add(Me.Label33)
        Me.TabPageDefault.Controls.Add(Me.Label28)
        Me.TabPageDefault.Controls.Add(Me.DoubleSided)
        Me.TabPageDefault.Controls.Add(Me.Label29)
        Me.TabPageDefault.Controls.Add(Me.DxfColor)
        Me.TabPageDefault.Controls.Add(Me.Label27)
        Me.TabPageDefault.Controls.Add(Me.CreaseAngle)
        Me.TabPageDefault.Controls.Add(Me.Label26)
        Me.TabPageDefault.Controls.Add(Me.IndexRefraction)
        Me.TabPageDefault.Controls.Add(Me.Label22)
        Me.TabPageDefault.Controls.Add(Me.TransparencyBlue)
        Me.TabPageDefault.Controls.Add(Me.TransparencyGreen)
        Me.TabPageDefault.Controls.Add(Me.TransparencyRed)
        Me.TabPageDefault.Controls.Add(Me.Label23)
        Me.TabPageDefault.Controls.Add(Me.Label24)
        Me.TabPageDefault.Controls.Add(Me.Label25)
        Me.TabPageDefault.Controls.Add(Me.Transparency1)
        Me.TabPageDefault.Controls.Add(Me.Shininess)
        Me.TabPageDefault.Controls.Add(Me.Roughness)
        Me.TabPageDefault.Controls.Add(Me.Label21)
        Me.TabPageDefault.Controls.Add(Me.EmissiveBlue)
        Me.TabPageDefault.Controls.Add(Me.EmissiveGreen)
        Me.TabPageDefault.Controls.Add(Me.EmissiveRed)
        Me.TabPageDefault.Controls.Add(Me.SpecularBlue)
        Me.TabPageDefault.Controls.Add(Me.DiffuseBlue)
        Me.TabPageDefault.Controls.Add(Me.AmbientBlue)
        Me.TabPageDefault.Controls.Add(Me.SpecularGreen)
        Me.TabPageDefault.Controls.Add(Me.DiffuseGreen)
        Me.TabPageDefault.Controls.Add(Me.AmbientGreen)
        Me.TabPageDefault.Controls.Add(Me.SpecularRed)
        Me.TabPageDefault.Controls.Add(Me.DiffuseRed)
        Me.TabPageDefault.Controls.Add(Me.AmbientRed)
        Me.TabPageDefault.Controls.Add(Me.Label18)
        Me.TabPageDefault.Controls.Add(Me.Label19)
        Me.TabPageDefault.Controls.Add(Me.Label20)
        Me.TabPageDefault.Controls.Add(Me.Label17)
        Me.TabPageDefault.Controls.Add(Me.Label16)
        Me.TabPageDefault.Controls.Add(Me.Label15)
        Me.TabPageDefault.Controls.Add(Me.Specular1)
        Me.TabPageDefault.Controls.Add(Me.Diffuse1)
        Me.TabPageDefault.Controls.Add(Me.ClearDefaultMaterials)
        Me.TabPageDefault.Controls.Add(Me.GetDefaultMaterials)
        Me.TabPageDefault.Controls.Add(Me.Ambient1)
        Me.TabPageDefault.Location = New System.Drawing.Point(4, 40)
        Me.TabPageDefault.Name = "TabPageDefault"
        Me.TabPageDefault.Size = New System.Drawing.Size(408, 824)
        Me.TabPageDefault.TabIndex = 7
        Me.TabPageDefault.Text = "Default"
        '
        'GroupBox90
        '
        Me.GroupBox90.Controls.Add(Me.OglLightPositionZ)
        Me.GroupBox90.Controls.Add(Me.OglLightSpecularAlpha)
        Me.GroupBox90.Controls.Add(Me.OglLightDiffuseAlpha)
        Me.GroupBox90.Controls.Add(Me.OglLightAmbientAlpha)
        Me.GroupBox90.Controls.Add(Me.SetOglLight)
        Me.GroupBox90.Controls.Add(Me.OglLightEnabled)
        Me.GroupBox90.Controls.Add(Me.OglLightPositionY)
        Me.GroupBox90.Controls.Add(Me.OglLightPositionX)
        Me.GroupBox90.Controls.Add(Me.Label139)
        Me.GroupBox90.Controls.Add(Me.OglLightSpecularBlue)
        Me.GroupBox90.Controls.Add(Me.OglLightSpecularGreen)
        Me.GroupBox90.Controls.Add(Me.OglLightSpecularRed)
        Me.GroupBox90.Controls.Add(Me.Label138)
        Me.GroupBox90.Controls.Add(Me.OglLightDiffuseBlue)
        Me.GroupBox90.Controls.Add(Me.OglLightDiffuseGreen)
        Me.GroupBox90.Controls.Add(Me.OglLightDiffuseRed)
        Me.GroupBox90.Controls.Add(Me.Label137)
        Me.GroupBox90.Controls.Add(Me.OglLightAmbientBlue)
        Me.GroupBox90.Controls.Add(Me.OglLightAmbientGreen)
        Me.GroupBox90.Controls.Add(Me.OglLightAmbientRed)
        Me.GroupBox90.Controls.Add(Me.Label136)
        Me.GroupBox90.Controls.Add(Me.Label135)
        Me.GroupBox90.Controls.Add(Me.Label134)
        Me.GroupBox90.Controls.Add(Me.Label133)
        Me.GroupBox90.Controls.Add(Me.Label132)
        Me.GroupBox90.Controls.Add(Me.GroupBox91)
        Me.GroupBox90.Location = New System.Drawing.Point(8, 448)
        Me.GroupBox90.Name = "GroupBox90"
        Me.GroupBox90.Size = New System.Drawing.Size(344, 224)
        Me.GroupBox90.TabIndex = 56
        Me.GroupBox90.TabStop = False
        Me.GroupBox90.Text = "OpenGL Directional Lights"
        '
        'OglLightPositionZ
        '
        Me.OglLightPositionZ.Location = New System.Drawing.Point(216, 168)
        Me.OglLightPositionZ.Name = "OglLightPositionZ"
        Me.OglLightPositionZ.Size = New System.Drawing.Size(48, 20)
        Me.OglLightPositionZ.TabIndex = 26
        '
        'OglLightSpecularAlpha
        '
        Me.OglLightSpecularAlpha.Location = New System.Drawing.Point(272, 136)
        Me.OglLightSpecularAlpha.Name = "OglLightSpecularAlpha"
        Me.OglLightSpecularAlpha.Size = New System.Drawing.Size(48, 20)
        Me.OglLightSpecularAlpha.TabIndex = 25
        '
        'OglLightDiffuseAlpha
        '
        Me.OglLightDiffuseAlpha.Location = New System.Drawing.Point(272, 104)
        Me.OglLightDiffuseAlpha.Name = "OglLightDiffuseAlpha"
        Me.OglLightDiffuseAlpha.Size = New System.Drawing.Size(48, 20)
        Me.OglLightDiffuseAlpha.TabIndex = 24
        '
        'OglLightAmbientAlpha
        '
        Me.OglLightAmbientAlpha.Location = New System.Drawing.Point(272, 72)
        Me.OglLightAmbientAlpha.Name = "OglLightAmbientAlpha"
        Me.OglLightAmbientAlpha.Size = New System.Drawing.Size(48, 20)
        Me.OglLightAmbientAlpha.TabIndex = 23
        '
        'SetOglLight
        '
        Me.SetOglLight.Location = New System.Drawing.Point(272, 192)
        Me.SetOglLight.Name = "SetOglLight"
        Me.SetOglLight.Size = New System.Drawing.Size(64, 23)
        Me.SetOglLight.TabIndex = 22
        Me.SetOglLight.Text = "Set Light"
        '
        'OglLightEnabled
        '
        Me.OglLightEnabled.Location = New System.Drawing.Point(8, 192)
        Me.OglLightEnabled.Name = "OglLightEnabled"
        Me.OglLightEnabled.Size = New System.Drawing.Size(136, 24)
        Me.OglLightEnabled.TabIndex = 21
        Me.OglLightEnabled.Text = "Enabled (Turned On)"
        '
        'OglLightPositionY
        '
        Me.OglLightPositionY.Location = New System.Drawing.Point(160, 168)
        Me.OglLightPositionY.Name = "OglLightPositionY"
        Me.OglLightPositionY.Size = New System.Drawing.Size(48, 20)
        Me.OglLightPositionY.TabIndex = 20
        '
        'OglLightPositionX
        '
        Me.OglLightPositionX.Location = New System.Drawing.Point(104, 168)
        Me.OglLightPositionX.Name = "OglLightPositionX"
        Me.OglLightPositionX.Size = New System.Drawing.Size(48, 20)
        Me.OglLightPositionX.TabIndex = 19
        '
        'Label139
        '
        Me.Label139.Location = New System.Drawing.Point(64, 168)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(40, 23)
        Me.Label139.TabIndex = 18
        Me.Label139.Text = "XYZ"
        '
        'OglLightSpecularBlue
        '
        Me.OglLightSpecularBlue.Location = New System.Drawing.Point(216, 136)
        Me.OglLightSpecularBlue.Name = "OglLightSpecularBlue"
        Me.OglLightSpecularBlue.Size = New System.Drawing.Size(48, 20)
        Me.OglLightSpecularBlue.TabIndex = 17
        '
        'OglLightSpecularGreen
        '
        Me.OglLightSpecularGreen.Location = New System.Drawing.Point(160, 136)
        Me.OglLightSpecularGreen.Name = "OglLightSpecularGreen"
        Me.OglLightSpecularGreen.Size = New System.Drawing.Size(48, 20)
        Me.OglLightSpecularGreen.TabIndex = 16
        '
        'OglLightSpecularRed
        '
        Me.OglLightSpecularRed.Location = New System.Drawing.Point(104, 136)
        Me.OglLightSpecularRed.Name = "OglLightSpecularRed"
        Me.OglLightSpecularRed.Size = New System.Drawing.Size(48, 20)
        Me.OglLightSpecularRed.TabIndex = 15
        '
        'Label138
        '
        Me.Label138.Location = New System.Drawing.Point(64, 136)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(40, 23)
        Me.Label138.TabIndex = 14
        Me.Label138.Text = "RGBA"
        '
        'OglLightDiffuseBlue
        '
        Me.OglLightDiffuseBlue.Location = New System.Drawing.Point(216, 104)
        Me.OglLightDiffuseBlue.Name = "OglLightDiffuseBlue"
        Me.OglLightDiffuseBlue.Size = New System.Drawing.Size(48, 20)
        Me.OglLightDiffuseBlue.TabIndex = 13
        '
        'OglLightDiffuseGreen
        '
        Me.OglLightDiffuseGreen.Location = New System.Drawing.Point(160, 104)
        Me.OglLightDiffuseGreen.Name = "OglLightDiffuseGreen"
        Me.OglLightDiffuseGreen.Size = New System.Drawing.Size(48, 20)
        Me.OglLightDiffuseGreen.TabIndex = 12
        '
        'OglLightDiffuseRed
        '
        Me.OglLightDiffuseRed.Location = New System.Drawing.Point(104, 104)
        Me.OglLightDiffuseRed.Name = "OglLightDiffuseRed"
        Me.OglLightDiffuseRed.Size = New System.Drawing.Size(48, 20)
        Me.OglLightDiffuseRed.TabIndex = 11
        '
        'Label137
        '
        Me.Label137.Location = New System.Drawing.Point(64, 104)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(40, 23)
        Me.Label137.TabIndex = 10
        Me.Label137.Text = "RGBA"
        '
        'OglLightAmbientBlue
        '
        Me.OglLightAmbientBlue.Location = New System.Drawing.Point(216, 72)
        Me.OglLightAmbientBlue.Name = "OglLightAmbientBlue"
        Me.OglLightAmbientBlue.Size = New System.Drawing.Size(48, 20)
        Me.OglLightAmbientBlue.TabIndex = 9
        '
        'OglLightAmbientGreen
        '
        Me.OglLightAmbientGreen.Location = New System.Drawing.Point(160, 72)
        Me.OglLightAmbientGreen.Name = "OglLightAmbientGreen"
        Me.OglLightAmbientGreen.Size = New System.Drawing.Size(48, 20)
        Me.OglLightAmbientGreen.TabIndex = 8
        '
        'OglLightAmbientRed
        '
        Me.OglLightAmbientRed.Location = New System.Drawing.Point(104, 72)
        Me.OglLightAmbientRed.Name = "OglLightAmbientRed"
        Me.OglLightAmbientRed.Size = New System.Drawing.Size(48, 20)
        Me.OglLightAmbientRed.TabIndex = 7
        '
        'Label136
        '
        Me.Label136.Location = New System.Drawing.Point(64, 72)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(40, 23)
        Me.Label136.TabIndex = 6
        Me.Label136.Text = "RGBA"
        '
        'Label135
        '
        Me.Label135.Location = New System.Drawing.Point(8, 168)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(48, 23)
        Me.Label135.TabIndex = 4
        Me.Label135.Text = "Position"
        '
        'Label134
        '
        Me.Label134.Location = New System.Drawing.Point(8, 136)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(56, 23)
        Me.Label134.TabIndex = 3
        Me.Label134.Text = "Specular"
        '
        'Label133
        '
        Me.Label133.Location = New System.Drawing.Point(8, 104)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(40, 23)
        Me.Label133.TabIndex = 2
        Me.Label133.Text = "Diffuse"
        '
        'Label132
        '
        Me.Label132.Location = New System.Drawing.Point(8, 72)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(48, 23)
        Me.Label132.TabIndex = 1
        Me.Label132.Text = "Ambient"
        '
        'GroupBox91
        '
        Me.GroupBox91.Controls.Add(Me.OglLight7)
        Me.GroupBox91.Controls.Add(Me.OglLight6)
        Me.GroupBox91.Controls.Add(Me.OglLight5)
        Me.GroupBox91.Controls.Add(Me.OglLight4)
        Me.GroupBox91.Controls.Add(Me.OglLight3)
        Me.GroupBox91.Controls.Add(Me.OglLight2)
        Me.GroupBox91.Controls.Add(Me.OglLight1)
        Me.GroupBox91.Controls.Add(Me.OglLight0)
        Me.GroupBox91.Location = New System.Drawing.Point(8, 16)
        Me.GroupBox91.Name = "GroupBox91"
        Me.GroupBox91.Size = New System.Drawing.Size(328, 48)
        Me.GroupBox91.TabIndex = 0
        Me.GroupBox91.TabStop = False
        Me.GroupBox91.Text = "Select Light"
        '
        'OglLight7
        '
        Me.OglLight7.Location = New System.Drawing.Point(288, 16)
        Me.OglLight7.Name = "OglLight7"
        Me.OglLight7.Size = New System.Drawing.Size(32, 24)
        Me.OglLight7.TabIndex = 7
        Me.OglLight7.Text = "7"
        '
        'OglLight6
        '
        Me.OglLight6.Location = New System.Drawing.Point(248, 16)
        Me.OglLight6.Name = "OglLight6"
        Me.OglLight6.Size = New System.Drawing.Size(32, 24)
        Me.OglLight6.TabIndex = 6
        Me.OglLight6.Text = "6"
        '
        'OglLight5
        '
        Me.OglLight5.Location = New System.Drawing.Point(208, 16)
        Me.OglLight5.Name = "OglLight5"
        Me.OglLight5.Size = New System.Drawing.Size(32, 24)
        Me.OglLight5.TabIndex = 5
        Me.OglLight5.Text = "5"
        '
        'OglLight4
        '
        Me.OglLight4.Location = New System.Drawing.Point(168, 16)
        Me.OglLight4.Name = "OglLight4"
        Me.OglLight4.Size = New System.Drawing.Size(32, 24)
        Me.OglLight4.TabIndex = 4
        Me.OglLight4.Text = "4"
        '
        'OglLight3
        '
        Me.OglLight3.Location = New System.Drawing.Point(128, 16)
        Me.OglLight3.Name = "OglLight3"
        Me.OglLight3.Size = New System.Drawing.Size(32, 24)
        Me.OglLight3.TabIndex = 3
        Me.OglLight3.Text = "3"
        '
        'OglLight2
        '
        Me.OglLight2.Location = New System.Drawing.Point(88, 16)
        Me.OglLight2.Name = "OglLight2"
        Me.OglLight2.Size = New System.Drawing.Size(32, 24)
        Me.OglLight2.TabIndex = 2
        Me.OglLight2.Text = "2"
        '
        'OglLight1
        '
        Me.OglLight1.Location = New System.Drawing.Point(48, 16)
        Me.OglLight1.Name = "OglLight1"
        Me.OglLight1.Size = New System.Drawing.Size(32, 24)
        Me.OglLight1.TabIndex = 1
        Me.OglLight1.Text = "1"
        '
        'OglLight0
        '
        Me.OglLight0.Location = New System.Drawing.Point(8, 16)
        Me.OglLight0.Name = "OglLight0"
        Me.OglLight0.Size = New System.Drawing.Size(32, 24)
        Me.OglLight0.TabIndex = 0
        Me.OglLight0.Text = "0"
        '
        'GroupBox89
        '
        Me.GroupBox89.Controls.Add(Me.OglGlobalAmbientAlpha)
        Me.GroupBox89.Controls.Add(Me.OglGlobalAmbientBlue)
        Me.GroupBox89.Controls.Add(Me.OglGlobalAmbientGreen)
        Me.GroupBox89.Controls.Add(Me.OglGlobalAmbientRed)
        Me.GroupBox89.Controls.Add(Me.Label131)
        Me.GroupBox89.Controls.Add(Me.SetOglGlobalAmbient)
        Me.GroupBox89.Controls.Add(Me.GetOglGlobalAmbient)
        Me.GroupBox89.Location = New System.Drawing.Point(8, 392)
        Me.GroupBox89.Name = "GroupBox89"
        Me.GroupBox89.Size = New System.Drawing.Size(384, 48)
        Me.GroupBox89.TabIndex = 55
        Me.GroupBox89.TabStop = False
        Me.GroupBox89.Text = "OpenGL Global Ambient Light"
        '
        'OglGlobalAmbientAlpha
        '
        Me.OglGlobalAmbientAlpha.Location = New System.Drawing.Point(312, 16)
        Me.OglGlobalAmbientAlpha.Name = "OglGlobalAmbientAlpha"
        Me.OglGlobalAmbientAlpha.Size = New System.Drawing.Size(48, 20)
        Me.OglGlobalAmbientAlpha.TabIndex = 6
        '
        'OglGlobalAmbientBlue
        '
        Me.OglGlobalAmbientBlue.Location = New System.Drawing.Point(256, 16)
        Me.OglGlobalAmbientBlue.Name = "OglGlobalAmbientBlue"
        Me.OglGlobalAmbientBlue.Size = New System.Drawing.Size(48, 20)
        Me.OglGlobalAmbientBlue.TabIndex = 5
        '
        'OglGlobalAmbientGreen
        '
        Me.OglGlobalAmbientGreen.Location = New System.Drawing.Point(200, 16)
        Me.OglGlobalAmbientGreen.Name = "OglGlobalAmbientGreen"
        Me.OglGlobalAmbientGreen.Size = New System.Drawing.Size(48, 20)
        Me.OglGlobalAmbientGreen.TabIndex = 4
        '
        'OglGlobalAmbientRed
        '
        Me.OglGlobalAmbientRed.Location = New System.Drawing.Point(144, 16)
        Me.OglGlobalAmbientRed.Name = "OglGlobalAmbientRed"
        Me.OglGlobalAmbientRed.Size = New System.Drawing.Size(48, 20)
        Me.OglGlobalAmbientRed.TabIndex = 3
        '
        'Label131
        '
        Me.Label131.Location = New System.Drawing.Point(104, 16)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(40, 23)
        Me.Label131.TabIndex = 2
        Me.Label131.Text = "RGBA"
        '
        'SetOglGlobalAmbient
        '
        Me.SetOglGlobalAmbient.Location = New System.Drawing.Point(56, 16)
        Me.SetOglGlobalAmbient.Name = "SetOglGlobalAmbient"
        Me.SetOglGlobalAmbient.Size = New System.Drawing.Size(40, 23)
        Me.SetOglGlobalAmbient.TabIndex = 1
        Me.SetOglGlobalAmbient.Text = "Set"
        '
        'GetOglGlobalAmbient
        '
        Me.GetOglGlobalAmbient.Location = New System.Drawing.Point(8, 16)
        Me.GetOglGlobalAmbient.Name = "GetOglGlobalAmbient"
        Me.GetOglGlobalAmbient.Size = New System.Drawing.Size(40, 23)
        Me.GetOglGlobalAmbient.TabIndex = 0
        Me.GetOglGlobalAmbient.Text = "Get"
        '
        'ColorBlue
        '
        Me.ColorBlue.Location = New System.Drawing.Point(304, 64)
        Me.ColorBlue.Name = "ColorBlue"
        Me.ColorBlue.Size = New System.Drawing.Size(40, 20)
        Me.ColorBlue.TabIndex = 54
        '
        'ColorGreen
        '
        Me.ColorGreen.Location = New System.Drawing.Point(256, 64)
        Me.ColorGreen.Name = "ColorGreen"
        Me.ColorGreen.Size = New System.Drawing.Size(40, 20)
        Me.ColorGreen.TabIndex = 53
        '
        'ColorRed
        '
        Me.ColorRed.Location = New System.Drawing.Point(208, 64)
        Me.ColorRed.Name = "ColorRed"
        Me.ColorRed.Size = New System.Drawing.Size(40, 20)
        Me.ColorRed.TabIndex = 52
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(128, 64)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(72, 16)
        Me.Label46.TabIndex = 51
        Me.Label46.Text = "Color RGB"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(152, 368)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(80, 16)
        Me.Label30.TabIndex = 50
        Me.Label30.Text = "RWX Tag"
        '
        'RwxTag
        '
        Me.RwxTag.Location = New System.Drawing.Point(288, 368)
        Me.RwxTag.Name = "RwxTag"
        Me.RwxTag.Size = New System.Drawing.Size(40, 20)
        Me.RwxTag.TabIndex = 49
        '
        'RwxTextureModes
        '
        Me.RwxTextureModes.Location = New System.Drawing.Point(288, 344)
        Me.RwxTextureModes.Name = "RwxTextureModes"
        Me.RwxTextureModes.Size = New System.Drawing.Size(40, 20)
        Me.RwxTextureModes.TabIndex = 48
        '
        'RwxLightSampling
        '
        Me.RwxLightSampling.Location = New System.Drawing.Point(288, 320)
        Me.RwxLightSampling.Name = "RwxLightSampling"
        Me.RwxLightSampling.Size = New System.Drawing.Size(40, 20)
        Me.RwxLightSampling.TabIndex = 47
        '
        'RwxGeometrySampling
        '
        Me.RwxGeometrySampling.Location = New System.Drawing.Point(288, 296)
        Me.RwxGeometrySampling.Name = "RwxGeometrySampling"
        Me.RwxGeometrySampling.Size = New System.Drawing.Size(40, 20)
        Me.RwxGeometrySampling.TabIndex = 46
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(152, 344)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(112, 16)
        Me.Label31.TabIndex = 45
        Me.Label31.Text = "RWX Texture Modes"
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(152, 320)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(112, 16)
        Me.Label32.TabIndex = 44
        Me.Label32.Text = "RWX Light Sampling"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(152, 296)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(136, 16)
        Me.Label33.TabIndex = 43
        Me.Label33.Text = "RWX Geometry Sampling"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(8, 320)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(72, 16)
        Me.Label28.TabIndex = 42
        Me.Label28.Text = "Double Sided"
        '
        'DoubleSided
        '
        Me.DoubleSided.Location = New System.Drawing.Point(80, 320)
        Me.DoubleSided.Name = "DoubleSided"
        Me.DoubleSided.Size = New System.Drawing.Size(40, 20)
        Me.DoubleSided.TabIndex = 41
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(8, 296)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(64, 16)
        Me.Label29.TabIndex = 40
        Me.Label29.Text = "DXF Color"
        '
        'DxfColor
        '
        Me.DxfColor.Location = New System.Drawing.Point(80, 296)
        Me.DxfColor.Name = "DxfColor"
        Me.DxfColor.Size = New System.Drawing.Size(40, 20)
        Me.DxfColor.TabIndex = 39
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(8, 256)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(88, 16)
        Me.Label27.TabIndex = 38
        Me.Label27.Text = "Crease Angle"
        '
        'CreaseAngle
        '
        Me.CreaseAngle.Location = New System.Drawing.Point(128, 256)
        Me.CreaseAngle.Name = "CreaseAngle"
        Me.CreaseAngle.Size = New System.Drawing.Size(40, 20)
        Me.CreaseAngle.TabIndex = 37
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(8, 232)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(104, 16)
        Me.Label26.TabIndex = 36
        Me.Label26.Text = "Index of Refraction"
        '
        'IndexRefraction
        '
        Me.IndexRefraction.Location = New System.Drawing.Point(128, 232)
        Me.IndexRefraction.Name = "IndexRefraction"
        Me.IndexRefraction.Size = New System.Drawing.Size(40, 20)
        Me.IndexRefraction.TabIndex = 35
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(208, 184)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(104, 16)
        Me.Label22.TabIndex = 34
        Me.Label22.Text = "Transparency RGB"
        '
        'TransparencyBlue
        '
        Me.TransparencyBlue.Location = New System.Drawing.Point(304, 208)
        Me.TransparencyBlue.Name = "TransparencyBlue"
        Me.TransparencyBlue.Size = New System.Drawing.Size(40, 20)
        Me.TransparencyBlue.TabIndex = 33
        '
        'TransparencyGreen
        '
        Me.TransparencyGreen.Location = New System.Drawing.Point(256, 208)
        Me.TransparencyGreen.Name = "TransparencyGreen"
        Me.TransparencyGreen.Size = New System.Drawing.Size(40, 20)
        Me.TransparencyGreen.TabIndex = 32
        '
        'TransparencyRed
        '
        Me.TransparencyRed.Location = New System.Drawing.Point(208, 208)
        Me.TransparencyRed.Name = "TransparencyRed"
        Me.TransparencyRed.Size = New System.Drawing.Size(40, 20)
        Me.TransparencyRed.TabIndex = 31
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 208)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(88, 16)
        Me.Label23.TabIndex = 30
        Me.Label23.Text = "Transparency 1"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(8, 184)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(56, 16)
        Me.Label24.TabIndex = 29
        Me.Label24.Text = "Shininess"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(8, 160)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(64, 16)
        Me.Label25.TabIndex = 28
        Me.Label25.Text = "Roughness"
        '
        'Transparency1
        '
        Me.Transparency1.Location = New System.Drawing.Point(104, 208)
        Me.Transparency1.Name = "Transparency1"
        Me.Transparency1.Size = New System.Drawing.Size(40, 20)
        Me.Transparency1.TabIndex = 27
        '
        'Shininess
        '
        Me.Shininess.Location = New System.Drawing.Point(80, 184)
        Me.Shininess.Name = "Shininess"
        Me.Shininess.Size = New System.Drawing.Size(40, 20)
        Me.Shininess.TabIndex = 26
        '
        'Roughness
        '
        Me.Roughness.Location = New System.Drawing.Point(80, 160)
        Me.Roughness.Name = "Roughness"
        Me.Roughness.Size = New System.Drawing.Size(40, 20)
        Me.Roughness.TabIndex = 25
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(128, 136)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(80, 16)
        Me.Label21.TabIndex = 24
        Me.Label21.Text = "Emissive RGB"
        '
        'EmissiveBlue
        '
        Me.EmissiveBlue.Location = New System.Drawing.Point(304, 136)
        Me.EmissiveBlue.Name = "EmissiveBlue"
        Me.EmissiveBlue.Size = New System.Drawing.Size(40, 20)
        Me.EmissiveBlue.TabIndex = 23
        '
        'EmissiveGreen
        '
        Me.EmissiveGreen.Location = New System.Drawing.Point(256, 136)
        Me.EmissiveGreen.Name = "EmissiveGreen"
        Me.EmissiveGreen.Size = New System.Drawing.Size(40, 20)
        Me.EmissiveGreen.TabIndex = 22
        '
        'EmissiveRed
        '
        Me.EmissiveRed.Location = New System.Drawing.Point(208, 136)
        Me.EmissiveRed.Name = "EmissiveRed"
        Me.EmissiveRed.Size = New System.Drawing.Size(40, 20)
        Me.EmissiveRed.TabIndex = 21
        '
        'SpecularBlue
        '
        Me.SpecularBlue.Location = New System.Drawing.Point(304, 112)
        Me.SpecularBlue.Name = "SpecularBlue"
        Me.SpecularBlue.Size = New System.Drawing.Size(40, 20)
        Me.SpecularBlue.TabIndex = 20
        '
        'DiffuseBlue
        '
        Me.DiffuseBlue.Location = New System.Drawing.Point(304, 88)
        Me.DiffuseBlue.Name = "DiffuseBlue"
        Me.DiffuseBlue.Size = New System.Drawing.Size(40, 20)
        Me.DiffuseBlue.TabIndex = 19
        '
        'AmbientBlue
        '
        Me.AmbientBlue.Location = New System.Drawing.Point(304, 40)
        Me.AmbientBlue.Name = "AmbientBlue"
        Me.AmbientBlue.Size = New System.Drawing.Size(40, 20)
        Me.AmbientBlue.TabIndex = 18
        '
        'SpecularGreen
        '
        Me.SpecularGreen.Location = New System.Drawing.Point(256, 112)
        Me.SpecularGreen.Name = "SpecularGreen"
        Me.SpecularGreen.Size = New System.Drawing.Size(40, 20)
        Me.SpecularGreen.TabIndex = 17
        '
        'DiffuseGreen
        '
        Me.DiffuseGreen.Location = New System.Drawing.Point(256, 88)
        Me.DiffuseGreen.Name = "DiffuseGreen"
        Me.DiffuseGreen.Size = New System.Drawing.Size(40, 20)
        Me.DiffuseGreen.TabIndex = 16
        '
        'AmbientGreen
        '
        Me.AmbientGreen.Location = New System.Drawing.Point(256, 40)
        Me.AmbientGreen.Name = "AmbientGreen"
        Me.AmbientGreen.Size = New System.Drawing.Size(40, 20)
        Me.AmbientGreen.TabIndex = 15
        '
        'SpecularRed
        '
        Me.SpecularRed.Location = New System.Drawing.Point(208, 112)
        Me.SpecularRed.Name = "SpecularRed"
        Me.SpecularRed.Size = New System.Drawing.Size(40, 20)
        Me.SpecularRed.TabIndex = 14
        '
        'DiffuseRed
        '
        Me.DiffuseRed.Location = New System.Drawing.Point(208, 88)
        Me.DiffuseRed.Name = "DiffuseRed"
        Me.DiffuseRed.Size = New System.Drawing.Size(40, 20)
        Me.DiffuseRed.TabIndex = 13
        '
        'AmbientRed
        '
        Me.AmbientRed.Location = New System.Drawing.Point(208, 40)
        Me.AmbientRed.Name = "AmbientRed"
        Me.AmbientRed.Size = New System.Drawing.Size(40, 20)
        Me.AmbientRed.TabIndex = 12
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(128, 112)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 16)
        Me.Label18.TabIndex = 11
        Me.Label18.Text = "Specular RGB"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(128, 88)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(72, 16)
        Me.Label19.TabIndex = 10
        Me.Label19.Text = "Diffuse RGB"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(128, 40)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(80, 16)
        Me.Label20.TabIndex = 9
        Me.Label20.Text = "Ambient RGB"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 112)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(64, 16)
        Me.Label17.TabIndex = 8
        Me.Label17.Text = "Specular 1"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 88)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(56, 16)
        Me.Label16.TabIndex = 7
        Me.Label16.Text = "Diffuse 1"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 40)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(56, 16)
        Me.Label15.TabIndex = 6
        Me.Label15.Text = "Ambient 1"
        '
        'Specular1
        '
        Me.Specular1.Location = New System.Drawing.Point(72, 112)
        Me.Specular1.Name = "Specular1"
        Me.Specular1.Size = New System.Drawing.Size(40, 20)
        Me.Specular1.TabIndex = 5
        '
        'Diffuse1
        '
        Me.Diffuse1.Location = New System.Drawing.Point(72, 88)
        Me.Diffuse1.Name = "Diffuse1"
        Me.Diffuse1.Size = New System.Drawing.Size(40, 20)
        Me.Diffuse1.TabIndex = 4
        '
        'ClearDefaultMaterials
        '
        Me.ClearDefaultMaterials.Location = New System.Drawing.Point(136, 8)
        Me.ClearDefaultMaterials.Name = "ClearDefaultMaterials"
        Me.ClearDefaultMaterials.Size = New System.Drawing.Size(96, 23)
        Me.ClearDefaultMaterials.TabIndex = 2
        Me.ClearDefaultMaterials.Text = "Clear Edit Boxes"
        '
        'GetDefaultMaterials
        '
        Me.GetDefaultMaterials.Location = New System.Drawing.Point(8, 8)
        Me.GetDefaultMaterials.Name = "GetDefaultMaterials"
        Me.GetDefaultMaterials.Size = New System.Drawing.Size(120, 23)
        Me.GetDefaultMaterials.TabIndex = 1
        Me.GetDefaultMaterials.Text = "Get Default Materials"
        '
        'Ambient1
        '
        Me.Ambient1.Location = New System.Drawing.Point(72, 40)
        Me.Ambient1.Name = "Ambient1"
        Me.Ambient1.Size = New System.Drawing.Size(40, 20)
        Me.Ambient1.TabIndex = 0
        '
        'TabPageExtrude2D
        '
        Me.TabPageExtrude2D.Controls.Add(Me.Extrude2D_Stop)
        Me.TabPageExtrude2D.Controls.Add(Me.Extrude2D_Undo)
        Me.TabPageExtrude2D.Controls.Add(Me.Extrude2D_Redo)
        Me.TabPageExtrude2D.Controls.Add(Me.Extrude2D_Extrude)
        Me.TabPageExtrude2D.Controls.Add(Me.GroupBox49)
        Me.TabPageExtrude2D.Controls.Add(Me.GroupBox48)
        Me.TabPageExtrude2D.Controls.Add(Me.GroupBox47)
        Me.TabPageExtrude2D.Controls.Add(Me.GroupBox46)
        Me.TabPageExtrude2D.Controls.Add(Me.Extrude2D_GetNextLayer)
        Me.TabPageExtrude2D.Controls.Add(Me.Extrude2D_LayerName)
        Me.TabPageExtrude2D.Controls.Add(Me.Extrude2D_Start)
        Me.TabPageExtrude2D.Location = New System.Drawing.Point(4, 40)
        Me.TabPageExtrude2D.Name = "TabPageExtrude2D"
        Me.TabPageExtrude2D.Size = New System.Drawing.Size(408, 824)
        Me.TabPageExtrude2D.TabIndex = 11
        Me.TabPageExtrude2D.Text = "Extrude 2D"
        '
        'Extrude2D_Stop
        '
        Me.Extrude2D_Stop.Location = New System.Drawing.Point(16, 520)
        Me.Extrude2D_Stop.Name = "Extrude2D_Stop"
        Me.Extrude2D_Stop.Size = New System.Drawing.Size(248, 23)
        Me.Extrude2D_Stop.TabIndex = 10
        Me.Extrude2D_Stop.Text = "Extrude Pseudo 2D Surface Stop"
        '
        'Extrude2D_Undo
        '
        Me.Extrude2D_Undo.Location = New System.Drawing.Point(192, 488)
        Me.Extrude2D_Undo.Name = "Extrude2D_Undo"
        Me.Extrude2D_Undo.Size = New System.Drawing.Size(75, 23)
        Me.Extrude2D_Undo.TabIndex = 9
        Me.Extrude2D_Undo.Text = "Undo"
        '
        'Extrude2D_Redo
        '
        Me.Extrude2D_Redo.Location = New System.Drawing.Point(104, 488)
        Me.Extrude2D_Redo.Name = "Extrude2D_Redo"
        Me.Extrude2D_Redo.Size = New System.Drawing.Size(75, 23)
        Me.Extrude2D_Redo.TabIndex = 8
        Me.Extrude2D_Redo.Text = "Redo"
        '
        'Extrude2D_Extrude
        '
        Me.Extrude2D_Extrude.Location = New System.Drawing.Point(16, 488)
        Me.Extrude2D_Extrude.Name = "Extrude2D_Extrude"
        Me.Extrude2D_Extrude.Size = New System.Drawing.Size(75, 23)
        Me.Extrude2D_Extrude.TabIndex = 7
        Me.Extrude2D_Extrude.Text = "Extrude"
        '
        'GroupBox49
        '
        Me.GroupBox49.Controls.Add(Me.Extrude2D_FlatBottom)
        Me.GroupBox49.Controls.Add(Me.Extrude2D_FlatTop)
        Me.GroupBox49.Controls.Add(Me.Extrude2D_Normal)
        Me.GroupBox49.Location = New System.Drawing.Point(16, 384)
        Me.GroupBox49.Name = "GroupBox49"
        Me.GroupBox49.Size = New System.Drawing.Size(96, 96)
        Me.GroupBox49.TabIndex = 6
        Me.GroupBox49.TabStop = False
        '
        'Extrude2D_FlatBottom
        '
        Me.Extrude2D_FlatBottom.Location = New System.Drawing.Point(8, 64)
        Me.Extrude2D_FlatBottom.Name = "Extrude2D_FlatBottom"
        Me.Extrude2D_FlatBottom.Size = New System.Drawing.Size(80, 24)
        Me.Extrude2D_FlatBottom.TabIndex = 2
        Me.Extrude2D_FlatBottom.Text = "Flat Bottom"
        '
        'Extrude2D_FlatTop
        '
        Me.Extrude2D_FlatTop.Location = New System.Drawing.Point(8, 40)
        Me.Extrude2D_FlatTop.Name = "Extrude2D_FlatTop"
        Me.Extrude2D_FlatTop.Size = New System.Drawing.Size(64, 24)
        Me.Extrude2D_FlatTop.TabIndex = 1
        Me.Extrude2D_FlatTop.Text = "Flat Top"
        '
        'Extrude2D_Normal
        '
        Me.Extrude2D_Normal.Location = New System.Drawing.Point(8, 16)
        Me.Extrude2D_Normal.Name = "Extrude2D_Normal"
        Me.Extrude2D_Normal.Size = New System.Drawing.Size(64, 24)
        Me.Extrude2D_Normal.TabIndex = 0
        Me.Extrude2D_Normal.Text = "Normal"
        '
        'GroupBox48
        '
        Me.GroupBox48.Controls.Add(Me.Extrude2D_AdjustLocation)
        Me.GroupBox48.Controls.Add(Me.Extrude2D_Thickness)
        Me.GroupBox48.Controls.Add(Me.Label86)
        Me.GroupBox48.Controls.Add(Me.Label87)
        Me.GroupBox48.Location = New System.Drawing.Point(120, 384)
        Me.GroupBox48.Name = "GroupBox48"
        Me.GroupBox48.Size = New System.Drawing.Size(176, 80)
        Me.GroupBox48.TabIndex = 5
        Me.GroupBox48.TabStop = False
        '
        'Extrude2D_AdjustLocation
        '
        Me.Extrude2D_AdjustLocation.Location = New System.Drawing.Point(88, 48)
        Me.Extrude2D_AdjustLocation.Name = "Extrude2D_AdjustLocation"
        Me.Extrude2D_AdjustLocation.Size = New System.Drawing.Size(80, 20)
        Me.Extrude2D_AdjustLocation.TabIndex = 7
        '
        'Extrude2D_Thickness
        '
        Me.Extrude2D_Thickness.Location = New System.Drawing.Point(88, 16)
        Me.Extrude2D_Thickness.Name = "Extrude2D_Thickness"
        Me.Extrude2D_Thickness.Size = New System.Drawing.Size(80, 20)
        Me.Extrude2D_Thickness.TabIndex = 6
        '
        'Label86
        '
        Me.Label86.Location = New System.Drawing.Point(8, 48)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(88, 16)
        Me.Label86.TabIndex = 1
        Me.Label86.Text = "Adjust Location"
        '
        'Label87
        '
        Me.Label87.Location = New System.Drawing.Point(8, 16)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(64, 16)
        Me.Label87.TabIndex = 0
        Me.Label87.Text = "Thickness"
        '
        'GroupBox47
        '
        Me.GroupBox47.Controls.Add(Me.Extrude2D_StepAngle)
        Me.GroupBox47.Controls.Add(Me.Extrude2D_ZRotate2)
        Me.GroupBox47.Controls.Add(Me.Extrude2D_YRotate2)
        Me.GroupBox47.Controls.Add(Me.Extrude2D_XRotate2)
        Me.GroupBox47.Controls.Add(Me.Extrude2D_ZRotate1)
        Me.GroupBox47.Controls.Add(Me.Extrude2D_YRotate1)
        Me.GroupBox47.Controls.Add(Me.Extrude2D_XRotate1)
        Me.GroupBox47.Controls.Add(Me.Extrude2D_ClearRotations)
        Me.GroupBox47.Controls.Add(Me.Extrude2D_MarkRotations)
        Me.GroupBox47.Controls.Add(Me.Extrude2D_ZRotation)
        Me.GroupBox47.Controls.Add(Me.Extrude2D_YRotation)
        Me.GroupBox47.Controls.Add(Me.Extrude2D_XRotation)
        Me.GroupBox47.Controls.Add(Me.Label82)
        Me.GroupBox47.Controls.Add(Me.Label83)
        Me.GroupBox47.Controls.Add(Me.Label84)
        Me.GroupBox47.Location = New System.Drawing.Point(16, 232)
        Me.GroupBox47.Name = "GroupBox47"
        Me.GroupBox47.Size = New System.Drawing.Size(248, 144)
        Me.GroupBox47.TabIndex = 4
        Me.GroupBox47.TabStop = False
        '
        'Extrude2D_StepAngle
        '
        Me.Extrude2D_StepAngle.Location = New System.Drawing.Point(104, 112)
        Me.Extrude2D_StepAngle.Name = "Extrude2D_StepAngle"
        Me.Extrude2D_StepAngle.Size = New System.Drawing.Size(32, 20)
        Me.Extrude2D_StepAngle.TabIndex = 14
        '
        'Extrude2D_ZRotate2
        '
        Me.Extrude2D_ZRotate2.Location = New System.Drawing.Point(208, 112)
        Me.Extrude2D_ZRotate2.Name = "Extrude2D_ZRotate2"
        Me.Extrude2D_ZRotate2.Size = New System.Drawing.Size(32, 23)
        Me.Extrude2D_ZRotate2.TabIndex = 13
        Me.Extrude2D_ZRotate2.Text = "+Z"
        '
        'Extrude2D_YRotate2
        '
        Me.Extrude2D_YRotate2.Location = New System.Drawing.Point(176, 112)
        Me.Extrude2D_YRotate2.Name = "Extrude2D_YRotate2"
        Me.Extrude2D_YRotate2.Size = New System.Drawing.Size(32, 23)
        Me.Extrude2D_YRotate2.TabIndex = 12
        Me.Extrude2D_YRotate2.Text = "+Y"
        '
        'Extrude2D_XRotate2
        '
        Me.Extrude2D_XRotate2.Location = New System.Drawing.Point(144, 112)
        Me.Extrude2D_XRotate2.Name = "Extrude2D_XRotate2"
        Me.Extrude2D_XRotate2.Size = New System.Drawing.Size(32, 23)
        Me.Extrude2D_XRotate2.TabIndex = 11
        Me.Extrude2D_XRotate2.Text = "+X"
        '
        'Extrude2D_ZRotate1
        '
        Me.Extrude2D_ZRotate1.Location = New System.Drawing.Point(72, 112)
        Me.Extrude2D_ZRotate1.Name = "Extrude2D_ZRotate1"
        Me.Extrude2D_ZRotate1.Size = New System.Drawing.Size(32, 23)
        Me.Extrude2D_ZRotate1.TabIndex = 10
        Me.Extrude2D_ZRotate1.Text = "-Z"
        '
        'Extrude2D_YRotate1
        '
        Me.Extrude2D_YRotate1.Location = New System.Drawing.Point(40, 112)
        Me.Extrude2D_YRotate1.Name = "Extrude2D_YRotate1"
        Me.Extrude2D_YRotate1.Size = New System.Drawing.Size(32, 23)
        Me.Extrude2D_YRotate1.TabIndex = 9
        Me.Extrude2D_YRotate1.Text = "-Y"
        '
        'Extrude2D_XRotate1
        '
        Me.Extrude2D_XRotate1.Location = New System.Drawing.Point(8, 112)
        Me.Extrude2D_XRotate1.Name = "Extrude2D_XRotate1"
        Me.Extrude2D_XRotate1.Size = New System.Drawing.Size(32, 23)
        Me.Extrude2D_XRotate1.TabIndex = 8
        Me.Extrude2D_XRotate1.Text = "-X"
        '
        'Extrude2D_ClearRotations
        '
        Me.Extrude2D_ClearRotations.Location = New System.Drawing.Point(144, 56)
        Me.Extrude2D_ClearRotations.Name = "Extrude2D_ClearRotations"
        Me.Extrude2D_ClearRotations.Size = New System.Drawing.Size(75, 23)
        Me.Extrude2D_ClearRotations.TabIndex = 7
        Me.Extrude2D_ClearRotations.Text = "Clear"
        '
        'Extrude2D_MarkRotations
        '
        Me.Extrude2D_MarkRotations.Location = New System.Drawing.Point(144, 16)
        Me.Extrude2D_MarkRotations.Name = "Extrude2D_MarkRotations"
        Me.Extrude2D_MarkRotations.Size = New System.Drawing.Size(75, 23)
        Me.Extrude2D_MarkRotations.TabIndex = 6
        Me.Extrude2D_MarkRotations.Text = "Mark"
        '
        'Extrude2D_ZRotation
        '
        Me.Extrude2D_ZRotation.Location = New System.Drawing.Point(24, 80)
        Me.Extrude2D_ZRotation.Name = "Extrude2D_ZRotation"
        Me.Extrude2D_ZRotation.ReadOnly = True
        Me.Extrude2D_ZRotation.Size = New System.Drawing.Size(100, 20)
        Me.Extrude2D_ZRotation.TabIndex = 5
        '
        'Extrude2D_YRotation
        '
        Me.Extrude2D_YRotation.Location = New System.Drawing.Point(24, 48)
        Me.Extrude2D_YRotation.Name = "Extrude2D_YRotation"
        Me.Extrude2D_YRotation.ReadOnly = True
        Me.Extrude2D_YRotation.Size = New System.Drawing.Size(100, 20)
        Me.Extrude2D_YRotation.TabIndex = 4
        '
        'Extrude2D_XRotation
        '
        Me.Extrude2D_XRotation.Location = New System.Drawing.Point(24, 16)
        Me.Extrude2D_XRotation.Name = "Extrude2D_XRotation"
        Me.Extrude2D_XRotation.ReadOnly = True
        Me.Extrude2D_XRotation.Size = New System.Drawing.Size(100, 20)
        Me.Extrude2D_XRotation.TabIndex = 3
        '
        'Label82
        '
        Me.Label82.Location = New System.Drawing.Point(8, 80)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(16, 16)
        Me.Label82.TabIndex = 2
        Me.Label82.Text = "Z"
        '
        'Label83
        '
        Me.Label83.Location = New System.Drawing.Point(8, 48)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(16, 16)
        Me.Label83.TabIndex = 1
        Me.Label83.Text = "Y"
        '
        'Label84
        '
        Me.Label84.Location = New System.Drawing.Point(8, 16)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(16, 16)
        Me.Label84.TabIndex = 0
        Me.Label84.Text = "X"
        '
        'GroupBox46
        '
        Me.GroupBox46.Controls.Add(Me.Extrude2D_MaxZ)
        Me.GroupBox46.Controls.Add(Me.Extrude2D_MaxY)
        Me.GroupBox46.Controls.Add(Me.Extrude2D_MaxX)
        Me.GroupBox46.Controls.Add(Me.Extrude2D_MinZ)
        Me.GroupBox46.Controls.Add(Me.Extrude2D_MinY)
        Me.GroupBox46.Controls.Add(Me.Extrude2D_MinX)
        Me.GroupBox46.Controls.Add(Me.Label81)
        Me.GroupBox46.Controls.Add(Me.Label80)
        Me.GroupBox46.Controls.Add(Me.Label79)
        Me.GroupBox46.Location = New System.Drawing.Point(16, 104)
        Me.GroupBox46.Name = "GroupBox46"
        Me.GroupBox46.Size = New System.Drawing.Size(248, 120)
        Me.GroupBox46.TabIndex = 3
        Me.GroupBox46.TabStop = False
        Me.GroupBox46.Text = "Min - Max"
        '
        'Extrude2D_MaxZ
        '
        Me.Extrude2D_MaxZ.Location = New System.Drawing.Point(136, 88)
        Me.Extrude2D_MaxZ.Name = "Extrude2D_MaxZ"
        Me.Extrude2D_MaxZ.ReadOnly = True
        Me.Extrude2D_MaxZ.Size = New System.Drawing.Size(100, 20)
        Me.Extrude2D_MaxZ.TabIndex = 8
        '
        'Extrude2D_MaxY
        '
        Me.Extrude2D_MaxY.Location = New System.Drawing.Point(136, 56)
        Me.Extrude2D_MaxY.Name = "Extrude2D_MaxY"
        Me.Extrude2D_MaxY.ReadOnly = True
        Me.Extrude2D_MaxY.Size = New System.Drawing.Size(100, 20)
        Me.Extrude2D_MaxY.TabIndex = 7
        '
        'Extrude2D_MaxX
        '
        Me.Extrude2D_MaxX.Location = New System.Drawing.Point(136, 24)
        Me.Extrude2D_MaxX.Name = "Extrude2D_MaxX"
        Me.Extrude2D_MaxX.ReadOnly = True
        Me.Extrude2D_MaxX.Size = New System.Drawing.Size(100, 20)
        Me.Extrude2D_MaxX.TabIndex = 6
    End Sub

#End Region

End Class

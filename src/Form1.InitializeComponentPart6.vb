Imports System.ComponentModel
Imports System.Math
Imports System.Array

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '**************************************************************************
    ' InitializeComponentPart6
    '**************************************************************************
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        '
        'TextureTypeCombo
        '
        Me.TextureTypeCombo.Name = "TextureTypeCombo"
        Me.TextureTypeCombo.Size = New System.Drawing.Size(121, 21)
        Me.TextureTypeCombo.TabIndex = 11
        '
        'TextureTranslation1
        '
        Me.TextureTranslation1.Location = New System.Drawing.Point(72, 160)
        Me.TextureTranslation1.Name = "TextureTranslation1"
        Me.TextureTranslation1.Size = New System.Drawing.Size(56, 20)
        Me.TextureTranslation1.TabIndex = 10
        '
        'TextureTranslation0
        '
        Me.TextureTranslation0.Location = New System.Drawing.Point(72, 136)
        Me.TextureTranslation0.Name = "TextureTranslation0"
        Me.TextureTranslation0.Size = New System.Drawing.Size(56, 20)
        Me.TextureTranslation0.TabIndex = 9
        '
        'TextureScale1
        '
        Me.TextureScale1.Location = New System.Drawing.Point(72, 112)
        Me.TextureScale1.Name = "TextureScale1"
        Me.TextureScale1.Size = New System.Drawing.Size(56, 20)
        Me.TextureScale1.TabIndex = 8
        '
        'TextureScale0
        '
        Me.TextureScale0.Location = New System.Drawing.Point(72, 88)
        Me.TextureScale0.Name = "TextureScale0"
        Me.TextureScale0.Size = New System.Drawing.Size(56, 20)
        Me.TextureScale0.TabIndex = 7
        '
        'TextureRotation
        '
        Me.TextureRotation.Location = New System.Drawing.Point(72, 64)
        Me.TextureRotation.Name = "TextureRotation"
        Me.TextureRotation.Size = New System.Drawing.Size(56, 20)
        Me.TextureRotation.TabIndex = 6
        '
        'TextureCenter1
        '
        Me.TextureCenter1.Location = New System.Drawing.Point(72, 40)
        Me.TextureCenter1.Name = "TextureCenter1"
        Me.TextureCenter1.Size = New System.Drawing.Size(56, 20)
        Me.TextureCenter1.TabIndex = 5
        '
        'TextureCenter0
        '
        Me.TextureCenter0.Location = New System.Drawing.Point(72, 16)
        Me.TextureCenter0.Name = "TextureCenter0"
        Me.TextureCenter0.Size = New System.Drawing.Size(56, 20)
        Me.TextureCenter0.TabIndex = 4
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(8, 136)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(64, 16)
        Me.Label45.TabIndex = 3
        Me.Label45.Text = "Translation"
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(24, 88)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(40, 16)
        Me.Label44.TabIndex = 2
        Me.Label44.Text = "Scale"
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(16, 64)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(48, 16)
        Me.Label43.TabIndex = 1
        Me.Label43.Text = "Rotation"
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(24, 16)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(40, 16)
        Me.Label42.TabIndex = 0
        Me.Label42.Text = "Center"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.BackgroundSet)
        Me.GroupBox10.Controls.Add(Me.BackgroundGet)
        Me.GroupBox10.Controls.Add(Me.BackgroundBlue)
        Me.GroupBox10.Controls.Add(Me.BackgroundGreen)
        Me.GroupBox10.Controls.Add(Me.BackgroundRed)
        Me.GroupBox10.Controls.Add(Me.BackgroundCombo)
        Me.GroupBox10.Location = New System.Drawing.Point(232, 8)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(136, 96)
        Me.GroupBox10.TabIndex = 4
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Backgrounds"
        '
        'BackgroundSet
        '
        Me.BackgroundSet.Location = New System.Drawing.Point(88, 64)
        Me.BackgroundSet.Name = "BackgroundSet"
        Me.BackgroundSet.Size = New System.Drawing.Size(32, 23)
        Me.BackgroundSet.TabIndex = 5
        Me.BackgroundSet.Text = "Set"
        '
        'BackgroundGet
        '
        Me.BackgroundGet.Location = New System.Drawing.Point(8, 64)
        Me.BackgroundGet.Name = "BackgroundGet"
        Me.BackgroundGet.Size = New System.Drawing.Size(32, 23)
        Me.BackgroundGet.TabIndex = 4
        Me.BackgroundGet.Text = "Get"
        '
        'BackgroundBlue
        '
        Me.BackgroundBlue.Location = New System.Drawing.Point(88, 40)
        Me.BackgroundBlue.Name = "BackgroundBlue"
        Me.BackgroundBlue.Size = New System.Drawing.Size(32, 20)
        Me.BackgroundBlue.TabIndex = 3
        '
        'BackgroundGreen
        '
        Me.BackgroundGreen.Location = New System.Drawing.Point(48, 40)
        Me.BackgroundGreen.Name = "BackgroundGreen"
        Me.BackgroundGreen.Size = New System.Drawing.Size(32, 20)
        Me.BackgroundGreen.TabIndex = 2
        '
        'BackgroundRed
        '
        Me.BackgroundRed.Location = New System.Drawing.Point(8, 40)
        Me.BackgroundRed.Name = "BackgroundRed"
        Me.BackgroundRed.Size = New System.Drawing.Size(32, 20)
        Me.BackgroundRed.TabIndex = 1
        '
        'BackgroundCombo
        '
        Me.BackgroundCombo.Location = New System.Drawing.Point(8, 16)
        Me.BackgroundCombo.Name = "BackgroundCombo"
        Me.BackgroundCombo.Size = New System.Drawing.Size(121, 21)
        Me.BackgroundCombo.TabIndex = 0
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.DrawObjectAxes)
        Me.GroupBox9.Controls.Add(Me.RotateAboutOrigin)
        Me.GroupBox9.Controls.Add(Me.RotateXYZObject)
        Me.GroupBox9.Controls.Add(Me.RotateZ3Object)
        Me.GroupBox9.Controls.Add(Me.RotateY3Object)
        Me.GroupBox9.Controls.Add(Me.RotateX3Object)
        Me.GroupBox9.Controls.Add(Me.RotateZ2Object)
        Me.GroupBox9.Controls.Add(Me.RotateY2Object)
        Me.GroupBox9.Controls.Add(Me.RotateX2Object)
        Me.GroupBox9.Controls.Add(Me.RotateZ1Object)
        Me.GroupBox9.Controls.Add(Me.RotateY1Object)
        Me.GroupBox9.Controls.Add(Me.RotateX1Object)
        Me.GroupBox9.Controls.Add(Me.Label8)
        Me.GroupBox9.Controls.Add(Me.Label9)
        Me.GroupBox9.Controls.Add(Me.Label10)
        Me.GroupBox9.Location = New System.Drawing.Point(72, 312)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(152, 208)
        Me.GroupBox9.TabIndex = 3
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Rotate"
        '
        'DrawObjectAxes
        '
        Me.DrawObjectAxes.Location = New System.Drawing.Point(8, 48)
        Me.DrawObjectAxes.Name = "DrawObjectAxes"
        Me.DrawObjectAxes.Size = New System.Drawing.Size(128, 24)
        Me.DrawObjectAxes.TabIndex = 27
        Me.DrawObjectAxes.Text = "Draw Object Axes"
        '
        'RotateAboutOrigin
        '
        Me.RotateAboutOrigin.Location = New System.Drawing.Point(8, 16)
        Me.RotateAboutOrigin.Name = "RotateAboutOrigin"
        Me.RotateAboutOrigin.Size = New System.Drawing.Size(128, 24)
        Me.RotateAboutOrigin.TabIndex = 26
        Me.RotateAboutOrigin.Text = "Rotate About Origin"
        '
        'RotateXYZObject
        '
        Me.RotateXYZObject.Location = New System.Drawing.Point(8, 176)
        Me.RotateXYZObject.Name = "RotateXYZObject"
        Me.RotateXYZObject.Size = New System.Drawing.Size(136, 23)
        Me.RotateXYZObject.TabIndex = 25
        Me.RotateXYZObject.Text = "Use Displayed Rotation"
        '
        'RotateZ3Object
        '
        Me.RotateZ3Object.Location = New System.Drawing.Point(104, 144)
        Me.RotateZ3Object.Name = "RotateZ3Object"
        Me.RotateZ3Object.Size = New System.Drawing.Size(32, 23)
        Me.RotateZ3Object.TabIndex = 24
        Me.RotateZ3Object.Text = "180"
        '
        'RotateY3Object
        '
        Me.RotateY3Object.Location = New System.Drawing.Point(104, 112)
        Me.RotateY3Object.Name = "RotateY3Object"
        Me.RotateY3Object.Size = New System.Drawing.Size(32, 23)
        Me.RotateY3Object.TabIndex = 23
        Me.RotateY3Object.Text = "180"
        '
        'RotateX3Object
        '
        Me.RotateX3Object.Location = New System.Drawing.Point(104, 80)
        Me.RotateX3Object.Name = "RotateX3Object"
        Me.RotateX3Object.Size = New System.Drawing.Size(32, 23)
        Me.RotateX3Object.TabIndex = 22
        Me.RotateX3Object.Text = "180"
        '
        'RotateZ2Object
        '
        Me.RotateZ2Object.Location = New System.Drawing.Point(64, 144)
        Me.RotateZ2Object.Name = "RotateZ2Object"
        Me.RotateZ2Object.Size = New System.Drawing.Size(32, 23)
        Me.RotateZ2Object.TabIndex = 21
        Me.RotateZ2Object.Text = "90"
        '
        'RotateY2Object
        '
        Me.RotateY2Object.Location = New System.Drawing.Point(64, 112)
        Me.RotateY2Object.Name = "RotateY2Object"
        Me.RotateY2Object.Size = New System.Drawing.Size(32, 23)
        Me.RotateY2Object.TabIndex = 20
        Me.RotateY2Object.Text = "90"
        '
        'RotateX2Object
        '
        Me.RotateX2Object.Location = New System.Drawing.Point(64, 80)
        Me.RotateX2Object.Name = "RotateX2Object"
        Me.RotateX2Object.Size = New System.Drawing.Size(32, 23)
        Me.RotateX2Object.TabIndex = 19
        Me.RotateX2Object.Text = "90"
        '
        'RotateZ1Object
        '
        Me.RotateZ1Object.Location = New System.Drawing.Point(24, 144)
        Me.RotateZ1Object.Name = "RotateZ1Object"
        Me.RotateZ1Object.Size = New System.Drawing.Size(32, 23)
        Me.RotateZ1Object.TabIndex = 18
        Me.RotateZ1Object.Text = "-90"
        '
        'RotateY1Object
        '
        Me.RotateY1Object.Location = New System.Drawing.Point(24, 112)
        Me.RotateY1Object.Name = "RotateY1Object"
        Me.RotateY1Object.Size = New System.Drawing.Size(32, 23)
        Me.RotateY1Object.TabIndex = 17
        Me.RotateY1Object.Text = "-90"
        '
        'RotateX1Object
        '
        Me.RotateX1Object.Location = New System.Drawing.Point(24, 80)
        Me.RotateX1Object.Name = "RotateX1Object"
        Me.RotateX1Object.Size = New System.Drawing.Size(32, 23)
        Me.RotateX1Object.TabIndex = 16
        Me.RotateX1Object.Text = "-90"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 144)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(16, 16)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Z"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 112)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(16, 16)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Y"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 80)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(16, 16)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "X"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.MirrorZObject)
        Me.GroupBox8.Controls.Add(Me.MirrorYObject)
        Me.GroupBox8.Controls.Add(Me.MirrorXObject)
        Me.GroupBox8.Location = New System.Drawing.Point(8, 312)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(56, 112)
        Me.GroupBox8.TabIndex = 2
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Mirror"
        '
        'MirrorZObject
        '
        Me.MirrorZObject.Location = New System.Drawing.Point(8, 80)
        Me.MirrorZObject.Name = "MirrorZObject"
        Me.MirrorZObject.Size = New System.Drawing.Size(32, 23)
        Me.MirrorZObject.TabIndex = 2
        Me.MirrorZObject.Text = "Z"
        '
        'MirrorYObject
        '
        Me.MirrorYObject.Location = New System.Drawing.Point(8, 48)
        Me.MirrorYObject.Name = "MirrorYObject"
        Me.MirrorYObject.Size = New System.Drawing.Size(32, 23)
        Me.MirrorYObject.TabIndex = 1
        Me.MirrorYObject.Text = "Y"
        '
        'MirrorXObject
        '
        Me.MirrorXObject.Location = New System.Drawing.Point(8, 16)
        Me.MirrorXObject.Name = "MirrorXObject"
        Me.MirrorXObject.Size = New System.Drawing.Size(32, 23)
        Me.MirrorXObject.TabIndex = 0
        Me.MirrorXObject.Text = "X"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.ZeroAllZ)
        Me.GroupBox7.Controls.Add(Me.Label5)
        Me.GroupBox7.Controls.Add(Me.Label6)
        Me.GroupBox7.Controls.Add(Me.Label7)
        Me.GroupBox7.Controls.Add(Me.EditZObject)
        Me.GroupBox7.Controls.Add(Me.EditYObject)
        Me.GroupBox7.Controls.Add(Me.EditXObject)
        Me.GroupBox7.Controls.Add(Me.SetMin3Object)
        Me.GroupBox7.Controls.Add(Me.DoScaleObject)
        Me.GroupBox7.Controls.Add(Me.SetMin2Object)
        Me.GroupBox7.Controls.Add(Me.SetMin1Object)
        Me.GroupBox7.Controls.Add(Me.SetCenterObject)
        Me.GroupBox7.Controls.Add(Me.CalcCenterObject)
        Me.GroupBox7.Controls.Add(Me.CopyXtoYZObject)
        Me.GroupBox7.Location = New System.Drawing.Point(8, 136)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(216, 168)
        Me.GroupBox7.TabIndex = 1
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Scale - Position"
        '
        'ZeroAllZ
        '
        Me.ZeroAllZ.Location = New System.Drawing.Point(8, 144)
        Me.ZeroAllZ.Name = "ZeroAllZ"
        Me.ZeroAllZ.Size = New System.Drawing.Size(75, 23)
        Me.ZeroAllZ.TabIndex = 13
        Me.ZeroAllZ.Text = "Zero All Z"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(196, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(16, 16)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Z"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(196, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(16, 16)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Y"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(192, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(16, 16)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "X"
        '
        'EditZObject
        '
        Me.EditZObject.Location = New System.Drawing.Point(136, 80)
        Me.EditZObject.Name = "EditZObject"
        Me.EditZObject.Size = New System.Drawing.Size(56, 20)
        Me.EditZObject.TabIndex = 9
        '
        'EditYObject
        '
        Me.EditYObject.Location = New System.Drawing.Point(136, 48)
        Me.EditYObject.Name = "EditYObject"
        Me.EditYObject.Size = New System.Drawing.Size(56, 20)
        Me.EditYObject.TabIndex = 8
        '
        'EditXObject
        '
        Me.EditXObject.Location = New System.Drawing.Point(136, 16)
        Me.EditXObject.Name = "EditXObject"
        Me.EditXObject.Size = New System.Drawing.Size(56, 20)
        Me.EditXObject.TabIndex = 7
        '
        'SetMin3Object
        '
        Me.SetMin3Object.Location = New System.Drawing.Point(112, 112)
        Me.SetMin3Object.Name = "SetMin3Object"
        Me.SetMin3Object.Size = New System.Drawing.Size(104, 23)
        Me.SetMin3Object.TabIndex = 6
        Me.SetMin3Object.Text = "CenterXY and Z0"
        '
        'DoScaleObject
        '
        Me.DoScaleObject.Location = New System.Drawing.Point(72, 80)
        Me.DoScaleObject.Name = "DoScaleObject"
        Me.DoScaleObject.Size = New System.Drawing.Size(56, 23)
        Me.DoScaleObject.TabIndex = 5
        Me.DoScaleObject.Text = "Scale"
        '
        'SetMin2Object
        '
        Me.SetMin2Object.Location = New System.Drawing.Point(72, 16)
        Me.SetMin2Object.Name = "SetMin2Object"
        Me.SetMin2Object.Size = New System.Drawing.Size(56, 23)
        Me.SetMin2Object.TabIndex = 4
        Me.SetMin2Object.Text = "Set Min"
        '
        'SetMin1Object
        '
        Me.SetMin1Object.Location = New System.Drawing.Point(8, 112)
        Me.SetMin1Object.Name = "SetMin1Object"
        Me.SetMin1Object.Size = New System.Drawing.Size(96, 23)
        Me.SetMin1Object.TabIndex = 3
        Me.SetMin1Object.Text = "Set Min at 0,0,0"
        '
        'SetCenterObject
        '
        Me.SetCenterObject.Location = New System.Drawing.Point(8, 80)
        Me.SetCenterObject.Name = "SetCenterObject"
        Me.SetCenterObject.Size = New System.Drawing.Size(64, 23)
        Me.SetCenterObject.TabIndex = 2
        Me.SetCenterObject.Text = "Set Cntr"
        '
        'CalcCenterObject
        '
        Me.CalcCenterObject.Location = New System.Drawing.Point(8, 48)
        Me.CalcCenterObject.Name = "CalcCenterObject"
        Me.CalcCenterObject.Size = New System.Drawing.Size(64, 23)
        Me.CalcCenterObject.TabIndex = 1
        Me.CalcCenterObject.Text = "Calc Cntr"
        '
        'CopyXtoYZObject
        '
        Me.CopyXtoYZObject.Location = New System.Drawing.Point(8, 16)
        Me.CopyXtoYZObject.Name = "CopyXtoYZObject"
        Me.CopyXtoYZObject.Size = New System.Drawing.Size(64, 23)
        Me.CopyXtoYZObject.TabIndex = 0
        Me.CopyXtoYZObject.Text = "Copy X"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.GetMinMaxObject)
        Me.GroupBox6.Controls.Add(Me.MaxZObject)
        Me.GroupBox6.Controls.Add(Me.MaxYObject)
        Me.GroupBox6.Controls.Add(Me.MaxXObject)
        Me.GroupBox6.Controls.Add(Me.MinZObject)
        Me.GroupBox6.Controls.Add(Me.MinYObject)
        Me.GroupBox6.Controls.Add(Me.MinXObject)
        Me.GroupBox6.Controls.Add(Me.Label4)
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.Label2)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(216, 120)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Min - Max"
        '
        'GetMinMaxObject
        '
        Me.GetMinMaxObject.Location = New System.Drawing.Point(80, 88)
        Me.GetMinMaxObject.Name = "GetMinMaxObject"
        Me.GetMinMaxObject.Size = New System.Drawing.Size(80, 23)
        Me.GetMinMaxObject.TabIndex = 10
        Me.GetMinMaxObject.Text = "Get Min Max"
        '
        'MaxZObject
        '
        Me.MaxZObject.Location = New System.Drawing.Point(120, 64)
        Me.MaxZObject.Name = "MaxZObject"
        Me.MaxZObject.ReadOnly = True
        Me.MaxZObject.Size = New System.Drawing.Size(88, 20)
        Me.MaxZObject.TabIndex = 8
        '
        'MaxYObject
        '
        Me.MaxYObject.Location = New System.Drawing.Point(120, 40)
        Me.MaxYObject.Name = "MaxYObject"
        Me.MaxYObject.ReadOnly = True
        Me.MaxYObject.Size = New System.Drawing.Size(88, 20)
        Me.MaxYObject.TabIndex = 7
        '
        'MaxXObject
        '
        Me.MaxXObject.Location = New System.Drawing.Point(120, 16)
        Me.MaxXObject.Name = "MaxXObject"
        Me.MaxXObject.ReadOnly = True
        Me.MaxXObject.Size = New System.Drawing.Size(88, 20)
        Me.MaxXObject.TabIndex = 6
        '
        'MinZObject
        '
        Me.MinZObject.Location = New System.Drawing.Point(24, 64)
        Me.MinZObject.Name = "MinZObject"
        Me.MinZObject.ReadOnly = True
        Me.MinZObject.Size = New System.Drawing.Size(88, 20)
        Me.MinZObject.TabIndex = 5
        '
        'MinYObject
        '
        Me.MinYObject.Location = New System.Drawing.Point(24, 40)
        Me.MinYObject.Name = "MinYObject"
        Me.MinYObject.ReadOnly = True
        Me.MinYObject.Size = New System.Drawing.Size(88, 20)
        Me.MinYObject.TabIndex = 4
        '
        'MinXObject
        '
        Me.MinXObject.Location = New System.Drawing.Point(24, 16)
        Me.MinXObject.Name = "MinXObject"
        Me.MinXObject.ReadOnly = True
        Me.MinXObject.Size = New System.Drawing.Size(88, 20)
        Me.MinXObject.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 16)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Z"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 16)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Y"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "X"
        '
        'TabPageView
        '
        Me.TabPageView.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPageView.Controls.Add(Me.GroupBox50)
        Me.TabPageView.Controls.Add(Me.GroupBox44)
        Me.TabPageView.Controls.Add(Me.GroupBox43)
        Me.TabPageView.Controls.Add(Me.Panel1)
        Me.TabPageView.Controls.Add(Me.GroupBox5)
        Me.TabPageView.Controls.Add(Me.GroupBox4)
        Me.TabPageView.Controls.Add(Me.GroupBox3)
        Me.TabPageView.Controls.Add(Me.GroupBox2)
        Me.TabPageView.Controls.Add(Me.GroupBox45)
        Me.TabPageView.Location = New System.Drawing.Point(4, 40)
        Me.TabPageView.Name = "TabPageView"
        Me.TabPageView.Size = New System.Drawing.Size(408, 824)
        Me.TabPageView.TabIndex = 1
        Me.TabPageView.Text = "View"
        '
        'GroupBox50
        '
        Me.GroupBox50.Controls.Add(Me.ChangeStage)
        Me.GroupBox50.Controls.Add(Me.GetStageImage)
        Me.GroupBox50.Controls.Add(Me.StageUseTexture)
        Me.GroupBox50.Controls.Add(Me.StageUseSquares)
        Me.GroupBox50.Controls.Add(Me.StageUseOrigin)
        Me.GroupBox50.Controls.Add(Me.DisplayStage)
        Me.GroupBox50.Controls.Add(Me.StageOriginY)
        Me.GroupBox50.Controls.Add(Me.StageOriginX)
        Me.GroupBox50.Controls.Add(Me.StageDepth)
        Me.GroupBox50.Controls.Add(Me.StageWidth)
        Me.GroupBox50.Controls.Add(Me.StageGridSpacing)
        Me.GroupBox50.Controls.Add(Me.Label111)
        Me.GroupBox50.Controls.Add(Me.Label110)
        Me.GroupBox50.Controls.Add(Me.Label109)
        Me.GroupBox50.Controls.Add(Me.Label108)
        Me.GroupBox50.Controls.Add(Me.Label107)
        Me.GroupBox50.Location = New System.Drawing.Point(16, 652)
        Me.GroupBox50.Name = "GroupBox50"
        Me.GroupBox50.Size = New System.Drawing.Size(384, 164)
        Me.GroupBox50.TabIndex = 9
        Me.GroupBox50.TabStop = False
        Me.GroupBox50.Text = "Stage"
        '
        'ChangeStage
        '
        Me.ChangeStage.Location = New System.Drawing.Point(200, 136)
        Me.ChangeStage.Name = "ChangeStage"
        Me.ChangeStage.Size = New System.Drawing.Size(88, 23)
        Me.ChangeStage.TabIndex = 15
        Me.ChangeStage.Text = "Change Stage"
        '
        'GetStageImage
        '
        Me.GetStageImage.Location = New System.Drawing.Point(200, 104)
        Me.GetStageImage.Name = "GetStageImage"
        Me.GetStageImage.Size = New System.Drawing.Size(120, 23)
        Me.GetStageImage.TabIndex = 14
        Me.GetStageImage.Text = "Select Texture Image"
        '
        'StageUseTexture
        '
        Me.StageUseTexture.Location = New System.Drawing.Point(200, 80)
        Me.StageUseTexture.Name = "StageUseTexture"
        Me.StageUseTexture.Size = New System.Drawing.Size(104, 24)
        Me.StageUseTexture.TabIndex = 13
        Me.StageUseTexture.Text = "Display Texture"
        '
        'StageUseSquares
        '
        Me.StageUseSquares.Location = New System.Drawing.Point(200, 56)
        Me.StageUseSquares.Name = "StageUseSquares"
        Me.StageUseSquares.Size = New System.Drawing.Size(144, 24)
        Me.StageUseSquares.TabIndex = 12
        Me.StageUseSquares.Text = "Use Colored Squares"
        '
        'StageUseOrigin
        '
        Me.StageUseOrigin.Location = New System.Drawing.Point(200, 32)
        Me.StageUseOrigin.Name = "StageUseOrigin"
        Me.StageUseOrigin.Size = New System.Drawing.Size(168, 24)
        Me.StageUseOrigin.TabIndex = 11
        Me.StageUseOrigin.Text = "Set Origin From SW Corner"
        '
        'DisplayStage
        '
        Me.DisplayStage.Location = New System.Drawing.Point(200, 8)
        Me.DisplayStage.Name = "DisplayStage"
        Me.DisplayStage.Size = New System.Drawing.Size(104, 24)
        Me.DisplayStage.TabIndex = 10
        Me.DisplayStage.Text = "Display Stage"
        '
        'StageOriginY
        '
        Me.StageOriginY.Location = New System.Drawing.Point(88, 112)
        Me.StageOriginY.Name = "StageOriginY"
        Me.StageOriginY.Size = New System.Drawing.Size(100, 20)
        Me.StageOriginY.TabIndex = 9
        '
        'StageOriginX
        '
        Me.StageOriginX.Location = New System.Drawing.Point(88, 88)
        Me.StageOriginX.Name = "StageOriginX"
        Me.StageOriginX.Size = New System.Drawing.Size(100, 20)
        Me.StageOriginX.TabIndex = 8
        '
        'StageDepth
        '
        Me.StageDepth.Location = New System.Drawing.Point(88, 64)
        Me.StageDepth.Name = "StageDepth"
        Me.StageDepth.Size = New System.Drawing.Size(100, 20)
        Me.StageDepth.TabIndex = 7
        '
        'StageWidth
        '
        Me.StageWidth.Location = New System.Drawing.Point(88, 40)
        Me.StageWidth.Name = "StageWidth"
        Me.StageWidth.Size = New System.Drawing.Size(100, 20)
        Me.StageWidth.TabIndex = 6
        '
        'StageGridSpacing
        '
        Me.StageGridSpacing.Location = New System.Drawing.Point(88, 16)
        Me.StageGridSpacing.Name = "StageGridSpacing"
        Me.StageGridSpacing.Size = New System.Drawing.Size(100, 20)
        Me.StageGridSpacing.TabIndex = 5
        '
        'Label111
        '
        Me.Label111.Location = New System.Drawing.Point(8, 112)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(48, 16)
        Me.Label111.TabIndex = 4
        Me.Label111.Text = "Origin Y"
        '
        'Label110
        '
        Me.Label110.Location = New System.Drawing.Point(8, 88)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(48, 16)
        Me.Label110.TabIndex = 3
        Me.Label110.Text = "Origin X"
        '
        'Label109
        '
        Me.Label109.Location = New System.Drawing.Point(8, 64)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(56, 16)
        Me.Label109.TabIndex = 2
        Me.Label109.Text = "Depth (Y)"
        '
        'Label108
        '
        Me.Label108.Location = New System.Drawing.Point(8, 40)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(56, 16)
        Me.Label108.TabIndex = 1
        Me.Label108.Text = "Width (X)"
        '
        'Label107
        '
        Me.Label107.Location = New System.Drawing.Point(8, 16)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(72, 16)
        Me.Label107.TabIndex = 0
        Me.Label107.Text = "Grid Spacing"
        '
        'GroupBox44
        '
        Me.GroupBox44.Controls.Add(Me.ReverseZoomDirection)
        Me.GroupBox44.Controls.Add(Me.ZoomReset)
        Me.GroupBox44.Controls.Add(Me.Label78)
        Me.GroupBox44.Controls.Add(Me.ZoomOut)
        Me.GroupBox44.Controls.Add(Me.ZoomIn)
        Me.GroupBox44.Controls.Add(Me.SetCameraZoomSpeed6)
        Me.GroupBox44.Controls.Add(Me.SetCameraZoomSpeed5)
        Me.GroupBox44.Controls.Add(Me.SetCameraZoomSpeed4)
        Me.GroupBox44.Controls.Add(Me.SetCameraZoomSpeed3)
        Me.GroupBox44.Controls.Add(Me.SetCameraZoomSpeed2)
        Me.GroupBox44.Controls.Add(Me.SetCameraZoomSpeed1)
        Me.GroupBox44.Controls.Add(Me.SetCameraDistance)
        Me.GroupBox44.Controls.Add(Me.CameraZoomSpeed)
        Me.GroupBox44.Controls.Add(Me.CameraDistance)
        Me.GroupBox44.Controls.Add(Me.GetCameraZoomSpeed)
        Me.GroupBox44.Controls.Add(Me.GetCameraDistance)
        Me.GroupBox44.Controls.Add(Me.SetCameraInitialDistance)
        Me.GroupBox44.Controls.Add(Me.CameraInitialDistance)
        Me.GroupBox44.Controls.Add(Me.GetCameraInitialDistance)
        Me.GroupBox44.Controls.Add(Me.Label77)
        Me.GroupBox44.Controls.Add(Me.Label76)
        Me.GroupBox44.Controls.Add(Me.Label75)
        Me.GroupBox44.Location = New System.Drawing.Point(192, 460)
        Me.GroupBox44.Name = "GroupBox44"
        Me.GroupBox44.Size = New System.Drawing.Size(208, 164)
        Me.GroupBox44.TabIndex = 7
        Me.GroupBox44.TabStop = False
        Me.GroupBox44.Text = "Camera Zoom"
        '
        'ReverseZoomDirection
        '
        Me.ReverseZoomDirection.Location = New System.Drawing.Point(8, 136)
        Me.ReverseZoomDirection.Name = "ReverseZoomDirection"
        Me.ReverseZoomDirection.Size = New System.Drawing.Size(152, 24)
        Me.ReverseZoomDirection.TabIndex = 24
        Me.ReverseZoomDirection.Text = "Reverse Zoom Direction"
        '
        'ZoomReset
        '
        Me.ZoomReset.Image = CType(resources.GetObject("ZoomReset.Image"), System.Drawing.Image)
        Me.ZoomReset.Location = New System.Drawing.Point(176, 112)
        Me.ZoomReset.Name = "ZoomReset"
        Me.ZoomReset.Size = New System.Drawing.Size(24, 24)
        Me.ZoomReset.TabIndex = 23
        '
        'Label78
        '
        Me.Label78.Location = New System.Drawing.Point(128, 120)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(40, 16)
        Me.Label78.TabIndex = 22
        Me.Label78.Text = "Reset"
        '
        'ZoomOut
        '
        Me.ZoomOut.Image = CType(resources.GetObject("ZoomOut.Image"), System.Drawing.Image)
        Me.ZoomOut.Location = New System.Drawing.Point(48, 112)
        Me.ZoomOut.Name = "ZoomOut"
        Me.ZoomOut.Size = New System.Drawing.Size(24, 24)
        Me.ZoomOut.TabIndex = 21
        '
        'ZoomIn
        '
        Me.ZoomIn.Image = CType(resources.GetObject("ZoomIn.Image"), System.Drawing.Image)
        Me.ZoomIn.Location = New System.Drawing.Point(8, 112)
        Me.ZoomIn.Name = "ZoomIn"
        Me.ZoomIn.Size = New System.Drawing.Size(24, 24)
        Me.ZoomIn.TabIndex = 20
        '
        'SetCameraZoomSpeed6
        '
        Me.SetCameraZoomSpeed6.Location = New System.Drawing.Point(168, 88)
        Me.SetCameraZoomSpeed6.Name = "SetCameraZoomSpeed6"
        Me.SetCameraZoomSpeed6.Size = New System.Drawing.Size(32, 20)
        Me.SetCameraZoomSpeed6.TabIndex = 19
        Me.SetCameraZoomSpeed6.Text = "Z6"
        '
        'SetCameraZoomSpeed5
        '
        Me.SetCameraZoomSpeed5.Location = New System.Drawing.Point(136, 88)
        Me.SetCameraZoomSpeed5.Name = "SetCameraZoomSpeed5"
        Me.SetCameraZoomSpeed5.Size = New System.Drawing.Size(32, 20)
        Me.SetCameraZoomSpeed5.TabIndex = 18
        Me.SetCameraZoomSpeed5.Text = "Z5"
        '
        'SetCameraZoomSpeed4
        '
        Me.SetCameraZoomSpeed4.Location = New System.Drawing.Point(104, 88)
        Me.SetCameraZoomSpeed4.Name = "SetCameraZoomSpeed4"
        Me.SetCameraZoomSpeed4.Size = New System.Drawing.Size(32, 20)
        Me.SetCameraZoomSpeed4.TabIndex = 17
        Me.SetCameraZoomSpeed4.Text = "Z4"
        '
        'SetCameraZoomSpeed3
        '
        Me.SetCameraZoomSpeed3.Location = New System.Drawing.Point(72, 88)
        Me.SetCameraZoomSpeed3.Name = "SetCameraZoomSpeed3"
        Me.SetCameraZoomSpeed3.Size = New System.Drawing.Size(32, 20)
        Me.SetCameraZoomSpeed3.TabIndex = 16
        Me.SetCameraZoomSpeed3.Text = "Z3"
        '
        'SetCameraZoomSpeed2
        '
        Me.SetCameraZoomSpeed2.Location = New System.Drawing.Point(40, 88)
        Me.SetCameraZoomSpeed2.Name = "SetCameraZoomSpeed2"
        Me.SetCameraZoomSpeed2.Size = New System.Drawing.Size(32, 20)
        Me.SetCameraZoomSpeed2.TabIndex = 15
        Me.SetCameraZoomSpeed2.Text = "Z2"
        '
        'SetCameraZoomSpeed1
        '
        Me.SetCameraZoomSpeed1.Location = New System.Drawing.Point(8, 88)
        Me.SetCameraZoomSpeed1.Name = "SetCameraZoomSpeed1"
        Me.SetCameraZoomSpeed1.Size = New System.Drawing.Size(32, 20)
        Me.SetCameraZoomSpeed1.TabIndex = 14
        Me.SetCameraZoomSpeed1.Text = "Z1"
        '
        'SetCameraDistance
        '
        Me.SetCameraDistance.Location = New System.Drawing.Point(152, 40)
        Me.SetCameraDistance.Name = "SetCameraDistance"
        Me.SetCameraDistance.Size = New System.Drawing.Size(32, 20)
        Me.SetCameraDistance.TabIndex = 13
        Me.SetCameraDistance.Text = "Set"
        '
        'CameraZoomSpeed
        '
        Me.CameraZoomSpeed.Location = New System.Drawing.Point(104, 64)
        Me.CameraZoomSpeed.Name = "CameraZoomSpeed"
        Me.CameraZoomSpeed.ReadOnly = True
        Me.CameraZoomSpeed.Size = New System.Drawing.Size(40, 20)
        Me.CameraZoomSpeed.TabIndex = 12
        '
        'CameraDistance
        '
        Me.CameraDistance.Location = New System.Drawing.Point(104, 40)
        Me.CameraDistance.Name = "CameraDistance"
        Me.CameraDistance.Size = New System.Drawing.Size(40, 20)
        Me.CameraDistance.TabIndex = 11
        '
        'GetCameraZoomSpeed
        '
        Me.GetCameraZoomSpeed.Location = New System.Drawing.Point(64, 64)
        Me.GetCameraZoomSpeed.Name = "GetCameraZoomSpeed"
        Me.GetCameraZoomSpeed.Size = New System.Drawing.Size(32, 20)
        Me.GetCameraZoomSpeed.TabIndex = 10
        Me.GetCameraZoomSpeed.Text = "Get"
        '
        'GetCameraDistance
        '
        Me.GetCameraDistance.Location = New System.Drawing.Point(64, 40)
        Me.GetCameraDistance.Name = "GetCameraDistance"
        Me.GetCameraDistance.Size = New System.Drawing.Size(32, 20)
        Me.GetCameraDistance.TabIndex = 9
        Me.GetCameraDistance.Text = "Get"
        '
        'SetCameraInitialDistance
        '
        Me.SetCameraInitialDistance.Location = New System.Drawing.Point(152, 16)
        Me.SetCameraInitialDistance.Name = "SetCameraInitialDistance"
        Me.SetCameraInitialDistance.Size = New System.Drawing.Size(32, 20)
        Me.SetCameraInitialDistance.TabIndex = 8
        Me.SetCameraInitialDistance.Text = "Set"
        '
        'CameraInitialDistance
        '
        Me.CameraInitialDistance.Location = New System.Drawing.Point(104, 16)
        Me.CameraInitialDistance.Name = "CameraInitialDistance"
        Me.CameraInitialDistance.Size = New System.Drawing.Size(40, 20)
        Me.CameraInitialDistance.TabIndex = 7
        '
        'GetCameraInitialDistance
        '
        Me.GetCameraInitialDistance.Location = New System.Drawing.Point(64, 16)
        Me.GetCameraInitialDistance.Name = "GetCameraInitialDistance"
        Me.GetCameraInitialDistance.Size = New System.Drawing.Size(32, 20)
        Me.GetCameraInitialDistance.TabIndex = 6
        Me.GetCameraInitialDistance.Text = "Get"
        '
        'Label77
        '
        Me.Label77.Location = New System.Drawing.Point(8, 64)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(40, 16)
        Me.Label77.TabIndex = 2
        Me.Label77.Text = "Speed"
        '
        'Label76
        '
        Me.Label76.Location = New System.Drawing.Point(8, 40)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(48, 16)
        Me.Label76.TabIndex = 1
        Me.Label76.Text = "Distance"
        '
        'Label75
        '
        Me.Label75.Location = New System.Drawing.Point(8, 16)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(32, 16)
        Me.Label75.TabIndex = 0
        Me.Label75.Text = "Initial"
        '
        'GroupBox43
        '
        Me.GroupBox43.Controls.Add(Me.CameraZViewPoint)
        Me.GroupBox43.Controls.Add(Me.CameraYViewPoint)
        Me.GroupBox43.Controls.Add(Me.CameraXViewPoint)
        Me.GroupBox43.Controls.Add(Me.SetCameraViewPoint)
        Me.GroupBox43.Controls.Add(Me.GetCameraViewPoint)
        Me.GroupBox43.Location = New System.Drawing.Point(224, 200)
        Me.GroupBox43.Name = "GroupBox43"
        Me.GroupBox43.Size = New System.Drawing.Size(152, 48)
        Me.GroupBox43.TabIndex = 6
        Me.GroupBox43.TabStop = False
        Me.GroupBox43.Text = "Camera ViewPoint"
        '
        'CameraZViewPoint
        '
        Me.CameraZViewPoint.Location = New System.Drawing.Point(88, 16)
        Me.CameraZViewPoint.Name = "CameraZViewPoint"
        Me.CameraZViewPoint.Size = New System.Drawing.Size(24, 20)
        Me.CameraZViewPoint.TabIndex = 9
        '
        'CameraYViewPoint
        '
        Me.CameraYViewPoint.Location = New System.Drawing.Point(64, 16)
        Me.CameraYViewPoint.Name = "CameraYViewPoint"
        Me.CameraYViewPoint.Size = New System.Drawing.Size(24, 20)
        Me.CameraYViewPoint.TabIndex = 8
        '
        'CameraXViewPoint
        '
        Me.CameraXViewPoint.Location = New System.Drawing.Point(40, 16)
        Me.CameraXViewPoint.Name = "CameraXViewPoint"
        Me.CameraXViewPoint.Size = New System.Drawing.Size(24, 20)
        Me.CameraXViewPoint.TabIndex = 7
        '
        'SetCameraViewPoint
        '
        Me.SetCameraViewPoint.Location = New System.Drawing.Point(112, 16)
        Me.SetCameraViewPoint.Name = "SetCameraViewPoint"
        Me.SetCameraViewPoint.Size = New System.Drawing.Size(32, 20)
        Me.SetCameraViewPoint.TabIndex = 6
        Me.SetCameraViewPoint.Text = "Set"
        '
        'GetCameraViewPoint
        '
        Me.GetCameraViewPoint.Location = New System.Drawing.Point(8, 16)
        Me.GetCameraViewPoint.Name = "GetCameraViewPoint"
        Me.GetCameraViewPoint.Size = New System.Drawing.Size(32, 20)
        Me.GetCameraViewPoint.TabIndex = 5
        Me.GetCameraViewPoint.Text = "Get"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.HiddenWireframe)
        Me.Panel1.Controls.Add(Me.DrawWireframe)
        Me.Panel1.Controls.Add(Me.ViewShaded)
        Me.Panel1.Controls.Add(Me.ViewRight)
        Me.Panel1.Controls.Add(Me.ViewBack)
        Me.Panel1.Controls.Add(Me.ViewBottom)
        Me.Panel1.Controls.Add(Me.ViewFront)
        Me.Panel1.Controls.Add(Me.ViewSolid)
        Me.Panel1.Controls.Add(Me.ViewLeft)
        Me.Panel1.Controls.Add(Me.ViewTop)
        Me.Panel1.Location = New System.Drawing.Point(8, 460)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(128, 112)
        Me.Panel1.TabIndex = 5
        '
        'HiddenWireframe
        '
        Me.HiddenWireframe.Location = New System.Drawing.Point(8, 88)
        Me.HiddenWireframe.Name = "HiddenWireframe"
        Me.HiddenWireframe.Size = New System.Drawing.Size(120, 16)
        Me.HiddenWireframe.TabIndex = 14
        Me.HiddenWireframe.Text = "Hidden Wireframe"
        '
        'DrawWireframe
        '
        Me.DrawWireframe.Image = CType(resources.GetObject("DrawWireframe.Image"), System.Drawing.Image)
        Me.DrawWireframe.Location = New System.Drawing.Point(80, 56)
        Me.DrawWireframe.Name = "DrawWireframe"
        Me.DrawWireframe.Size = New System.Drawing.Size(24, 24)
        Me.DrawWireframe.TabIndex = 9
        '
        'ViewShaded
        '
        Me.ViewShaded.Image = CType(resources.GetObject("ViewShaded.Image"), System.Drawing.Image)
        Me.ViewShaded.Location = New System.Drawing.Point(56, 56)
        Me.ViewShaded.Name = "ViewShaded"
        Me.ViewShaded.Size = New System.Drawing.Size(24, 24)
        Me.ViewShaded.TabIndex = 7
        '
        'ViewRight
        '
        Me.ViewRight.Image = CType(resources.GetObject("ViewRight.Image"), System.Drawing.Image)
        Me.ViewRight.Location = New System.Drawing.Point(56, 32)
        Me.ViewRight.Name = "ViewRight"
        Me.ViewRight.Size = New System.Drawing.Size(24, 24)
        Me.ViewRight.TabIndex = 6
        '
        'ViewBack
        '
        Me.ViewBack.Image = CType(resources.GetObject("ViewBack.Image"), System.Drawing.Image)
        Me.ViewBack.Location = New System.Drawing.Point(56, 8)
        Me.ViewBack.Name = "ViewBack"
        Me.ViewBack.Size = New System.Drawing.Size(24, 24)
        Me.ViewBack.TabIndex = 5
        '
        'ViewBottom
        '
        Me.ViewBottom.Image = CType(resources.GetObject("ViewBottom.Image"), System.Drawing.Image)
        Me.ViewBottom.Location = New System.Drawing.Point(32, 56)
        Me.ViewBottom.Name = "ViewBottom"
        Me.ViewBottom.Size = New System.Drawing.Size(24, 24)
        Me.ViewBottom.TabIndex = 4
        '
        'ViewFront
        '
        Me.ViewFront.Image = CType(resources.GetObject("ViewFront.Image"), System.Drawing.Image)
        Me.ViewFront.Location = New System.Drawing.Point(32, 32)
        Me.ViewFront.Name = "ViewFront"
        Me.ViewFront.Size = New System.Drawing.Size(24, 24)
        Me.ViewFront.TabIndex = 3
        '
        'ViewSolid
        '
        Me.ViewSolid.Image = CType(resources.GetObject("ViewSolid.Image"), System.Drawing.Image)
        Me.ViewSolid.Location = New System.Drawing.Point(8, 56)
        Me.ViewSolid.Name = "ViewSolid"
        Me.ViewSolid.Size = New System.Drawing.Size(24, 24)
        Me.ViewSolid.TabIndex = 2
        '
        'ViewLeft
        '
        Me.ViewLeft.Image = CType(resources.GetObject("ViewLeft.Image"), System.Drawing.Image)
        Me.ViewLeft.Location = New System.Drawing.Point(8, 32)
        Me.ViewLeft.Name = "ViewLeft"
        Me.ViewLeft.Size = New System.Drawing.Size(24, 24)
        Me.ViewLeft.TabIndex = 1
        '
        'ViewTop
        '
        Me.ViewTop.Image = CType(resources.GetObject("ViewTop.Image"), System.Drawing.Image)
        Me.ViewTop.Location = New System.Drawing.Point(32, 8)
        Me.ViewTop.Name = "ViewTop"
        Me.ViewTop.Size = New System.Drawing.Size(24, 24)
        Me.ViewTop.TabIndex = 0
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.ReversePanDirection)
        Me.GroupBox5.Controls.Add(Me.ViewCenterX)
        Me.GroupBox5.Controls.Add(Me.ViewCenterZ)
        Me.GroupBox5.Controls.Add(Me.SetCameraZPan2)
        Me.GroupBox5.Controls.Add(Me.SetCameraXPan2)
        Me.GroupBox5.Controls.Add(Me.CameraStepPan)
        Me.GroupBox5.Controls.Add(Me.SetCameraZPan1)
        Me.GroupBox5.Controls.Add(Me.SetCameraXPan1)
        Me.GroupBox5.Controls.Add(Me.SetCameraPan)
        Me.GroupBox5.Controls.Add(Me.CameraZPan)
        Me.GroupBox5.Controls.Add(Me.CameraXPan)
        Me.GroupBox5.Controls.Add(Me.GetCameraPan)
        Me.GroupBox5.Location = New System.Drawing.Point(224, 360)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(176, 92)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Camera Pan"
        '
        'ReversePanDirection
        '
        Me.ReversePanDirection.Location = New System.Drawing.Point(8, 64)
        Me.ReversePanDirection.Name = "ReversePanDirection"
        Me.ReversePanDirection.Size = New System.Drawing.Size(136, 24)
        Me.ReversePanDirection.TabIndex = 15
        Me.ReversePanDirection.Text = "Reverse Pan Direction"
        '
        'ViewCenterX
        '
        Me.ViewCenterX.Image = CType(resources.GetObject("ViewCenterX.Image"), System.Drawing.Image)
        Me.ViewCenterX.Location = New System.Drawing.Point(144, 8)
        Me.ViewCenterX.Name = "ViewCenterX"
        Me.ViewCenterX.Size = New System.Drawing.Size(24, 24)
        Me.ViewCenterX.TabIndex = 14
        '
        'ViewCenterZ
        '
        Me.ViewCenterZ.Image = CType(resources.GetObject("ViewCenterZ.Image"), System.Drawing.Image)
        Me.ViewCenterZ.Location = New System.Drawing.Point(144, 32)
        Me.ViewCenterZ.Name = "ViewCenterZ"
        Me.ViewCenterZ.Size = New System.Drawing.Size(24, 24)
        Me.ViewCenterZ.TabIndex = 13
        '
        'SetCameraZPan2
        '
        Me.SetCameraZPan2.Location = New System.Drawing.Point(112, 40)
        Me.SetCameraZPan2.Name = "SetCameraZPan2"
        Me.SetCameraZPan2.Size = New System.Drawing.Size(32, 20)
        Me.SetCameraZPan2.TabIndex = 12
        Me.SetCameraZPan2.Text = "+Z"
        '
        'SetCameraXPan2
        '
        Me.SetCameraXPan2.Location = New System.Drawing.Point(80, 40)
        Me.SetCameraXPan2.Name = "SetCameraXPan2"
        Me.SetCameraXPan2.Size = New System.Drawing.Size(32, 20)
        Me.SetCameraXPan2.TabIndex = 11
        Me.SetCameraXPan2.Text = "+X"
        '
        'CameraStepPan
        '
        Me.CameraStepPan.Location = New System.Drawing.Point(56, 40)
        Me.CameraStepPan.Name = "CameraStepPan"
        Me.CameraStepPan.Size = New System.Drawing.Size(24, 20)
        Me.CameraStepPan.TabIndex = 10
        '
        'SetCameraZPan1
        '
        Me.SetCameraZPan1.Location = New System.Drawing.Point(32, 40)
        Me.SetCameraZPan1.Name = "SetCameraZPan1"
        Me.SetCameraZPan1.Size = New System.Drawing.Size(24, 20)
        Me.SetCameraZPan1.TabIndex = 9
        Me.SetCameraZPan1.Text = "-Z"
        '
        'SetCameraXPan1
        '
        Me.SetCameraXPan1.Location = New System.Drawing.Point(8, 40)
        Me.SetCameraXPan1.Name = "SetCameraXPan1"
        Me.SetCameraXPan1.Size = New System.Drawing.Size(24, 20)
        Me.SetCameraXPan1.TabIndex = 7
        Me.SetCameraXPan1.Text = "-X"
        '
        'SetCameraPan
        '
        Me.SetCameraPan.Location = New System.Drawing.Point(88, 16)
        Me.SetCameraPan.Name = "SetCameraPan"
        Me.SetCameraPan.Size = New System.Drawing.Size(32, 20)
        Me.SetCameraPan.TabIndex = 5
        Me.SetCameraPan.Text = "Set"
        '
        'CameraZPan
        '
        Me.CameraZPan.Location = New System.Drawing.Point(64, 16)
        Me.CameraZPan.Name = "CameraZPan"
        Me.CameraZPan.Size = New System.Drawing.Size(24, 20)
        Me.CameraZPan.TabIndex = 4
        '
        'CameraXPan
        '
        Me.CameraXPan.Location = New System.Drawing.Point(40, 16)
        Me.CameraXPan.Name = "CameraXPan"
        Me.CameraXPan.Size = New System.Drawing.Size(24, 20)
        Me.CameraXPan.TabIndex = 3
        '
        'GetCameraPan
        '
        Me.GetCameraPan.Location = New System.Drawing.Point(8, 16)
        Me.GetCameraPan.Name = "GetCameraPan"
        Me.GetCameraPan.Size = New System.Drawing.Size(32, 20)
        Me.GetCameraPan.TabIndex = 1
        Me.GetCameraPan.Text = "Get"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.SetCameraRotateSpeed2)

    End Sub
    '**************************************************************************
    ' InitializeComponentPart6
    '**************************************************************************

End Class ' Form1

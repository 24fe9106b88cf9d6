Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        '
        'MayaVersion
        '
        Me.MayaVersion.Location = New System.Drawing.Point(8, 19)
        Me.MayaVersion.Name = "MayaVersion"
        Me.MayaVersion.Size = New System.Drawing.Size(88, 20)
        Me.MayaVersion.TabIndex = 0
        '
        'AlwaysWriteColladaTransparency
        '
        Me.AlwaysWriteColladaTransparency.AutoSize = True
        Me.AlwaysWriteColladaTransparency.Location = New System.Drawing.Point(8, 479)
        Me.AlwaysWriteColladaTransparency.Name = "AlwaysWriteColladaTransparency"
        Me.AlwaysWriteColladaTransparency.Size = New System.Drawing.Size(193, 17)
        Me.AlwaysWriteColladaTransparency.TabIndex = 32
        Me.AlwaysWriteColladaTransparency.Text = "Always Write Collada Transparency"
        Me.AlwaysWriteColladaTransparency.UseVisualStyleBackColor = True
        '
        'GroupBox97
        '
        Me.GroupBox97.Controls.Add(Me.ColladaUpAxisZ)
        Me.GroupBox97.Controls.Add(Me.ColladaUpAxisY)
        Me.GroupBox97.Controls.Add(Me.ColladaUpAxisX)
        Me.GroupBox97.Location = New System.Drawing.Point(217, 566)
        Me.GroupBox97.Name = "GroupBox97"
        Me.GroupBox97.Size = New System.Drawing.Size(126, 45)
        Me.GroupBox97.TabIndex = 31
        Me.GroupBox97.TabStop = False
        Me.GroupBox97.Text = "Collada Up Axis"
        '
        'ColladaUpAxisZ
        '
        Me.ColladaUpAxisZ.AutoSize = True
        Me.ColladaUpAxisZ.Location = New System.Drawing.Point(88, 19)
        Me.ColladaUpAxisZ.Name = "ColladaUpAxisZ"
        Me.ColladaUpAxisZ.Size = New System.Drawing.Size(32, 17)
        Me.ColladaUpAxisZ.TabIndex = 2
        Me.ColladaUpAxisZ.TabStop = True
        Me.ColladaUpAxisZ.Text = "Z"
        Me.ColladaUpAxisZ.UseVisualStyleBackColor = True
        '
        'ColladaUpAxisY
        '
        Me.ColladaUpAxisY.AutoSize = True
        Me.ColladaUpAxisY.Location = New System.Drawing.Point(46, 19)
        Me.ColladaUpAxisY.Name = "ColladaUpAxisY"
        Me.ColladaUpAxisY.Size = New System.Drawing.Size(32, 17)
        Me.ColladaUpAxisY.TabIndex = 1
        Me.ColladaUpAxisY.TabStop = True
        Me.ColladaUpAxisY.Text = "Y"
        Me.ColladaUpAxisY.UseVisualStyleBackColor = True
        '
        'ColladaUpAxisX
        '
        Me.ColladaUpAxisX.AutoSize = True
        Me.ColladaUpAxisX.Location = New System.Drawing.Point(8, 19)
        Me.ColladaUpAxisX.Name = "ColladaUpAxisX"
        Me.ColladaUpAxisX.Size = New System.Drawing.Size(32, 17)
        Me.ColladaUpAxisX.TabIndex = 0
        Me.ColladaUpAxisX.TabStop = True
        Me.ColladaUpAxisX.Text = "X"
        Me.ColladaUpAxisX.UseVisualStyleBackColor = True
        '
        'SetWhiteForUvLayers
        '
        Me.SetWhiteForUvLayers.Location = New System.Drawing.Point(217, 157)
        Me.SetWhiteForUvLayers.Name = "SetWhiteForUvLayers"
        Me.SetWhiteForUvLayers.Size = New System.Drawing.Size(160, 23)
        Me.SetWhiteForUvLayers.TabIndex = 30
        Me.SetWhiteForUvLayers.Text = "Set Color White For UV Layers"
        Me.SetWhiteForUvLayers.UseVisualStyleBackColor = True
        '
        'OutputHierarchy
        '
        Me.OutputHierarchy.AutoSize = True
        Me.OutputHierarchy.Location = New System.Drawing.Point(8, 93)
        Me.OutputHierarchy.Name = "OutputHierarchy"
        Me.OutputHierarchy.Size = New System.Drawing.Size(106, 17)
        Me.OutputHierarchy.TabIndex = 29
        Me.OutputHierarchy.Text = "Output Hierarchy"
        Me.OutputHierarchy.UseVisualStyleBackColor = True
        '
        'Convert3D_To_2D
        '
        Me.Convert3D_To_2D.Location = New System.Drawing.Point(8, 566)
        Me.Convert3D_To_2D.Name = "Convert3D_To_2D"
        Me.Convert3D_To_2D.Size = New System.Drawing.Size(144, 23)
        Me.Convert3D_To_2D.TabIndex = 28
        Me.Convert3D_To_2D.Text = "Convert 3D To 2D"
        '
        'GroupBox81
        '
        Me.GroupBox81.Controls.Add(Me.ModoWithJoints)
        Me.GroupBox81.Controls.Add(Me.ModoHierarchy)
        Me.GroupBox81.Controls.Add(Me.ModoCameraSunlight)
        Me.GroupBox81.Location = New System.Drawing.Point(217, 476)
        Me.GroupBox81.Name = "GroupBox81"
        Me.GroupBox81.Size = New System.Drawing.Size(168, 72)
        Me.GroupBox81.TabIndex = 27
        Me.GroupBox81.TabStop = False
        Me.GroupBox81.Text = "modo"
        '
        'ModoWithJoints
        '
        Me.ModoWithJoints.Location = New System.Drawing.Point(80, 40)
        Me.ModoWithJoints.Name = "ModoWithJoints"
        Me.ModoWithJoints.Size = New System.Drawing.Size(80, 24)
        Me.ModoWithJoints.TabIndex = 2
        Me.ModoWithJoints.Text = "With Joints"
        '
        'ModoHierarchy
        '
        Me.ModoHierarchy.Location = New System.Drawing.Point(8, 40)
        Me.ModoHierarchy.Name = "ModoHierarchy"
        Me.ModoHierarchy.Size = New System.Drawing.Size(72, 24)
        Me.ModoHierarchy.TabIndex = 1
        Me.ModoHierarchy.Text = "Hierarchy"
        '
        'ModoCameraSunlight
        '
        Me.ModoCameraSunlight.Location = New System.Drawing.Point(8, 16)
        Me.ModoCameraSunlight.Name = "ModoCameraSunlight"
        Me.ModoCameraSunlight.Size = New System.Drawing.Size(136, 24)
        Me.ModoCameraSunlight.TabIndex = 0
        Me.ModoCameraSunlight.Text = "Camera and Sunlight"
        '
        'TextAsText
        '
        Me.TextAsText.Location = New System.Drawing.Point(8, 449)
        Me.TextAsText.Name = "TextAsText"
        Me.TextAsText.Size = New System.Drawing.Size(96, 24)
        Me.TextAsText.TabIndex = 26
        Me.TextAsText.Text = "Text As Text"
        '
        'OneLayerPerFile
        '
        Me.OneLayerPerFile.Location = New System.Drawing.Point(8, 115)
        Me.OneLayerPerFile.Name = "OneLayerPerFile"
        Me.OneLayerPerFile.Size = New System.Drawing.Size(120, 24)
        Me.OneLayerPerFile.TabIndex = 25
        Me.OneLayerPerFile.Text = "One Layer Per File"
        '
        'NoIndent
        '
        Me.NoIndent.Location = New System.Drawing.Point(8, 420)
        Me.NoIndent.Name = "NoIndent"
        Me.NoIndent.Size = New System.Drawing.Size(104, 24)
        Me.NoIndent.TabIndex = 24
        Me.NoIndent.Text = "No Indent"
        '
        'PartialTexturePath
        '
        Me.PartialTexturePath.Location = New System.Drawing.Point(8, 370)
        Me.PartialTexturePath.Name = "PartialTexturePath"
        Me.PartialTexturePath.Size = New System.Drawing.Size(136, 24)
        Me.PartialTexturePath.TabIndex = 23
        Me.PartialTexturePath.Text = "Partial Texture Path"
        '
        'OutputAvatar
        '
        Me.OutputAvatar.Location = New System.Drawing.Point(8, 64)
        Me.OutputAvatar.Name = "OutputAvatar"
        Me.OutputAvatar.Size = New System.Drawing.Size(104, 24)
        Me.OutputAvatar.TabIndex = 22
        Me.OutputAvatar.Text = "Output Avatar"
        '
        'RelocateTextures
        '
        Me.RelocateTextures.Location = New System.Drawing.Point(8, 320)
        Me.RelocateTextures.Name = "RelocateTextures"
        Me.RelocateTextures.Size = New System.Drawing.Size(128, 24)
        Me.RelocateTextures.TabIndex = 21
        Me.RelocateTextures.Text = "Relocate Textures"
        '
        'MultiMaterial
        '
        Me.MultiMaterial.Location = New System.Drawing.Point(8, 144)
        Me.MultiMaterial.Name = "MultiMaterial"
        Me.MultiMaterial.Size = New System.Drawing.Size(144, 24)
        Me.MultiMaterial.TabIndex = 20
        Me.MultiMaterial.Text = "1 Layer - Multi Material"
        '
        'OutputVColors
        '
        Me.OutputVColors.Location = New System.Drawing.Point(8, 236)
        Me.OutputVColors.Name = "OutputVColors"
        Me.OutputVColors.Size = New System.Drawing.Size(104, 16)
        Me.OutputVColors.TabIndex = 19
        Me.OutputVColors.Text = "Output VColors"
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.WriteDemContourMap)
        Me.GroupBox25.Controls.Add(Me.DemAboveFactor)
        Me.GroupBox25.Controls.Add(Me.DemBelowFactor)
        Me.GroupBox25.Controls.Add(Me.Label57)
        Me.GroupBox25.Controls.Add(Me.Label56)
        Me.GroupBox25.Controls.Add(Me.DemSeaLevel2)
        Me.GroupBox25.Controls.Add(Me.DemSeaLevel1)
        Me.GroupBox25.Controls.Add(Me.DemSeaLevel0)
        Me.GroupBox25.Location = New System.Drawing.Point(217, 299)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(168, 152)
        Me.GroupBox25.TabIndex = 18
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "DEM"
        '
        'WriteDemContourMap
        '
        Me.WriteDemContourMap.Location = New System.Drawing.Point(8, 120)
        Me.WriteDemContourMap.Name = "WriteDemContourMap"
        Me.WriteDemContourMap.Size = New System.Drawing.Size(144, 23)
        Me.WriteDemContourMap.TabIndex = 7
        Me.WriteDemContourMap.Text = "Write Contour Map"
        '
        'DemAboveFactor
        '
        Me.DemAboveFactor.Location = New System.Drawing.Point(88, 96)
        Me.DemAboveFactor.Name = "DemAboveFactor"
        Me.DemAboveFactor.Size = New System.Drawing.Size(64, 20)
        Me.DemAboveFactor.TabIndex = 6
        '
        'DemBelowFactor
        '
        Me.DemBelowFactor.Location = New System.Drawing.Point(88, 72)
        Me.DemBelowFactor.Name = "DemBelowFactor"
        Me.DemBelowFactor.Size = New System.Drawing.Size(64, 20)
        Me.DemBelowFactor.TabIndex = 5
        '
        'Label57
        '
        Me.Label57.Location = New System.Drawing.Point(8, 96)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(72, 16)
        Me.Label57.TabIndex = 4
        Me.Label57.Text = "Above Factor"
        '
        'Label56
        '
        Me.Label56.Location = New System.Drawing.Point(8, 72)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(72, 16)
        Me.Label56.TabIndex = 3
        Me.Label56.Text = "Below Factor"
        '
        'DemSeaLevel2
        '
        Me.DemSeaLevel2.Location = New System.Drawing.Point(8, 48)
        Me.DemSeaLevel2.Name = "DemSeaLevel2"
        Me.DemSeaLevel2.Size = New System.Drawing.Size(128, 16)
        Me.DemSeaLevel2.TabIndex = 2
        Me.DemSeaLevel2.Text = "Min Height at Color 0"
        '
        'DemSeaLevel1
        '
        Me.DemSeaLevel1.Location = New System.Drawing.Point(8, 32)
        Me.DemSeaLevel1.Name = "DemSeaLevel1"
        Me.DemSeaLevel1.Size = New System.Drawing.Size(128, 16)
        Me.DemSeaLevel1.TabIndex = 1
        Me.DemSeaLevel1.Text = "Sea Level at Color 0"
        '
        'DemSeaLevel0
        '
        Me.DemSeaLevel0.Location = New System.Drawing.Point(8, 16)
        Me.DemSeaLevel0.Name = "DemSeaLevel0"
        Me.DemSeaLevel0.Size = New System.Drawing.Size(128, 16)
        Me.DemSeaLevel0.TabIndex = 0
        Me.DemSeaLevel0.Text = "Sea Level at Color 4"
        '
        'AutoDivideLayers
        '
        Me.AutoDivideLayers.Location = New System.Drawing.Point(8, 399)
        Me.AutoDivideLayers.Name = "AutoDivideLayers"
        Me.AutoDivideLayers.Size = New System.Drawing.Size(128, 16)
        Me.AutoDivideLayers.TabIndex = 17
        Me.AutoDivideLayers.Text = "Auto Divide Layers"
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.TdmfPixel32)
        Me.GroupBox22.Controls.Add(Me.TdmfPixel24)
        Me.GroupBox22.Controls.Add(Me.TdmfPixel16)
        Me.GroupBox22.Location = New System.Drawing.Point(305, 194)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(56, 88)
        Me.GroupBox22.TabIndex = 16
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "3DMF"
        '
        'TdmfPixel32
        '
        Me.TdmfPixel32.Location = New System.Drawing.Point(8, 64)
        Me.TdmfPixel32.Name = "TdmfPixel32"
        Me.TdmfPixel32.Size = New System.Drawing.Size(40, 16)
        Me.TdmfPixel32.TabIndex = 2
        Me.TdmfPixel32.Text = "32"
        '
        'TdmfPixel24
        '
        Me.TdmfPixel24.Location = New System.Drawing.Point(8, 40)
        Me.TdmfPixel24.Name = "TdmfPixel24"
        Me.TdmfPixel24.Size = New System.Drawing.Size(40, 16)
        Me.TdmfPixel24.TabIndex = 1
        Me.TdmfPixel24.Text = "24"
        '
        'TdmfPixel16
        '
        Me.TdmfPixel16.Location = New System.Drawing.Point(8, 16)
        Me.TdmfPixel16.Name = "TdmfPixel16"
        Me.TdmfPixel16.Size = New System.Drawing.Size(40, 16)
        Me.TdmfPixel16.TabIndex = 0
        Me.TdmfPixel16.Text = "16"
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.Quad3dmf)
        Me.GroupBox21.Controls.Add(Me.Triangle3dmf)
        Me.GroupBox21.Controls.Add(Me.TriMesh3dmf)
        Me.GroupBox21.Controls.Add(Me.Mesh3dmf)
        Me.GroupBox21.Location = New System.Drawing.Point(217, 194)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(80, 88)
        Me.GroupBox21.TabIndex = 15
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "3DMF"
        '
        'Quad3dmf
        '
        Me.Quad3dmf.Location = New System.Drawing.Point(8, 64)
        Me.Quad3dmf.Name = "Quad3dmf"
        Me.Quad3dmf.Size = New System.Drawing.Size(56, 16)
        Me.Quad3dmf.TabIndex = 3
        Me.Quad3dmf.Text = "Quad"
        '
        'Triangle3dmf
        '
        Me.Triangle3dmf.Location = New System.Drawing.Point(8, 48)
        Me.Triangle3dmf.Name = "Triangle3dmf"
        Me.Triangle3dmf.Size = New System.Drawing.Size(64, 16)
        Me.Triangle3dmf.TabIndex = 2
        Me.Triangle3dmf.Text = "Triangle"
        '
        'TriMesh3dmf
        '
        Me.TriMesh3dmf.Location = New System.Drawing.Point(8, 32)
        Me.TriMesh3dmf.Name = "TriMesh3dmf"
        Me.TriMesh3dmf.Size = New System.Drawing.Size(64, 16)
        Me.TriMesh3dmf.TabIndex = 1
        Me.TriMesh3dmf.Text = "TriMesh"
        '
        'Mesh3dmf
        '
        Me.Mesh3dmf.Location = New System.Drawing.Point(8, 16)
        Me.Mesh3dmf.Name = "Mesh3dmf"
        Me.Mesh3dmf.Size = New System.Drawing.Size(56, 16)
        Me.Mesh3dmf.TabIndex = 0
        Me.Mesh3dmf.Text = "Mesh"
        '
        'MergeMaterials
        '
        Me.MergeMaterials.Location = New System.Drawing.Point(217, 128)
        Me.MergeMaterials.Name = "MergeMaterials"
        Me.MergeMaterials.Size = New System.Drawing.Size(104, 23)
        Me.MergeMaterials.TabIndex = 14
        Me.MergeMaterials.Text = "Merge Materials"
        '
        'SaveTexturePath
        '
        Me.SaveTexturePath.Location = New System.Drawing.Point(8, 349)
        Me.SaveTexturePath.Name = "SaveTexturePath"
        Me.SaveTexturePath.Size = New System.Drawing.Size(120, 16)
        Me.SaveTexturePath.TabIndex = 13
        Me.SaveTexturePath.Text = "Save Texture Path"
        '
        'SavePointClouds
        '
        Me.SavePointClouds.Location = New System.Drawing.Point(8, 257)
        Me.SavePointClouds.Name = "SavePointClouds"
        Me.SavePointClouds.Size = New System.Drawing.Size(120, 16)
        Me.SavePointClouds.TabIndex = 12
        Me.SavePointClouds.Text = "Save Point Clouds"
        '
        'DeleteLayer
        '
        Me.DeleteLayer.Location = New System.Drawing.Point(72, 630)
        Me.DeleteLayer.Name = "DeleteLayer"
        Me.DeleteLayer.Size = New System.Drawing.Size(80, 23)
        Me.DeleteLayer.TabIndex = 11
        Me.DeleteLayer.Text = "Delete Layer"
        '
        'BufferWrite
        '
        Me.BufferWrite.Location = New System.Drawing.Point(72, 598)
        Me.BufferWrite.Name = "BufferWrite"
        Me.BufferWrite.Size = New System.Drawing.Size(80, 23)
        Me.BufferWrite.TabIndex = 10
        Me.BufferWrite.Text = "Buffer Write"
        '
        'Clear
        '
        Me.Clear.Location = New System.Drawing.Point(8, 630)
        Me.Clear.Name = "Clear"
        Me.Clear.Size = New System.Drawing.Size(56, 23)
        Me.Clear.TabIndex = 9
        Me.Clear.Text = "Clear"
        '
        'Write
        '
        Me.Write.Location = New System.Drawing.Point(8, 598)
        Me.Write.Name = "Write"
        Me.Write.Size = New System.Drawing.Size(56, 23)
        Me.Write.TabIndex = 8
        Me.Write.Text = "Write"
        '
        'MergeObjects
        '
        Me.MergeObjects.Location = New System.Drawing.Point(217, 96)
        Me.MergeObjects.Name = "MergeObjects"
        Me.MergeObjects.Size = New System.Drawing.Size(104, 23)
        Me.MergeObjects.TabIndex = 7
        Me.MergeObjects.Text = "Merge All Objects"
        '
        'MergeVertices
        '
        Me.MergeVertices.Location = New System.Drawing.Point(217, 64)
        Me.MergeVertices.Name = "MergeVertices"
        Me.MergeVertices.Size = New System.Drawing.Size(104, 23)
        Me.MergeVertices.TabIndex = 6
        Me.MergeVertices.Text = "Merge Vertices"
        '
        'ShowSaveMessages
        '
        Me.ShowSaveMessages.Location = New System.Drawing.Point(8, 299)
        Me.ShowSaveMessages.Name = "ShowSaveMessages"
        Me.ShowSaveMessages.Size = New System.Drawing.Size(136, 16)
        Me.ShowSaveMessages.TabIndex = 5
        Me.ShowSaveMessages.Text = "Show Save Messages"
        '
        'Save2DLines
        '
        Me.Save2DLines.Location = New System.Drawing.Point(8, 278)
        Me.Save2DLines.Name = "Save2DLines"
        Me.Save2DLines.Size = New System.Drawing.Size(104, 16)
        Me.Save2DLines.TabIndex = 4
        Me.Save2DLines.Text = "Save 2D Lines"
        '
        'OutputVNormals
        '
        Me.OutputVNormals.Location = New System.Drawing.Point(8, 215)
        Me.OutputVNormals.Name = "OutputVNormals"
        Me.OutputVNormals.Size = New System.Drawing.Size(112, 16)
        Me.OutputVNormals.TabIndex = 3
        Me.OutputVNormals.Text = "Output VNormals"
        '
        'OutputUV
        '
        Me.OutputUV.Location = New System.Drawing.Point(8, 194)
        Me.OutputUV.Name = "OutputUV"
        Me.OutputUV.Size = New System.Drawing.Size(80, 16)
        Me.OutputUV.TabIndex = 2
        Me.OutputUV.Text = "Output UV"
        '
        'OutputQuads
        '
        Me.OutputQuads.Location = New System.Drawing.Point(8, 173)
        Me.OutputQuads.Name = "OutputQuads"
        Me.OutputQuads.Size = New System.Drawing.Size(96, 16)
        Me.OutputQuads.TabIndex = 1
        Me.OutputQuads.Text = "Output Quads"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.OutCombo)
        Me.GroupBox11.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(248, 48)
        Me.GroupBox11.TabIndex = 0
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "File Type"
        '
        'OutCombo
        '
        Me.OutCombo.Location = New System.Drawing.Point(8, 16)
        Me.OutCombo.Name = "OutCombo"
        Me.OutCombo.Size = New System.Drawing.Size(232, 21)
        Me.OutCombo.TabIndex = 0
        '
        'TabPageText
        '
        Me.TabPageText.Controls.Add(Me.ConvertUnicodeText)
        Me.TabPageText.Controls.Add(Me.GroupBox100)
        Me.TabPageText.Controls.Add(Me.GroupBox96)
        Me.TabPageText.Controls.Add(Me.GroupBox35)
        Me.TabPageText.Controls.Add(Me.ConvertText)
        Me.TabPageText.Controls.Add(Me.GroupBox15)
        Me.TabPageText.Controls.Add(Me.GroupBox14)
        Me.TabPageText.Controls.Add(Me.GroupBox13)
        Me.TabPageText.Controls.Add(Me.GroupBox12)
        Me.TabPageText.Location = New System.Drawing.Point(4, 40)
        Me.TabPageText.Name = "TabPageText"
        Me.TabPageText.Size = New System.Drawing.Size(408, 824)
        Me.TabPageText.TabIndex = 6
        Me.TabPageText.Text = "Text"
        '
        'ConvertUnicodeText
        '
        Me.ConvertUnicodeText.Location = New System.Drawing.Point(208, 416)
        Me.ConvertUnicodeText.Name = "ConvertUnicodeText"
        Me.ConvertUnicodeText.Size = New System.Drawing.Size(128, 23)
        Me.ConvertUnicodeText.TabIndex = 8
        Me.ConvertUnicodeText.Text = "Convert Unicode Text"
        Me.ConvertUnicodeText.UseVisualStyleBackColor = True
        '
        'GroupBox100
        '
        Me.GroupBox100.Controls.Add(Me.TextPaste)
        Me.GroupBox100.Controls.Add(Me.TextUnicodeEdit)
        Me.GroupBox100.Location = New System.Drawing.Point(176, 362)
        Me.GroupBox100.Name = "GroupBox100"
        Me.GroupBox100.Size = New System.Drawing.Size(196, 48)
        Me.GroupBox100.TabIndex = 7
        Me.GroupBox100.TabStop = False
        Me.GroupBox100.Text = "Unicode Text"
        '
        'TextPaste
        '
        Me.TextPaste.Location = New System.Drawing.Point(134, 16)
        Me.TextPaste.Name = "TextPaste"
        Me.TextPaste.Size = New System.Drawing.Size(51, 23)
        Me.TextPaste.TabIndex = 1
        Me.TextPaste.Text = "Paste"
        Me.TextPaste.UseVisualStyleBackColor = True
        '
        'TextUnicodeEdit
        '
        Me.TextUnicodeEdit.Location = New System.Drawing.Point(8, 16)
        Me.TextUnicodeEdit.MaxLength = 255
        Me.TextUnicodeEdit.Name = "TextUnicodeEdit"
        Me.TextUnicodeEdit.ReadOnly = True
        Me.TextUnicodeEdit.Size = New System.Drawing.Size(120, 20)
        Me.TextUnicodeEdit.TabIndex = 0
        '
        'GroupBox96
        '
        Me.GroupBox96.Controls.Add(Me.Button3)
        Me.GroupBox96.Controls.Add(Me.Button2)
        Me.GroupBox96.Controls.Add(Me.Button1)
        Me.GroupBox96.Location = New System.Drawing.Point(16, 581)
        Me.GroupBox96.Name = "GroupBox96"
        Me.GroupBox96.Size = New System.Drawing.Size(144, 109)
        Me.GroupBox96.TabIndex = 6
        Me.GroupBox96.TabStop = False
        Me.GroupBox96.Text = "Transfer 2D Outlines"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(8, 77)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(120, 23)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Transfer Outlines 3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(8, 48)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(120, 23)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Transfer Outlines 2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(8, 19)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(120, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Transfer Outlines 1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox35
        '
        Me.GroupBox35.Controls.Add(Me.TextLayerName)
        Me.GroupBox35.Controls.Add(Me.TextSelectLayer)
        Me.GroupBox35.Controls.Add(Me.TextMakeBevelSets)
        Me.GroupBox35.Controls.Add(Me.ApplyBevels3)
        Me.GroupBox35.Controls.Add(Me.ApplyBevels2)
        Me.GroupBox35.Controls.Add(Me.ApplyBevels1)
        Me.GroupBox35.Location = New System.Drawing.Point(16, 454)
        Me.GroupBox35.Name = "GroupBox35"
        Me.GroupBox35.Size = New System.Drawing.Size(208, 112)
        Me.GroupBox35.TabIndex = 5
        Me.GroupBox35.TabStop = False
        Me.GroupBox35.Text = "Bevels"
        '
        'TextLayerName
        '
        Me.TextLayerName.Location = New System.Drawing.Point(96, 80)
        Me.TextLayerName.Name = "TextLayerName"
        Me.TextLayerName.ReadOnly = True
        Me.TextLayerName.Size = New System.Drawing.Size(100, 20)
        Me.TextLayerName.TabIndex = 5
        '
        'TextSelectLayer
        '
        Me.TextSelectLayer.Location = New System.Drawing.Point(96, 48)
        Me.TextSelectLayer.Name = "TextSelectLayer"
        Me.TextSelectLayer.Size = New System.Drawing.Size(104, 23)
        Me.TextSelectLayer.TabIndex = 4
        Me.TextSelectLayer.Text = "Select Layer"
        '
        'TextMakeBevelSets
        '
        Me.TextMakeBevelSets.Location = New System.Drawing.Point(96, 16)
        Me.TextMakeBevelSets.Name = "TextMakeBevelSets"
        Me.TextMakeBevelSets.Size = New System.Drawing.Size(104, 23)
        Me.TextMakeBevelSets.TabIndex = 3
        Me.TextMakeBevelSets.Text = "Make Bevel Sets"
        '
        'ApplyBevels3
        '
        Me.ApplyBevels3.Location = New System.Drawing.Point(8, 80)
        Me.ApplyBevels3.Name = "ApplyBevels3"
        Me.ApplyBevels3.Size = New System.Drawing.Size(75, 23)
        Me.ApplyBevels3.TabIndex = 2
        Me.ApplyBevels3.Text = "Apply 3"
        '
        'ApplyBevels2
        '
        Me.ApplyBevels2.Location = New System.Drawing.Point(8, 48)
        Me.ApplyBevels2.Name = "ApplyBevels2"
        Me.ApplyBevels2.Size = New System.Drawing.Size(75, 23)
        Me.ApplyBevels2.TabIndex = 1
        Me.ApplyBevels2.Text = "Apply 2"
        '
        'ApplyBevels1
        '
        Me.ApplyBevels1.Location = New System.Drawing.Point(8, 16)
        Me.ApplyBevels1.Name = "ApplyBevels1"
        Me.ApplyBevels1.Size = New System.Drawing.Size(75, 23)
        Me.ApplyBevels1.TabIndex = 0
        Me.ApplyBevels1.Text = "Apply 1"
        '
        'ConvertText
        '
        Me.ConvertText.Location = New System.Drawing.Point(32, 416)
        Me.ConvertText.Name = "ConvertText"
        Me.ConvertText.Size = New System.Drawing.Size(88, 23)
        Me.ConvertText.TabIndex = 4
        Me.ConvertText.Text = "Convert Text"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.TextEdit)
        Me.GroupBox15.Location = New System.Drawing.Point(16, 362)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(144, 48)
        Me.GroupBox15.TabIndex = 3
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Text"
        '
        'TextEdit
        '
        Me.TextEdit.Location = New System.Drawing.Point(8, 16)
        Me.TextEdit.MaxLength = 255
        Me.TextEdit.Name = "TextEdit"
        Me.TextEdit.Size = New System.Drawing.Size(120, 20)
        Me.TextEdit.TabIndex = 0
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.TextAllChars)
        Me.GroupBox14.Controls.Add(Me.TextOrigVerts)
        Me.GroupBox14.Controls.Add(Me.TextOnCurve)
        Me.GroupBox14.Controls.Add(Me.TextReverseOutlines)
        Me.GroupBox14.Controls.Add(Me.TextExtrude)
        Me.GroupBox14.Controls.Add(Me.TextFace)
        Me.GroupBox14.Controls.Add(Me.TextJoin)
        Me.GroupBox14.Controls.Add(Me.TextBorder)
        Me.GroupBox14.Controls.Add(Me.Label14)
        Me.GroupBox14.Controls.Add(Me.TextReduceVertices)
        Me.GroupBox14.Controls.Add(Me.TextDepth)
        Me.GroupBox14.Controls.Add(Me.Label13)
        Me.GroupBox14.Controls.Add(Me.TextHeight)
        Me.GroupBox14.Controls.Add(Me.Label12)
        Me.GroupBox14.Controls.Add(Me.TextPointsUp)
        Me.GroupBox14.Controls.Add(Me.TextPointsDown)
        Me.GroupBox14.Controls.Add(Me.TextPoints)
        Me.GroupBox14.Controls.Add(Me.Label11)
        Me.GroupBox14.Location = New System.Drawing.Point(16, 120)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(232, 227)
        Me.GroupBox14.TabIndex = 2
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "3D Text"
        '
        'TextAllChars
        '
        Me.TextAllChars.AutoSize = True
        Me.TextAllChars.Location = New System.Drawing.Point(8, 91)
        Me.TextAllChars.Name = "TextAllChars"
        Me.TextAllChars.Size = New System.Drawing.Size(188, 17)
        Me.TextAllChars.TabIndex = 17
        Me.TextAllChars.Text = "Use Heights From Whole Char Set"
        Me.TextAllChars.UseVisualStyleBackColor = True
        '
        'TextOrigVerts
        '
        Me.TextOrigVerts.AutoSize = True
        Me.TextOrigVerts.Location = New System.Drawing.Point(8, 68)
        Me.TextOrigVerts.Name = "TextOrigVerts"
        Me.TextOrigVerts.Size = New System.Drawing.Size(181, 17)
        Me.TextOrigVerts.TabIndex = 16
        Me.TextOrigVerts.Text = "Keep Original Vertex Coordinates"
        Me.TextOrigVerts.UseVisualStyleBackColor = True
        '
        'TextOnCurve
        '
        Me.TextOnCurve.AutoSize = True
        Me.TextOnCurve.Location = New System.Drawing.Point(8, 45)
        Me.TextOnCurve.Name = "TextOnCurve"
        Me.TextOnCurve.Size = New System.Drawing.Size(165, 17)
        Me.TextOnCurve.TabIndex = 15
        Me.TextOnCurve.Text = "Set All Vertices To 'On-Curve'"
        Me.TextOnCurve.UseVisualStyleBackColor = True
        '
        'TextReverseOutlines
        '
        Me.TextReverseOutlines.AutoSize = True
        Me.TextReverseOutlines.Location = New System.Drawing.Point(8, 204)
        Me.TextReverseOutlines.Name = "TextReverseOutlines"
        Me.TextReverseOutlines.Size = New System.Drawing.Size(107, 17)
        Me.TextReverseOutlines.TabIndex = 14
        Me.TextReverseOutlines.Text = "Reverse Outlines"
        Me.TextReverseOutlines.UseVisualStyleBackColor = True
        '
        'TextExtrude
        '
        Me.TextExtrude.Location = New System.Drawing.Point(131, 183)
        Me.TextExtrude.Name = "TextExtrude"
        Me.TextExtrude.Size = New System.Drawing.Size(64, 16)
        Me.TextExtrude.TabIndex = 13
        Me.TextExtrude.Text = "Extrude"
        '
        'TextFace
        '
        Me.TextFace.Location = New System.Drawing.Point(64, 183)
        Me.TextFace.Name = "TextFace"
        Me.TextFace.Size = New System.Drawing.Size(56, 16)
        Me.TextFace.TabIndex = 12
        Me.TextFace.Text = "Face"
        '
        'TextJoin
        '
        Me.TextJoin.Location = New System.Drawing.Point(8, 183)
        Me.TextJoin.Name = "TextJoin"
        Me.TextJoin.Size = New System.Drawing.Size(48, 16)
        Me.TextJoin.TabIndex = 11
        Me.TextJoin.Text = "Join"
        '
        'TextBorder
        '
        Me.TextBorder.Location = New System.Drawing.Point(168, 138)
        Me.TextBorder.Name = "TextBorder"
        Me.TextBorder.Size = New System.Drawing.Size(48, 20)
        Me.TextBorder.TabIndex = 10
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(96, 137)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(66, 16)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "Text Border"
        '
        'TextReduceVertices
        '
        Me.TextReduceVertices.Location = New System.Drawing.Point(8, 161)
        Me.TextReduceVertices.Name = "TextReduceVertices"
        Me.TextReduceVertices.Size = New System.Drawing.Size(112, 16)
        Me.TextReduceVertices.TabIndex = 8
        Me.TextReduceVertices.Text = "Reduce Vertices"
        '
        'TextDepth
        '
        Me.TextDepth.Location = New System.Drawing.Point(168, 114)
        Me.TextDepth.Name = "TextDepth"
        Me.TextDepth.Size = New System.Drawing.Size(48, 20)
        Me.TextDepth.TabIndex = 7
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(128, 114)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(40, 16)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "Depth"
        '
        'TextHeight
        '
        Me.TextHeight.Location = New System.Drawing.Point(48, 114)
        Me.TextHeight.Name = "TextHeight"
        Me.TextHeight.Size = New System.Drawing.Size(48, 20)
        Me.TextHeight.TabIndex = 5
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 114)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(40, 16)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "Height"
        '
        'TextPointsUp
        '
        Me.TextPointsUp.Location = New System.Drawing.Point(192, 16)
        Me.TextPointsUp.Name = "TextPointsUp"
        Me.TextPointsUp.Size = New System.Drawing.Size(24, 23)
        Me.TextPointsUp.TabIndex = 3
        Me.TextPointsUp.Text = ">"
        '
        'TextPointsDown
        '
        Me.TextPointsDown.Location = New System.Drawing.Point(160, 16)
        Me.TextPointsDown.Name = "TextPointsDown"
        Me.TextPointsDown.Size = New System.Drawing.Size(24, 23)
        Me.TextPointsDown.TabIndex = 2
        Me.TextPointsDown.Text = "<"
        '
        'TextPoints
        '
        Me.TextPoints.Location = New System.Drawing.Point(112, 16)
        Me.TextPoints.Name = "TextPoints"
        Me.TextPoints.ReadOnly = True
        Me.TextPoints.Size = New System.Drawing.Size(40, 20)
        Me.TextPoints.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(98, 16)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Vertices Per Curve"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.TextPlusCore)
        Me.GroupBox13.Controls.Add(Me.TextCreateStencil)
        Me.GroupBox13.Controls.Add(Me.TextMultipleLayers)
        Me.GroupBox13.Controls.Add(Me.TextOneLayer)
        Me.GroupBox13.Location = New System.Drawing.Point(128, 8)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(120, 100)
        Me.GroupBox13.TabIndex = 1
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Text On"
        '
        'TextPlusCore
        '
        Me.TextPlusCore.Location = New System.Drawing.Point(8, 80)
        Me.TextPlusCore.Name = "TextPlusCore"
        Me.TextPlusCore.Size = New System.Drawing.Size(104, 16)
        Me.TextPlusCore.TabIndex = 3
        Me.TextPlusCore.Text = "Plus Core"
        '
        'TextCreateStencil
        '
        Me.TextCreateStencil.Location = New System.Drawing.Point(8, 56)
        Me.TextCreateStencil.Name = "TextCreateStencil"
        Me.TextCreateStencil.Size = New System.Drawing.Size(104, 16)
        Me.TextCreateStencil.TabIndex = 2
        Me.TextCreateStencil.Text = "Create Stencil"
        '
        'TextMultipleLayers
        '
        Me.TextMultipleLayers.Location = New System.Drawing.Point(8, 32)
        Me.TextMultipleLayers.Name = "TextMultipleLayers"
        Me.TextMultipleLayers.Size = New System.Drawing.Size(104, 16)
        Me.TextMultipleLayers.TabIndex = 1
        Me.TextMultipleLayers.Text = "Multiple Layers"
        '
        'TextOneLayer
        '
        Me.TextOneLayer.Location = New System.Drawing.Point(8, 16)
        Me.TextOneLayer.Name = "TextOneLayer"
        Me.TextOneLayer.Size = New System.Drawing.Size(104, 16)
        Me.TextOneLayer.TabIndex = 0
        Me.TextOneLayer.Text = "One Layer"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.TextFontDirectory)
        Me.GroupBox12.Controls.Add(Me.TextSelectFont)
        Me.GroupBox12.Controls.Add(Me.TextFontName)
        Me.GroupBox12.Location = New System.Drawing.Point(16, 8)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(96, 100)
        Me.GroupBox12.TabIndex = 0
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Font"
        '
        'TextFontDirectory
        '
        Me.TextFontDirectory.Location = New System.Drawing.Point(8, 72)
        Me.TextFontDirectory.Name = "TextFontDirectory"
        Me.TextFontDirectory.Size = New System.Drawing.Size(75, 23)
        Me.TextFontDirectory.TabIndex = 2
        Me.TextFontDirectory.Text = "Directory"
        '
        'TextSelectFont
        '
        Me.TextSelectFont.Location = New System.Drawing.Point(8, 40)
        Me.TextSelectFont.Name = "TextSelectFont"
        Me.TextSelectFont.Size = New System.Drawing.Size(75, 23)
        Me.TextSelectFont.TabIndex = 1
        Me.TextSelectFont.Text = "Select Font"
        '
        'TextFontName
        '
        Me.TextFontName.Location = New System.Drawing.Point(8, 16)
        Me.TextFontName.Name = "TextFontName"
        Me.TextFontName.ReadOnly = True
        Me.TextFontName.Size = New System.Drawing.Size(72, 20)
        Me.TextFontName.TabIndex = 0
        '
        'TabPageEdit
        '
        Me.TabPageEdit.Controls.Add(Me.EditMakeBevelSets)
        Me.TabPageEdit.Controls.Add(Me.GroupBox51)
        Me.TabPageEdit.Controls.Add(Me.Panel5)
        Me.TabPageEdit.Controls.Add(Me.EditDivide)
        Me.TabPageEdit.Controls.Add(Me.EditUndoAllLayers)
        Me.TabPageEdit.Controls.Add(Me.EditUndoLayer)
        Me.TabPageEdit.Controls.Add(Me.EditUndoSelected)
        Me.TabPageEdit.Controls.Add(Me.EditOtherWire)
        Me.TabPageEdit.Controls.Add(Me.EditOtherSolid)
        Me.TabPageEdit.Controls.Add(Me.EditPickWire)
        Me.TabPageEdit.Controls.Add(Me.EditPickSolid)
        Me.TabPageEdit.Controls.Add(Me.EditCloseOutline)
        Me.TabPageEdit.Controls.Add(Me.EditOpenOutline)
        Me.TabPageEdit.Controls.Add(Me.EditSwitch)
        Me.TabPageEdit.Controls.Add(Me.EditMoveBevelZero)
        Me.TabPageEdit.Controls.Add(Me.EditSwitchLower)
        Me.TabPageEdit.Controls.Add(Me.EditSwitchUpper)
        Me.TabPageEdit.Controls.Add(Me.GroupBox33)
        Me.TabPageEdit.Controls.Add(Me.EditGhostOff)
        Me.TabPageEdit.Controls.Add(Me.EditGhostOn)
        Me.TabPageEdit.Controls.Add(Me.GroupBox32)
        Me.TabPageEdit.Controls.Add(Me.EditReduceVertices)
        Me.TabPageEdit.Controls.Add(Me.EditLowerBevels)
        Me.TabPageEdit.Controls.Add(Me.EditLowerFaces)
        Me.TabPageEdit.Controls.Add(Me.EditUpperBevels)
        Me.TabPageEdit.Controls.Add(Me.EditUpperFaces)
        Me.TabPageEdit.Controls.Add(Me.EditFlipZ)
        Me.TabPageEdit.Controls.Add(Me.EditFlipY)
        Me.TabPageEdit.Controls.Add(Me.EditFlipX)
        Me.TabPageEdit.Controls.Add(Me.GroupBox31)
        Me.TabPageEdit.Controls.Add(Me.EditSnapToGrid)
        Me.TabPageEdit.Controls.Add(Me.EditGridSize)
        Me.TabPageEdit.Controls.Add(Me.EditDisplayGrid)
        Me.TabPageEdit.Controls.Add(Me.GroupBox30)
        Me.TabPageEdit.Controls.Add(Me.GroupBox29)
        Me.TabPageEdit.Controls.Add(Me.EditDivideEdge)
        Me.TabPageEdit.Controls.Add(Me.EditDeleteVertex)
        Me.TabPageEdit.Controls.Add(Me.EditNewEdge)
        Me.TabPageEdit.Controls.Add(Me.EditPickEdge)
        Me.TabPageEdit.Controls.Add(Me.GroupBox28)
        Me.TabPageEdit.Controls.Add(Me.EditDragVertex)
        Me.TabPageEdit.Controls.Add(Me.EditPickAllVertices)
        Me.TabPageEdit.Controls.Add(Me.EditPickVertex)
        Me.TabPageEdit.Controls.Add(Me.EditDragBox)
        Me.TabPageEdit.Controls.Add(Me.EditExtrudeNow)
        Me.TabPageEdit.Controls.Add(Me.EditExtrudeStart)
        Me.TabPageEdit.Controls.Add(Me.StopEditVertices)
        Me.TabPageEdit.Controls.Add(Me.StartEditVertices)
        Me.TabPageEdit.Controls.Add(Me.GroupBox34)
        Me.TabPageEdit.Location = New System.Drawing.Point(4, 40)
        Me.TabPageEdit.Name = "TabPageEdit"
        Me.TabPageEdit.Size = New System.Drawing.Size(408, 824)
        Me.TabPageEdit.TabIndex = 9
        Me.TabPageEdit.Text = "Edit"
        '
        'EditMakeBevelSets
        '
        Me.EditMakeBevelSets.Location = New System.Drawing.Point(272, 184)
        Me.EditMakeBevelSets.Name = "EditMakeBevelSets"
        Me.EditMakeBevelSets.Size = New System.Drawing.Size(104, 23)
        Me.EditMakeBevelSets.TabIndex = 48
        Me.EditMakeBevelSets.Text = "Make Bevel Sets"
        '
        'GroupBox51
        '
        Me.GroupBox51.Controls.Add(Me.EditMoveVertexZ2)
        Me.GroupBox51.Controls.Add(Me.EditMoveVertexY2)
        Me.GroupBox51.Controls.Add(Me.EditMoveVertexX2)
        Me.GroupBox51.Controls.Add(Me.EditMoveVertexStep)
        Me.GroupBox51.Controls.Add(Me.EditMoveVertexZ1)
        Me.GroupBox51.Controls.Add(Me.EditMoveVertexY1)
        Me.GroupBox51.Controls.Add(Me.EditMoveVertexX1)
        Me.GroupBox51.Controls.Add(Me.SetEditMoveVertex)
        Me.GroupBox51.Controls.Add(Me.EditMoveVertexZ)
        Me.GroupBox51.Controls.Add(Me.EditMoveVertexY)
        Me.GroupBox51.Controls.Add(Me.EditMoveVertexX)
        Me.GroupBox51.Controls.Add(Me.GetMoveVertex)
        Me.GroupBox51.Location = New System.Drawing.Point(8, 624)
        Me.GroupBox51.Name = "GroupBox51"
        Me.GroupBox51.Size = New System.Drawing.Size(256, 72)
        Me.GroupBox51.TabIndex = 47
        Me.GroupBox51.TabStop = False
        Me.GroupBox51.Text = "Move Vertex"
        '
        'EditMoveVertexZ2
        '
        Me.EditMoveVertexZ2.Location = New System.Drawing.Point(216, 40)
        Me.EditMoveVertexZ2.Name = "EditMoveVertexZ2"
        Me.EditMoveVertexZ2.Size = New System.Drawing.Size(32, 23)
        Me.EditMoveVertexZ2.TabIndex = 11
        Me.EditMoveVertexZ2.Text = "+Z"
        '
        'EditMoveVertexY2
        '
        Me.EditMoveVertexY2.Location = New System.Drawing.Point(184, 40)
        Me.EditMoveVertexY2.Name = "EditMoveVertexY2"
        Me.EditMoveVertexY2.Size = New System.Drawing.Size(32, 23)
        Me.EditMoveVertexY2.TabIndex = 10
        Me.EditMoveVertexY2.Text = "+Y"
        '
        'EditMoveVertexX2
        '
        Me.EditMoveVertexX2.Location = New System.Drawing.Point(152, 40)
        Me.EditMoveVertexX2.Name = "EditMoveVertexX2"
        Me.EditMoveVertexX2.Size = New System.Drawing.Size(32, 23)
        Me.EditMoveVertexX2.TabIndex = 9
        Me.EditMoveVertexX2.Text = "+X"
        '
        'EditMoveVertexStep
        '
        Me.EditMoveVertexStep.Location = New System.Drawing.Point(88, 40)
        Me.EditMoveVertexStep.Name = "EditMoveVertexStep"
        Me.EditMoveVertexStep.Size = New System.Drawing.Size(52, 20)
        Me.EditMoveVertexStep.TabIndex = 8
        '
        'EditMoveVertexZ1
        '
        Me.EditMoveVertexZ1.Location = New System.Drawing.Point(56, 40)
        Me.EditMoveVertexZ1.Name = "EditMoveVertexZ1"
        Me.EditMoveVertexZ1.Size = New System.Drawing.Size(24, 23)
        Me.EditMoveVertexZ1.TabIndex = 7
        Me.EditMoveVertexZ1.Text = "-Z"
        '
        'EditMoveVertexY1
        '
        Me.EditMoveVertexY1.Location = New System.Drawing.Point(32, 40)
        Me.EditMoveVertexY1.Name = "EditMoveVertexY1"
        Me.EditMoveVertexY1.Size = New System.Drawing.Size(24, 23)
        Me.EditMoveVertexY1.TabIndex = 6
        Me.EditMoveVertexY1.Text = "-Y"
        '
        'EditMoveVertexX1
        '
        Me.EditMoveVertexX1.Location = New System.Drawing.Point(8, 40)
        Me.EditMoveVertexX1.Name = "EditMoveVertexX1"
        Me.EditMoveVertexX1.Size = New System.Drawing.Size(24, 23)
        Me.EditMoveVertexX1.TabIndex = 5
        Me.EditMoveVertexX1.Text = "-X"
        '
        'SetEditMoveVertex
        '
        Me.SetEditMoveVertex.Location = New System.Drawing.Point(208, 16)
        Me.SetEditMoveVertex.Name = "SetEditMoveVertex"
        Me.SetEditMoveVertex.Size = New System.Drawing.Size(32, 23)
        Me.SetEditMoveVertex.TabIndex = 4
        Me.SetEditMoveVertex.Text = "Set"
        '
        'EditMoveVertexZ
        '
        Me.EditMoveVertexZ.Location = New System.Drawing.Point(152, 16)
        Me.EditMoveVertexZ.Name = "EditMoveVertexZ"
        Me.EditMoveVertexZ.Size = New System.Drawing.Size(52, 20)
        Me.EditMoveVertexZ.TabIndex = 3
        '
        'EditMoveVertexY
        '
        Me.EditMoveVertexY.Location = New System.Drawing.Point(96, 16)
        Me.EditMoveVertexY.Name = "EditMoveVertexY"
        Me.EditMoveVertexY.Size = New System.Drawing.Size(52, 20)
        Me.EditMoveVertexY.TabIndex = 2
        '
        'EditMoveVertexX
        '
        Me.EditMoveVertexX.Location = New System.Drawing.Point(40, 16)
        Me.EditMoveVertexX.Name = "EditMoveVertexX"
        Me.EditMoveVertexX.Size = New System.Drawing.Size(52, 20)
        Me.EditMoveVertexX.TabIndex = 1
        '
        'GetMoveVertex
        '
        Me.GetMoveVertex.Location = New System.Drawing.Point(8, 16)
        Me.GetMoveVertex.Name = "GetMoveVertex"
        Me.GetMoveVertex.Size = New System.Drawing.Size(32, 23)
        Me.GetMoveVertex.TabIndex = 0
        Me.GetMoveVertex.Text = "Get"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.EditName)
        Me.Panel5.Controls.Add(Me.EditSelectName)
        Me.Panel5.Location = New System.Drawing.Point(8, 584)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(264, 35)
        Me.Panel5.TabIndex = 46
        '
        'EditName
        '
        Me.EditName.Location = New System.Drawing.Point(96, 8)
        Me.EditName.Name = "EditName"
        Me.EditName.ReadOnly = True
        Me.EditName.Size = New System.Drawing.Size(160, 20)
        Me.EditName.TabIndex = 1
        '
        'EditSelectName
        '
        Me.EditSelectName.Location = New System.Drawing.Point(8, 8)
        Me.EditSelectName.Name = "EditSelectName"
        Me.EditSelectName.Size = New System.Drawing.Size(80, 23)
        Me.EditSelectName.TabIndex = 0
        Me.EditSelectName.Text = "Select Name"
        '
        'EditDivide
        '
        Me.EditDivide.Location = New System.Drawing.Point(168, 336)
        Me.EditDivide.Name = "EditDivide"
        Me.EditDivide.Size = New System.Drawing.Size(56, 24)
        Me.EditDivide.TabIndex = 45
        Me.EditDivide.Text = "Divide"
        '
        'EditUndoAllLayers
        '
        Me.EditUndoAllLayers.Location = New System.Drawing.Point(176, 552)
        Me.EditUndoAllLayers.Name = "EditUndoAllLayers"
        Me.EditUndoAllLayers.Size = New System.Drawing.Size(96, 23)
        Me.EditUndoAllLayers.TabIndex = 43
        Me.EditUndoAllLayers.Text = "Undo All Layers"
        '
        'EditUndoLayer
        '
        Me.EditUndoLayer.Location = New System.Drawing.Point(96, 552)
        Me.EditUndoLayer.Name = "EditUndoLayer"
        Me.EditUndoLayer.Size = New System.Drawing.Size(75, 23)
        Me.EditUndoLayer.TabIndex = 42
        Me.EditUndoLayer.Text = "Undo Layer"
        '
        'EditUndoSelected
        '
        Me.EditUndoSelected.Location = New System.Drawing.Point(8, 552)
        Me.EditUndoSelected.Name = "EditUndoSelected"
        Me.EditUndoSelected.Size = New System.Drawing.Size(88, 23)
        Me.EditUndoSelected.TabIndex = 41
        Me.EditUndoSelected.Text = "Undo Selected"
        '
        'EditOtherWire
        '
        Me.EditOtherWire.Location = New System.Drawing.Point(168, 520)
        Me.EditOtherWire.Name = "EditOtherWire"
        Me.EditOtherWire.Size = New System.Drawing.Size(64, 23)
        Me.EditOtherWire.TabIndex = 40
        Me.EditOtherWire.Text = "OtherWire"
        '
        'EditOtherSolid
        '
        Me.EditOtherSolid.Location = New System.Drawing.Point(168, 488)
        Me.EditOtherSolid.Name = "EditOtherSolid"
        Me.EditOtherSolid.Size = New System.Drawing.Size(72, 23)
        Me.EditOtherSolid.TabIndex = 39
        Me.EditOtherSolid.Text = "Other Solid"
        '
        'EditPickWire
        '
        Me.EditPickWire.Location = New System.Drawing.Point(96, 520)
        Me.EditPickWire.Name = "EditPickWire"
        Me.EditPickWire.Size = New System.Drawing.Size(64, 23)
        Me.EditPickWire.TabIndex = 38
        Me.EditPickWire.Text = "Pick Wire"
        '
        'EditPickSolid
        '
        Me.EditPickSolid.Location = New System.Drawing.Point(96, 488)
        Me.EditPickSolid.Name = "EditPickSolid"
    End Sub

End Class

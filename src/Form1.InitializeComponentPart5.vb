Option Strict Off
Option Explicit On
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()
        '
        'GroupBox73
        '
        Me.GroupBox73.TabStop = False
        Me.GroupBox73.Text = "Spot Light"
        '
        'KerkytheaPointAsSpot
        '
        Me.KerkytheaPointAsSpot.Location = New System.Drawing.Point(8, 16)
        Me.KerkytheaPointAsSpot.Name = "KerkytheaPointAsSpot"
        Me.KerkytheaPointAsSpot.Size = New System.Drawing.Size(120, 24)
        Me.KerkytheaPointAsSpot.TabIndex = 4
        Me.KerkytheaPointAsSpot.Text = "Save As Spot Light"
        '
        'KerkytheaPointHotSpot
        '
        Me.KerkytheaPointHotSpot.Location = New System.Drawing.Point(64, 72)
        Me.KerkytheaPointHotSpot.Name = "KerkytheaPointHotSpot"
        Me.KerkytheaPointHotSpot.Size = New System.Drawing.Size(56, 20)
        Me.KerkytheaPointHotSpot.TabIndex = 3
        Me.KerkytheaPointHotSpot.Text = "TextBox2"
        '
        'KerkytheaPointFallOff
        '
        Me.KerkytheaPointFallOff.Location = New System.Drawing.Point(64, 48)
        Me.KerkytheaPointFallOff.Name = "KerkytheaPointFallOff"
        Me.KerkytheaPointFallOff.Size = New System.Drawing.Size(56, 20)
        Me.KerkytheaPointFallOff.TabIndex = 2
        Me.KerkytheaPointFallOff.Text = "TextBox1"
        '
        'Label96
        '
        Me.Label96.Location = New System.Drawing.Point(8, 72)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(56, 23)
        Me.Label96.TabIndex = 1
        Me.Label96.Text = "Hot Spot"
        '
        'Label97
        '
        Me.Label97.Location = New System.Drawing.Point(8, 48)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(48, 23)
        Me.Label97.TabIndex = 0
        Me.Label97.Text = "Fall Off"
        '
        'GroupBox70
        '
        Me.GroupBox70.Controls.Add(Me.KerkytheaPointAttenuation3)
        Me.GroupBox70.Controls.Add(Me.KerkytheaPointAttenuation2)
        Me.GroupBox70.Controls.Add(Me.KerkytheaPointAttenuation1)
        Me.GroupBox70.Location = New System.Drawing.Point(8, 72)
        Me.GroupBox70.Name = "GroupBox70"
        Me.GroupBox70.Size = New System.Drawing.Size(120, 96)
        Me.GroupBox70.TabIndex = 2
        Me.GroupBox70.TabStop = False
        Me.GroupBox70.Text = "Attenuation"
        '
        'KerkytheaPointAttenuation3
        '
        Me.KerkytheaPointAttenuation3.Location = New System.Drawing.Point(8, 64)
        Me.KerkytheaPointAttenuation3.Name = "KerkytheaPointAttenuation3"
        Me.KerkytheaPointAttenuation3.Size = New System.Drawing.Size(104, 24)
        Me.KerkytheaPointAttenuation3.TabIndex = 2
        Me.KerkytheaPointAttenuation3.Text = "Inverse Square"
        '
        'KerkytheaPointAttenuation2
        '
        Me.KerkytheaPointAttenuation2.Location = New System.Drawing.Point(8, 40)
        Me.KerkytheaPointAttenuation2.Name = "KerkytheaPointAttenuation2"
        Me.KerkytheaPointAttenuation2.Size = New System.Drawing.Size(64, 24)
        Me.KerkytheaPointAttenuation2.TabIndex = 1
        Me.KerkytheaPointAttenuation2.Text = "Inverse"
        '
        'KerkytheaPointAttenuation1
        '
        Me.KerkytheaPointAttenuation1.Location = New System.Drawing.Point(8, 16)
        Me.KerkytheaPointAttenuation1.Name = "KerkytheaPointAttenuation1"
        Me.KerkytheaPointAttenuation1.Size = New System.Drawing.Size(56, 24)
        Me.KerkytheaPointAttenuation1.TabIndex = 0
        Me.KerkytheaPointAttenuation1.Text = "None"
        '
        'GroupBox65
        '
        Me.GroupBox65.Controls.Add(Me.KerkytheaDirectionalCausticPhotons)
        Me.GroupBox65.Controls.Add(Me.KerkytheaDirectionalGlobalPhotons)
        Me.GroupBox65.Controls.Add(Me.KerkytheaDirectionalNegative)
        Me.GroupBox65.Controls.Add(Me.KerkytheaDirectionalSoftShadow)
        Me.GroupBox65.Controls.Add(Me.KerkytheaDirectionalShadow)
        Me.GroupBox65.Controls.Add(Me.KerkytheaDirectionalRadius)
        Me.GroupBox65.Controls.Add(Me.Label106)
        Me.GroupBox65.Controls.Add(Me.KerkytheaDirectionalMultiplier)
        Me.GroupBox65.Controls.Add(Me.Label100)
        Me.GroupBox65.Controls.Add(Me.GroupBox72)
        Me.GroupBox65.Controls.Add(Me.GroupBox69)
        Me.GroupBox65.Controls.Add(Me.GroupBox68)
        Me.GroupBox65.Location = New System.Drawing.Point(8, 56)
        Me.GroupBox65.Name = "GroupBox65"
        Me.GroupBox65.Size = New System.Drawing.Size(384, 176)
        Me.GroupBox65.TabIndex = 4
        Me.GroupBox65.TabStop = False
        Me.GroupBox65.Text = "Directional Lights"
        '
        'KerkytheaDirectionalCausticPhotons
        '
        Me.KerkytheaDirectionalCausticPhotons.Location = New System.Drawing.Point(264, 144)
        Me.KerkytheaDirectionalCausticPhotons.Name = "KerkytheaDirectionalCausticPhotons"
        Me.KerkytheaDirectionalCausticPhotons.Size = New System.Drawing.Size(112, 24)
        Me.KerkytheaDirectionalCausticPhotons.TabIndex = 23
        Me.KerkytheaDirectionalCausticPhotons.Text = "Caustic Photons"
        '
        'KerkytheaDirectionalGlobalPhotons
        '
        Me.KerkytheaDirectionalGlobalPhotons.Location = New System.Drawing.Point(264, 120)
        Me.KerkytheaDirectionalGlobalPhotons.Name = "KerkytheaDirectionalGlobalPhotons"
        Me.KerkytheaDirectionalGlobalPhotons.Size = New System.Drawing.Size(104, 24)
        Me.KerkytheaDirectionalGlobalPhotons.TabIndex = 22
        Me.KerkytheaDirectionalGlobalPhotons.Text = "Global Photons"
        '
        'KerkytheaDirectionalNegative
        '
        Me.KerkytheaDirectionalNegative.Location = New System.Drawing.Point(280, 88)
        Me.KerkytheaDirectionalNegative.Name = "KerkytheaDirectionalNegative"
        Me.KerkytheaDirectionalNegative.Size = New System.Drawing.Size(72, 24)
        Me.KerkytheaDirectionalNegative.TabIndex = 21
        Me.KerkytheaDirectionalNegative.Text = "Negative"
        '
        'KerkytheaDirectionalSoftShadow
        '
        Me.KerkytheaDirectionalSoftShadow.Location = New System.Drawing.Point(144, 144)
        Me.KerkytheaDirectionalSoftShadow.Name = "KerkytheaDirectionalSoftShadow"
        Me.KerkytheaDirectionalSoftShadow.Size = New System.Drawing.Size(88, 24)
        Me.KerkytheaDirectionalSoftShadow.TabIndex = 20
        Me.KerkytheaDirectionalSoftShadow.Text = "Soft Shadow"
        '
        'KerkytheaDirectionalShadow
        '
        Me.KerkytheaDirectionalShadow.Location = New System.Drawing.Point(144, 112)
        Me.KerkytheaDirectionalShadow.Name = "KerkytheaDirectionalShadow"
        Me.KerkytheaDirectionalShadow.Size = New System.Drawing.Size(64, 24)
        Me.KerkytheaDirectionalShadow.TabIndex = 19
        Me.KerkytheaDirectionalShadow.Text = "Shadow"
        '
        'KerkytheaDirectionalRadius
        '
        Me.KerkytheaDirectionalRadius.Location = New System.Drawing.Point(72, 144)
        Me.KerkytheaDirectionalRadius.Name = "KerkytheaDirectionalRadius"
        Me.KerkytheaDirectionalRadius.Size = New System.Drawing.Size(56, 20)
        Me.KerkytheaDirectionalRadius.TabIndex = 18
        Me.KerkytheaDirectionalRadius.Text = "TextBox3"
        '
        'Label106
        '
        Me.Label106.Location = New System.Drawing.Point(24, 144)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(40, 23)
        Me.Label106.TabIndex = 17
        Me.Label106.Text = "Radius"
        '
        'KerkytheaDirectionalMultiplier
        '
        Me.KerkytheaDirectionalMultiplier.Location = New System.Drawing.Point(72, 120)
        Me.KerkytheaDirectionalMultiplier.Name = "KerkytheaDirectionalMultiplier"
        Me.KerkytheaDirectionalMultiplier.Size = New System.Drawing.Size(56, 20)
        Me.KerkytheaDirectionalMultiplier.TabIndex = 4
        Me.KerkytheaDirectionalMultiplier.Text = "TextBox7"
        '
        'Label100
        '
        Me.Label100.Location = New System.Drawing.Point(16, 120)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(56, 23)
        Me.Label100.TabIndex = 3
        Me.Label100.Text = "Multiplier"
        '
        'GroupBox72
        '
        Me.GroupBox72.Controls.Add(Me.KerkytheaDirectionalHotSpot)
        Me.GroupBox72.Controls.Add(Me.KerkytheaDirectionalFallOff)
        Me.GroupBox72.Controls.Add(Me.Label95)
        Me.GroupBox72.Controls.Add(Me.Label94)
        Me.GroupBox72.Location = New System.Drawing.Point(240, 16)
        Me.GroupBox72.Name = "GroupBox72"
        Me.GroupBox72.Size = New System.Drawing.Size(136, 72)
        Me.GroupBox72.TabIndex = 2
        Me.GroupBox72.TabStop = False
        Me.GroupBox72.Text = "Spot Light"
        '
        'KerkytheaDirectionalHotSpot
        '
        Me.KerkytheaDirectionalHotSpot.Location = New System.Drawing.Point(64, 40)
        Me.KerkytheaDirectionalHotSpot.Name = "KerkytheaDirectionalHotSpot"
        Me.KerkytheaDirectionalHotSpot.Size = New System.Drawing.Size(56, 20)
        Me.KerkytheaDirectionalHotSpot.TabIndex = 3
        Me.KerkytheaDirectionalHotSpot.Text = "TextBox2"
        '
        'KerkytheaDirectionalFallOff
        '
        Me.KerkytheaDirectionalFallOff.Location = New System.Drawing.Point(64, 16)
        Me.KerkytheaDirectionalFallOff.Name = "KerkytheaDirectionalFallOff"
        Me.KerkytheaDirectionalFallOff.Size = New System.Drawing.Size(56, 20)
        Me.KerkytheaDirectionalFallOff.TabIndex = 2
        Me.KerkytheaDirectionalFallOff.Text = "TextBox1"
        '
        'Label95
        '
        Me.Label95.Location = New System.Drawing.Point(8, 40)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(56, 23)
        Me.Label95.TabIndex = 1
        Me.Label95.Text = "Hot Spot"
        '
        'Label94
        '
        Me.Label94.Location = New System.Drawing.Point(8, 16)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(48, 23)
        Me.Label94.TabIndex = 0
        Me.Label94.Text = "Fall Off"
        '
        'GroupBox69
        '
        Me.GroupBox69.Controls.Add(Me.KerkytheaDirectionalAttenuation3)
        Me.GroupBox69.Controls.Add(Me.KerkytheaDirectionalAttenuation2)
        Me.GroupBox69.Controls.Add(Me.KerkytheaDirectionalAttenuation1)
        Me.GroupBox69.Location = New System.Drawing.Point(112, 16)
        Me.GroupBox69.Name = "GroupBox69"
        Me.GroupBox69.Size = New System.Drawing.Size(120, 96)
        Me.GroupBox69.TabIndex = 1
        Me.GroupBox69.TabStop = False
        Me.GroupBox69.Text = "Attenuation"
        '
        'KerkytheaDirectionalAttenuation3
        '
        Me.KerkytheaDirectionalAttenuation3.Location = New System.Drawing.Point(8, 64)
        Me.KerkytheaDirectionalAttenuation3.Name = "KerkytheaDirectionalAttenuation3"
        Me.KerkytheaDirectionalAttenuation3.Size = New System.Drawing.Size(104, 24)
        Me.KerkytheaDirectionalAttenuation3.TabIndex = 2
        Me.KerkytheaDirectionalAttenuation3.Text = "Inverse Square"
        '
        'KerkytheaDirectionalAttenuation2
        '
        Me.KerkytheaDirectionalAttenuation2.Location = New System.Drawing.Point(8, 40)
        Me.KerkytheaDirectionalAttenuation2.Name = "KerkytheaDirectionalAttenuation2"
        Me.KerkytheaDirectionalAttenuation2.Size = New System.Drawing.Size(64, 24)
        Me.KerkytheaDirectionalAttenuation2.TabIndex = 1
        Me.KerkytheaDirectionalAttenuation2.Text = "Inverse"
        '
        'KerkytheaDirectionalAttenuation1
        '
        Me.KerkytheaDirectionalAttenuation1.Location = New System.Drawing.Point(8, 16)
        Me.KerkytheaDirectionalAttenuation1.Name = "KerkytheaDirectionalAttenuation1"
        Me.KerkytheaDirectionalAttenuation1.Size = New System.Drawing.Size(56, 24)
        Me.KerkytheaDirectionalAttenuation1.TabIndex = 0
        Me.KerkytheaDirectionalAttenuation1.Text = "None"
        '
        'GroupBox68
        '
        Me.GroupBox68.Controls.Add(Me.KerkytheaDirectionalAsSpot)
        Me.GroupBox68.Controls.Add(Me.KerkytheaDirectionalAsSun)
        Me.GroupBox68.Controls.Add(Me.KerkytheaDirectionalAsOmni)
        Me.GroupBox68.Location = New System.Drawing.Point(8, 16)
        Me.GroupBox68.Name = "GroupBox68"
        Me.GroupBox68.Size = New System.Drawing.Size(96, 96)
        Me.GroupBox68.TabIndex = 0
        Me.GroupBox68.TabStop = False
        Me.GroupBox68.Text = "Save As"
        '
        'KerkytheaDirectionalAsSpot
        '
        Me.KerkytheaDirectionalAsSpot.Location = New System.Drawing.Point(8, 64)
        Me.KerkytheaDirectionalAsSpot.Name = "KerkytheaDirectionalAsSpot"
        Me.KerkytheaDirectionalAsSpot.Size = New System.Drawing.Size(80, 24)
        Me.KerkytheaDirectionalAsSpot.TabIndex = 2
        Me.KerkytheaDirectionalAsSpot.Text = "Spot Light"
        '
        'KerkytheaDirectionalAsSun
        '
        Me.KerkytheaDirectionalAsSun.Location = New System.Drawing.Point(8, 40)
        Me.KerkytheaDirectionalAsSun.Name = "KerkytheaDirectionalAsSun"
        Me.KerkytheaDirectionalAsSun.Size = New System.Drawing.Size(56, 24)
        Me.KerkytheaDirectionalAsSun.TabIndex = 1
        Me.KerkytheaDirectionalAsSun.Text = "Sun"
        '
        'KerkytheaDirectionalAsOmni
        '
        Me.KerkytheaDirectionalAsOmni.Location = New System.Drawing.Point(8, 16)
        Me.KerkytheaDirectionalAsOmni.Name = "KerkytheaDirectionalAsOmni"
        Me.KerkytheaDirectionalAsOmni.Size = New System.Drawing.Size(56, 24)
        Me.KerkytheaDirectionalAsOmni.TabIndex = 0
        Me.KerkytheaDirectionalAsOmni.Text = "Omni"
        '
        'KerkytheaSetData
        '
        Me.KerkytheaSetData.Location = New System.Drawing.Point(288, 8)
        Me.KerkytheaSetData.Name = "KerkytheaSetData"
        Me.KerkytheaSetData.Size = New System.Drawing.Size(80, 23)
        Me.KerkytheaSetData.TabIndex = 3
        Me.KerkytheaSetData.Text = "Send To DLL"
        '
        'KerkytheaGetData
        '
        Me.KerkytheaGetData.Location = New System.Drawing.Point(168, 8)
        Me.KerkytheaGetData.Name = "KerkytheaGetData"
        Me.KerkytheaGetData.Size = New System.Drawing.Size(88, 23)
        Me.KerkytheaGetData.TabIndex = 2
        Me.KerkytheaGetData.Text = "Get From DLL"
        '
        'KerkytheaRadianceAsEmitter
        '
        Me.KerkytheaRadianceAsEmitter.Location = New System.Drawing.Point(8, 32)
        Me.KerkytheaRadianceAsEmitter.Name = "KerkytheaRadianceAsEmitter"
        Me.KerkytheaRadianceAsEmitter.Size = New System.Drawing.Size(128, 24)
        Me.KerkytheaRadianceAsEmitter.TabIndex = 1
        Me.KerkytheaRadianceAsEmitter.Text = "Radiance As Emitter"
        '
        'KerkytheaUseRadiance
        '
        Me.KerkytheaUseRadiance.Location = New System.Drawing.Point(8, 8)
        Me.KerkytheaUseRadiance.Name = "KerkytheaUseRadiance"
        Me.KerkytheaUseRadiance.Size = New System.Drawing.Size(136, 24)
        Me.KerkytheaUseRadiance.TabIndex = 0
        Me.KerkytheaUseRadiance.Text = "Emissive As Radiance"
        '
        'TabPageConvert1
        '
        Me.TabPageConvert1.Controls.Add(Me.GroupBox41)
        Me.TabPageConvert1.Controls.Add(Me.GroupBox42)
        Me.TabPageConvert1.Controls.Add(Me.GroupBox40)
        Me.TabPageConvert1.Controls.Add(Me.Convert1_WriteXYZ)
        Me.TabPageConvert1.Controls.Add(Me.GroupBox39)
        Me.TabPageConvert1.Controls.Add(Me.GroupBox38)
        Me.TabPageConvert1.Controls.Add(Me.GroupBox37)
        Me.TabPageConvert1.Controls.Add(Me.GroupBox36)
        Me.TabPageConvert1.Controls.Add(Me.Convert1_MeshToLandscape)
        Me.TabPageConvert1.Location = New System.Drawing.Point(4, 40)
        Me.TabPageConvert1.Name = "TabPageConvert1"
        Me.TabPageConvert1.Size = New System.Drawing.Size(408, 824)
        Me.TabPageConvert1.TabIndex = 10
        Me.TabPageConvert1.Text = "Convert"
        '
        'GroupBox41
        '
        Me.GroupBox41.Controls.Add(Me.Convert1_AddUV)
        Me.GroupBox41.Controls.Add(Me.Convert1_BaseThickness)
        Me.GroupBox41.Controls.Add(Me.Convert1_AddBase)
        Me.GroupBox41.Controls.Add(Me.Convert1_DropElevation)
        Me.GroupBox41.Controls.Add(Me.Convert1_DropFaces)
        Me.GroupBox41.Controls.Add(Me.Label71)
        Me.GroupBox41.Controls.Add(Me.Label70)
        Me.GroupBox41.Controls.Add(Me.Label69)
        Me.GroupBox41.Controls.Add(Me.Convert1_MeshTriangles)
        Me.GroupBox41.Controls.Add(Me.Convert1_MeshEdges)
        Me.GroupBox41.Controls.Add(Me.Convert1_MeshVertices)
        Me.GroupBox41.Controls.Add(Me.Convert1_Mesh)
        Me.GroupBox41.Controls.Add(Me.Convert1_Landscape)
        Me.GroupBox41.Controls.Add(Me.Convert1_AddPointCloud)
        Me.GroupBox41.Controls.Add(Me.Convert1_KeepOriginal)
        Me.GroupBox41.Location = New System.Drawing.Point(176, 192)
        Me.GroupBox41.Name = "GroupBox41"
        Me.GroupBox41.Size = New System.Drawing.Size(208, 312)
        Me.GroupBox41.TabIndex = 18
        Me.GroupBox41.TabStop = False
        Me.GroupBox41.Text = "Convert"
        '
        'Convert1_AddUV
        '
        Me.Convert1_AddUV.Location = New System.Drawing.Point(32, 280)
        Me.Convert1_AddUV.Name = "Convert1_AddUV"
        Me.Convert1_AddUV.Size = New System.Drawing.Size(64, 24)
        Me.Convert1_AddUV.TabIndex = 25
        Me.Convert1_AddUV.Text = "Add UV"
        '
        'Convert1_BaseThickness
        '
        Me.Convert1_BaseThickness.Location = New System.Drawing.Point(48, 256)
        Me.Convert1_BaseThickness.Name = "Convert1_BaseThickness"
        Me.Convert1_BaseThickness.Size = New System.Drawing.Size(88, 20)
        Me.Convert1_BaseThickness.TabIndex = 24
        '
        'Convert1_AddBase
        '
        Me.Convert1_AddBase.Location = New System.Drawing.Point(32, 232)
        Me.Convert1_AddBase.Name = "Convert1_AddBase"
        Me.Convert1_AddBase.Size = New System.Drawing.Size(80, 24)
        Me.Convert1_AddBase.TabIndex = 23
        Me.Convert1_AddBase.Text = "Add a base"
        '
        'Convert1_DropElevation
        '
        Me.Convert1_DropElevation.Location = New System.Drawing.Point(48, 208)
        Me.Convert1_DropElevation.Name = "Convert1_DropElevation"
        Me.Convert1_DropElevation.Size = New System.Drawing.Size(88, 20)
        Me.Convert1_DropElevation.TabIndex = 22
        '
        'Convert1_DropFaces
        '
        Me.Convert1_DropFaces.Location = New System.Drawing.Point(32, 184)
        Me.Convert1_DropFaces.Name = "Convert1_DropFaces"
        Me.Convert1_DropFaces.Size = New System.Drawing.Size(120, 24)
        Me.Convert1_DropFaces.TabIndex = 21
        Me.Convert1_DropFaces.Text = "Drop lowest faces"
        '
        'Label71
        '
        Me.Label71.Location = New System.Drawing.Point(32, 160)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(16, 23)
        Me.Label71.TabIndex = 20
        Me.Label71.Text = "T"
        '
        'Label70
        '
        Me.Label70.Location = New System.Drawing.Point(32, 136)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(16, 23)
        Me.Label70.TabIndex = 19
        Me.Label70.Text = "E"
        '
        'Label69
        '
        Me.Label69.Location = New System.Drawing.Point(32, 112)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(16, 23)
        Me.Label69.TabIndex = 18
        Me.Label69.Text = "V"
        '
        'Convert1_MeshTriangles
        '
        Me.Convert1_MeshTriangles.Location = New System.Drawing.Point(56, 160)
        Me.Convert1_MeshTriangles.Name = "Convert1_MeshTriangles"
        Me.Convert1_MeshTriangles.ReadOnly = True
        Me.Convert1_MeshTriangles.Size = New System.Drawing.Size(88, 20)
        Me.Convert1_MeshTriangles.TabIndex = 17
        '
        'Convert1_MeshEdges
        '
        Me.Convert1_MeshEdges.Location = New System.Drawing.Point(56, 136)
        Me.Convert1_MeshEdges.Name = "Convert1_MeshEdges"
        Me.Convert1_MeshEdges.ReadOnly = True
        Me.Convert1_MeshEdges.Size = New System.Drawing.Size(88, 20)
        Me.Convert1_MeshEdges.TabIndex = 16
        '
        'Convert1_MeshVertices
        '
        Me.Convert1_MeshVertices.Location = New System.Drawing.Point(56, 112)
        Me.Convert1_MeshVertices.Name = "Convert1_MeshVertices"
        Me.Convert1_MeshVertices.ReadOnly = True
        Me.Convert1_MeshVertices.Size = New System.Drawing.Size(88, 20)
        Me.Convert1_MeshVertices.TabIndex = 15
        '
        'Convert1_Mesh
        '
        Me.Convert1_Mesh.Location = New System.Drawing.Point(8, 88)
        Me.Convert1_Mesh.Name = "Convert1_Mesh"
        Me.Convert1_Mesh.Size = New System.Drawing.Size(112, 24)
        Me.Convert1_Mesh.TabIndex = 3
        Me.Convert1_Mesh.Text = "Convert to mesh"
        '
        'Convert1_Landscape
        '
        Me.Convert1_Landscape.Location = New System.Drawing.Point(8, 64)
        Me.Convert1_Landscape.Name = "Convert1_Landscape"
        Me.Convert1_Landscape.Size = New System.Drawing.Size(136, 24)
        Me.Convert1_Landscape.TabIndex = 2
        Me.Convert1_Landscape.Text = "Convert to landscape"
        '
        'Convert1_AddPointCloud
        '
        Me.Convert1_AddPointCloud.Location = New System.Drawing.Point(24, 40)
        Me.Convert1_AddPointCloud.Name = "Convert1_AddPointCloud"
        Me.Convert1_AddPointCloud.Size = New System.Drawing.Size(104, 24)
        Me.Convert1_AddPointCloud.TabIndex = 1
        Me.Convert1_AddPointCloud.Text = "Add point cloud"
        '
        'Convert1_KeepOriginal
        '
        Me.Convert1_KeepOriginal.Location = New System.Drawing.Point(8, 16)
        Me.Convert1_KeepOriginal.Name = "Convert1_KeepOriginal"
        Me.Convert1_KeepOriginal.Size = New System.Drawing.Size(136, 24)
        Me.Convert1_KeepOriginal.TabIndex = 0
        Me.Convert1_KeepOriginal.Text = "Keep Original Meshes"
        '
        'GroupBox42
        '
        Me.GroupBox42.Controls.Add(Me.Convert1_NewSizeY)
        Me.GroupBox42.Controls.Add(Me.Convert1_NewSizeX)
        Me.GroupBox42.Controls.Add(Me.Label72)
        Me.GroupBox42.Controls.Add(Me.Label73)
        Me.GroupBox42.Location = New System.Drawing.Point(232, 112)
        Me.GroupBox42.Name = "GroupBox42"
        Me.GroupBox42.Size = New System.Drawing.Size(160, 72)
        Me.GroupBox42.TabIndex = 17
        Me.GroupBox42.TabStop = False
        Me.GroupBox42.Text = "New Size"
        '
        'Convert1_NewSizeY
        '
        Me.Convert1_NewSizeY.Location = New System.Drawing.Point(64, 40)
        Me.Convert1_NewSizeY.Name = "Convert1_NewSizeY"
        Me.Convert1_NewSizeY.ReadOnly = True
        Me.Convert1_NewSizeY.Size = New System.Drawing.Size(88, 20)
        Me.Convert1_NewSizeY.TabIndex = 13
        '
        'Convert1_NewSizeX
        '
        Me.Convert1_NewSizeX.Location = New System.Drawing.Point(64, 16)
        Me.Convert1_NewSizeX.Name = "Convert1_NewSizeX"
        Me.Convert1_NewSizeX.ReadOnly = True
        Me.Convert1_NewSizeX.Size = New System.Drawing.Size(88, 20)
        Me.Convert1_NewSizeX.TabIndex = 12
        '
        'Label72
        '
        Me.Label72.Location = New System.Drawing.Point(8, 40)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(56, 16)
        Me.Label72.TabIndex = 10
        Me.Label72.Text = "Depth (Y)"
        '
        'Label73
        '
        Me.Label73.Location = New System.Drawing.Point(8, 16)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(56, 16)
        Me.Label73.TabIndex = 9
        Me.Label73.Text = "Width (X)"
        '
        'GroupBox40
        '
        Me.GroupBox40.Controls.Add(Me.Convert1_SizeZ)
        Me.GroupBox40.Controls.Add(Me.Convert1_SizeY)
        Me.GroupBox40.Controls.Add(Me.Convert1_SizeX)
        Me.GroupBox40.Controls.Add(Me.Label66)
        Me.GroupBox40.Controls.Add(Me.Label67)
        Me.GroupBox40.Controls.Add(Me.Label68)
        Me.GroupBox40.Location = New System.Drawing.Point(232, 8)
        Me.GroupBox40.Name = "GroupBox40"
        Me.GroupBox40.Size = New System.Drawing.Size(160, 96)
        Me.GroupBox40.TabIndex = 15
        Me.GroupBox40.TabStop = False
        Me.GroupBox40.Text = "Size"
        '
        'Convert1_SizeZ
        '
        Me.Convert1_SizeZ.Location = New System.Drawing.Point(64, 64)
        Me.Convert1_SizeZ.Name = "Convert1_SizeZ"
        Me.Convert1_SizeZ.ReadOnly = True
        Me.Convert1_SizeZ.Size = New System.Drawing.Size(88, 20)
        Me.Convert1_SizeZ.TabIndex = 14
        '
        'Convert1_SizeY
        '
        Me.Convert1_SizeY.Location = New System.Drawing.Point(64, 40)
        Me.Convert1_SizeY.Name = "Convert1_SizeY"
        Me.Convert1_SizeY.ReadOnly = True
        Me.Convert1_SizeY.Size = New System.Drawing.Size(88, 20)
        Me.Convert1_SizeY.TabIndex = 13
        '
        'Convert1_SizeX
        '
        Me.Convert1_SizeX.Location = New System.Drawing.Point(64, 16)
        Me.Convert1_SizeX.Name = "Convert1_SizeX"
        Me.Convert1_SizeX.ReadOnly = True
        Me.Convert1_SizeX.Size = New System.Drawing.Size(88, 20)
        Me.Convert1_SizeX.TabIndex = 12
        '
        'Label66
        '
        Me.Label66.Location = New System.Drawing.Point(8, 64)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(56, 16)
        Me.Label66.TabIndex = 11
        Me.Label66.Text = "Height (Z)"
        '
        'Label67
        '
        Me.Label67.Location = New System.Drawing.Point(8, 40)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(56, 16)
        Me.Label67.TabIndex = 10
        Me.Label67.Text = "Depth (Y)"
        '
        'Label68
        '
        Me.Label68.Location = New System.Drawing.Point(8, 16)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(56, 16)
        Me.Label68.TabIndex = 9
        Me.Label68.Text = "Width (X)"
        '
        'Convert1_WriteXYZ
        '
        Me.Convert1_WriteXYZ.Location = New System.Drawing.Point(8, 448)
        Me.Convert1_WriteXYZ.Name = "Convert1_WriteXYZ"
        Me.Convert1_WriteXYZ.Size = New System.Drawing.Size(80, 24)
        Me.Convert1_WriteXYZ.TabIndex = 14
        Me.Convert1_WriteXYZ.Text = "Write XYZ"
        '
        'GroupBox39
        '
        Me.GroupBox39.Controls.Add(Me.Convert1_EditStretchY)
        Me.GroupBox39.Controls.Add(Me.Convert1_EditStretchX)
        Me.GroupBox39.Controls.Add(Me.Convert1_FlagStretchY)
        Me.GroupBox39.Controls.Add(Me.Convert1_FlagStretchX)
        Me.GroupBox39.Location = New System.Drawing.Point(8, 368)
        Me.GroupBox39.Name = "GroupBox39"
        Me.GroupBox39.Size = New System.Drawing.Size(144, 72)
        Me.GroupBox39.TabIndex = 13
        Me.GroupBox39.TabStop = False
        Me.GroupBox39.Text = "Stretch"
        '
        'Convert1_EditStretchY
        '
        Me.Convert1_EditStretchY.Location = New System.Drawing.Point(40, 40)
        Me.Convert1_EditStretchY.Name = "Convert1_EditStretchY"
        Me.Convert1_EditStretchY.ReadOnly = True
        Me.Convert1_EditStretchY.Size = New System.Drawing.Size(88, 20)
        Me.Convert1_EditStretchY.TabIndex = 15
        '
        'Convert1_EditStretchX
        '
        Me.Convert1_EditStretchX.Location = New System.Drawing.Point(40, 16)
        Me.Convert1_EditStretchX.Name = "Convert1_EditStretchX"
        Me.Convert1_EditStretchX.ReadOnly = True
        Me.Convert1_EditStretchX.Size = New System.Drawing.Size(88, 20)
        Me.Convert1_EditStretchX.TabIndex = 14
        '
        'Convert1_FlagStretchY
        '
        Me.Convert1_FlagStretchY.Location = New System.Drawing.Point(8, 40)
        Me.Convert1_FlagStretchY.Name = "Convert1_FlagStretchY"
        Me.Convert1_FlagStretchY.Size = New System.Drawing.Size(32, 24)
        Me.Convert1_FlagStretchY.TabIndex = 1
        Me.Convert1_FlagStretchY.Text = "Y"
        '
        'Convert1_FlagStretchX
        '
        Me.Convert1_FlagStretchX.Location = New System.Drawing.Point(8, 16)
        Me.Convert1_FlagStretchX.Name = "Convert1_FlagStretchX"
        Me.Convert1_FlagStretchX.Size = New System.Drawing.Size(32, 24)
        Me.Convert1_FlagStretchX.TabIndex = 0
        Me.Convert1_FlagStretchX.Text = "X"
        '
        'GroupBox38
        '
        Me.GroupBox38.Controls.Add(Me.Convert1_VertCount)
        Me.GroupBox38.Controls.Add(Me.Convert1_YCount)
        Me.GroupBox38.Controls.Add(Me.Convert1_XCount)
        Me.GroupBox38.Controls.Add(Me.Label63)
        Me.GroupBox38.Controls.Add(Me.Label64)
        Me.GroupBox38.Controls.Add(Me.Label65)
        Me.GroupBox38.Location = New System.Drawing.Point(8, 256)
        Me.GroupBox38.Name = "GroupBox38"
        Me.GroupBox38.Size = New System.Drawing.Size(136, 96)
        Me.GroupBox38.TabIndex = 12
        Me.GroupBox38.TabStop = False
        Me.GroupBox38.Text = "Vertex Count"
        '
        'Convert1_VertCount
        '
        Me.Convert1_VertCount.Location = New System.Drawing.Point(40, 64)
        Me.Convert1_VertCount.Name = "Convert1_VertCount"
        Me.Convert1_VertCount.ReadOnly = True
        Me.Convert1_VertCount.Size = New System.Drawing.Size(88, 20)
        Me.Convert1_VertCount.TabIndex = 14
        '
        'Convert1_YCount
        '
        Me.Convert1_YCount.Location = New System.Drawing.Point(40, 40)
        Me.Convert1_YCount.Name = "Convert1_YCount"
        Me.Convert1_YCount.ReadOnly = True
        Me.Convert1_YCount.Size = New System.Drawing.Size(88, 20)
        Me.Convert1_YCount.TabIndex = 13
        '
        'Convert1_XCount
        '
        Me.Convert1_XCount.Location = New System.Drawing.Point(40, 16)
        Me.Convert1_XCount.Name = "Convert1_XCount"
        Me.Convert1_XCount.ReadOnly = True
        Me.Convert1_XCount.Size = New System.Drawing.Size(88, 20)
        Me.Convert1_XCount.TabIndex = 12
        '
        'Label63
        '
        Me.Label63.Location = New System.Drawing.Point(8, 64)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(32, 16)
        Me.Label63.TabIndex = 11
        Me.Label63.Text = "Total"
        '
        'Label64
        '
        Me.Label64.Location = New System.Drawing.Point(8, 40)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(16, 16)
        Me.Label64.TabIndex = 10
        Me.Label64.Text = "Y"
        '
        'Label65
        '
        Me.Label65.Location = New System.Drawing.Point(8, 16)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(16, 16)
        Me.Label65.TabIndex = 9
        Me.Label65.Text = "X"
        '
        'GroupBox37
        '
        Me.GroupBox37.Controls.Add(Me.Convert1_Calculate)
        Me.GroupBox37.Controls.Add(Me.Label62)
        Me.GroupBox37.Controls.Add(Me.Label61)
        Me.GroupBox37.Controls.Add(Me.Convert1_YSpacing)
        Me.GroupBox37.Controls.Add(Me.Convert1_XSpacing)
        Me.GroupBox37.Location = New System.Drawing.Point(8, 136)
        Me.GroupBox37.Name = "GroupBox37"
        Me.GroupBox37.Size = New System.Drawing.Size(120, 112)
        Me.GroupBox37.TabIndex = 11
        Me.GroupBox37.TabStop = False
        Me.GroupBox37.Text = "GridSpacing"
        '
        'Convert1_Calculate
        '
        Me.Convert1_Calculate.Location = New System.Drawing.Point(24, 80)
        Me.Convert1_Calculate.Name = "Convert1_Calculate"
        Me.Convert1_Calculate.Size = New System.Drawing.Size(88, 23)
        Me.Convert1_Calculate.TabIndex = 13
        Me.Convert1_Calculate.Text = "Calculate"
        '
        'Label62
        '
        Me.Label62.Location = New System.Drawing.Point(8, 56)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(16, 23)
        Me.Label62.TabIndex = 12
        Me.Label62.Text = "Y"
        '
        'Label61
        '
        Me.Label61.Location = New System.Drawing.Point(8, 24)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(16, 23)
        Me.Label61.TabIndex = 11
        Me.Label61.Text = "X"
        '
        'Convert1_YSpacing
        '
        Me.Convert1_YSpacing.Location = New System.Drawing.Point(24, 56)
        Me.Convert1_YSpacing.Name = "Convert1_YSpacing"
        Me.Convert1_YSpacing.Size = New System.Drawing.Size(88, 20)
        Me.Convert1_YSpacing.TabIndex = 10
        '
        'Convert1_XSpacing
        '
        Me.Convert1_XSpacing.Location = New System.Drawing.Point(24, 24)
        Me.Convert1_XSpacing.Name = "Convert1_XSpacing"
        Me.Convert1_XSpacing.Size = New System.Drawing.Size(88, 20)
        Me.Convert1_XSpacing.TabIndex = 9
        '
        'GroupBox36
        '
        Me.GroupBox36.Controls.Add(Me.Convert1_GetSize)
        Me.GroupBox36.Controls.Add(Me.Convert1_MaxZ)
        Me.GroupBox36.Controls.Add(Me.Convert1_MaxY)
        Me.GroupBox36.Controls.Add(Me.Convert1_MaxX)
        Me.GroupBox36.Controls.Add(Me.Convert1_MinZ)
        Me.GroupBox36.Controls.Add(Me.Convert1_MinY)
        Me.GroupBox36.Controls.Add(Me.Convert1_MinX)
        Me.GroupBox36.Controls.Add(Me.Label58)
        Me.GroupBox36.Controls.Add(Me.Label59)
        Me.GroupBox36.Controls.Add(Me.Label60)
        Me.GroupBox36.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox36.Name = "GroupBox36"
        Me.GroupBox36.Size = New System.Drawing.Size(216, 120)
        Me.GroupBox36.TabIndex = 10
        Me.GroupBox36.TabStop = False
        Me.GroupBox36.Text = "Min - Max"
        '
        'Convert1_GetSize
        '
        Me.Convert1_GetSize.Location = New System.Drawing.Point(24, 88)
        Me.Convert1_GetSize.Name = "Convert1_GetSize"
        Me.Convert1_GetSize.Size = New System.Drawing.Size(80, 23)
        Me.Convert1_GetSize.TabIndex = 10
        Me.Convert1_GetSize.Text = "Get Size"
        '
        'Convert1_MaxZ
        '
        Me.Convert1_MaxZ.Location = New System.Drawing.Point(120, 64)
        Me.Convert1_MaxZ.Name = "Convert1_MaxZ"
        Me.Convert1_MaxZ.ReadOnly = True
        Me.Convert1_MaxZ.Size = New System.Drawing.Size(88, 20)
        Me.Convert1_MaxZ.TabIndex = 8
        '
        'Convert1_MaxY
        '
        Me.Convert1_MaxY.Location = New System.Drawing.Point(120, 40)
        Me.Convert1_MaxY.Name = "Convert1_MaxY"
        Me.Convert1_MaxY.ReadOnly = True
        Me.Convert1_MaxY.Size = New System.Drawing.Size(88, 20)
        Me.Convert1_MaxY.TabIndex = 7
        '
        'Convert1_MaxX
        '
        Me.Convert1_MaxX.Location = New System.Drawing.Point(120, 16)
        Me.Convert1_MaxX.Name = "Convert1_MaxX"
        Me.Convert1_MaxX.ReadOnly = True
        Me.Convert1_MaxX.Size = New System.Drawing.Size(88, 20)
        Me.Convert1_MaxX.TabIndex = 6
        '
        'Convert1_MinZ
        '
        Me.Convert1_MinZ.Location = New System.Drawing.Point(24, 64)
        Me.Convert1_MinZ.Name = "Convert1_MinZ"
        Me.Convert1_MinZ.ReadOnly = True
        Me.Convert1_MinZ.Size = New System.Drawing.Size(88, 20)
        Me.Convert1_MinZ.TabIndex = 5
        '
        'Convert1_MinY
        '
        Me.Convert1_MinY.Location = New System.Drawing.Point(24, 40)
        Me.Convert1_MinY.Name = "Convert1_MinY"
        Me.Convert1_MinY.ReadOnly = True
        Me.Convert1_MinY.Size = New System.Drawing.Size(88, 20)
        Me.Convert1_MinY.TabIndex = 4
        '
        'Convert1_MinX
        '
        Me.Convert1_MinX.Location = New System.Drawing.Point(24, 16)
        Me.Convert1_MinX.Name = "Convert1_MinX"
        Me.Convert1_MinX.ReadOnly = True
        Me.Convert1_MinX.Size = New System.Drawing.Size(88, 20)
        Me.Convert1_MinX.TabIndex = 3
        '
        'Label58
        '
        Me.Label58.Location = New System.Drawing.Point(8, 64)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(16, 16)
        Me.Label58.TabIndex = 2
        Me.Label58.Text = "Z"
        '
        'Label59
        '
        Me.Label59.Location = New System.Drawing.Point(8, 40)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(16, 16)
        Me.Label59.TabIndex = 1
        Me.Label59.Text = "Y"
        '
        'Label60
        '
        Me.Label60.Location = New System.Drawing.Point(8, 16)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(16, 16)
        Me.Label60.TabIndex = 0
        Me.Label60.Text = "X"
        '
        'Convert1_MeshToLandscape
        '
        Me.Convert1_MeshToLandscape.Location = New System.Drawing.Point(8, 480)
        Me.Convert1_MeshToLandscape.Name = "Convert1_MeshToLandscape"
        Me.Convert1_MeshToLandscape.Size = New System.Drawing.Size(160, 23)
        Me.Convert1_MeshToLandscape.TabIndex = 9
        Me.Convert1_MeshToLandscape.Text = "Convert Mesh To Landscape"
        '
        'TabPageObject
        '
        Me.TabPageObject.Controls.Add(Me.GroupBox77)
        Me.TabPageObject.Controls.Add(Me.GroupBox27)
        Me.TabPageObject.Controls.Add(Me.GroupBox26)
        Me.TabPageObject.Controls.Add(Me.GroupBox20)
        Me.TabPageObject.Controls.Add(Me.GroupBox10)
        Me.TabPageObject.Controls.Add(Me.GroupBox9)
        Me.TabPageObject.Controls.Add(Me.GroupBox8)
        Me.TabPageObject.Controls.Add(Me.GroupBox7)
        Me.TabPageObject.Controls.Add(Me.GroupBox6)
        Me.TabPageObject.Location = New System.Drawing.Point(4, 40)
        Me.TabPageObject.Name = "TabPageObject"
        Me.TabPageObject.Size = New System.Drawing.Size(408, 824)
        Me.TabPageObject.TabIndex = 2
        Me.TabPageObject.Text = "Object"
        '
        'GroupBox77
        '
        Me.GroupBox77.Controls.Add(Me.ReducePolygonsStep)
        Me.GroupBox77.Controls.Add(Me.ReducePolygonsTriangle1)
        Me.GroupBox77.Controls.Add(Me.ReducePolygonsVertex1)
        Me.GroupBox77.Controls.Add(Me.ReducePolygonsTriangle0)
        Me.GroupBox77.Controls.Add(Me.ReducePolygonsVertex0)
        Me.GroupBox77.Controls.Add(Me.Label113)
        Me.GroupBox77.Controls.Add(Me.Label112)
        Me.GroupBox77.Controls.Add(Me.ReducePolygonsName)
        Me.GroupBox77.Controls.Add(Me.ReducePolygonsSelectLayer)
        Me.GroupBox77.Controls.Add(Me.ReducePolygonsIncrease)
        Me.GroupBox77.Controls.Add(Me.ReducePolygonsDecrease)
        Me.GroupBox77.Controls.Add(Me.ReducePolygonsSet)
        Me.GroupBox77.Controls.Add(Me.ReducePolygonsCancel)
        Me.GroupBox77.Controls.Add(Me.ReducePolygonsOkay)
        Me.GroupBox77.Controls.Add(Me.ReducePolygonsStart)
        Me.GroupBox77.Location = New System.Drawing.Point(8, 616)
        Me.GroupBox77.Name = "GroupBox77"
        Me.GroupBox77.Size = New System.Drawing.Size(328, 144)
        Me.GroupBox77.TabIndex = 8
        Me.GroupBox77.TabStop = False
        Me.GroupBox77.Text = "Reduce Polygons"
        '
        'ReducePolygonsStep
        '
        Me.ReducePolygonsStep.Location = New System.Drawing.Point(240, 112)
        Me.ReducePolygonsStep.Name = "ReducePolygonsStep"
        Me.ReducePolygonsStep.Size = New System.Drawing.Size(40, 20)
        Me.ReducePolygonsStep.TabIndex = 14
        '
        'ReducePolygonsTriangle1
        '
        Me.ReducePolygonsTriangle1.Location = New System.Drawing.Point(120, 112)
        Me.ReducePolygonsTriangle1.Name = "ReducePolygonsTriangle1"
        Me.ReducePolygonsTriangle1.ReadOnly = True
        Me.ReducePolygonsTriangle1.Size = New System.Drawing.Size(72, 20)
        Me.ReducePolygonsTriangle1.TabIndex = 13
        '
        'ReducePolygonsVertex1
        '
        Me.ReducePolygonsVertex1.Location = New System.Drawing.Point(120, 80)
        Me.ReducePolygonsVertex1.Name = "ReducePolygonsVertex1"
        Me.ReducePolygonsVertex1.Size = New System.Drawing.Size(72, 20)
        Me.ReducePolygonsVertex1.TabIndex = 12
        '
        'ReducePolygonsTriangle0
        '
        Me.ReducePolygonsTriangle0.Location = New System.Drawing.Point(32, 112)
        Me.ReducePolygonsTriangle0.Name = "ReducePolygonsTriangle0"
        Me.ReducePolygonsTriangle0.ReadOnly = True
        Me.ReducePolygonsTriangle0.Size = New System.Drawing.Size(72, 20)
        Me.ReducePolygonsTriangle0.TabIndex = 11
        '
        'ReducePolygonsVertex0
        '
        Me.ReducePolygonsVertex0.Location = New System.Drawing.Point(32, 80)
        Me.ReducePolygonsVertex0.Name = "ReducePolygonsVertex0"
        Me.ReducePolygonsVertex0.ReadOnly = True
        Me.ReducePolygonsVertex0.Size = New System.Drawing.Size(72, 20)
        Me.ReducePolygonsVertex0.TabIndex = 10
        '
        'Label113
        '
        Me.Label113.Location = New System.Drawing.Point(16, 104)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(16, 16)
        Me.Label113.TabIndex = 9
        Me.Label113.Text = "T"
        '
        'Label112
        '
        Me.Label112.Location = New System.Drawing.Point(16, 80)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(16, 16)
        Me.Label112.TabIndex = 8
        Me.Label112.Text = "V"
        '
        'ReducePolygonsName
        '
        Me.ReducePolygonsName.Location = New System.Drawing.Point(104, 48)
        Me.ReducePolygonsName.Name = "ReducePolygonsName"
        Me.ReducePolygonsName.ReadOnly = True
        Me.ReducePolygonsName.Size = New System.Drawing.Size(192, 20)
        Me.ReducePolygonsName.TabIndex = 7
        '
        'ReducePolygonsSelectLayer
        '
        Me.ReducePolygonsSelectLayer.Location = New System.Drawing.Point(16, 48)
        Me.ReducePolygonsSelectLayer.Name = "ReducePolygonsSelectLayer"
        Me.ReducePolygonsSelectLayer.Size = New System.Drawing.Size(75, 23)
        Me.ReducePolygonsSelectLayer.TabIndex = 6
        Me.ReducePolygonsSelectLayer.Text = "Select Layer"
        '
        'ReducePolygonsIncrease
        '
        Me.ReducePolygonsIncrease.Location = New System.Drawing.Point(288, 112)
        Me.ReducePolygonsIncrease.Name = "ReducePolygonsIncrease"
        Me.ReducePolygonsIncrease.Size = New System.Drawing.Size(24, 23)
        Me.ReducePolygonsIncrease.TabIndex = 5
        Me.ReducePolygonsIncrease.Text = ">"
        '
        'ReducePolygonsDecrease
        '
        Me.ReducePolygonsDecrease.Location = New System.Drawing.Point(208, 112)
        Me.ReducePolygonsDecrease.Name = "ReducePolygonsDecrease"
        Me.ReducePolygonsDecrease.Size = New System.Drawing.Size(24, 23)
        Me.ReducePolygonsDecrease.TabIndex = 4
        Me.ReducePolygonsDecrease.Text = "<"
        '
        'ReducePolygonsSet
        '
        Me.ReducePolygonsSet.Location = New System.Drawing.Point(208, 80)
        Me.ReducePolygonsSet.Name = "ReducePolygonsSet"
        Me.ReducePolygonsSet.Size = New System.Drawing.Size(40, 23)
        Me.ReducePolygonsSet.TabIndex = 3
        Me.ReducePolygonsSet.Text = "Set"
        '
        'ReducePolygonsCancel
        '
        Me.ReducePolygonsCancel.Location = New System.Drawing.Point(224, 16)
        Me.ReducePolygonsCancel.Name = "ReducePolygonsCancel"
        Me.ReducePolygonsCancel.Size = New System.Drawing.Size(75, 23)
        Me.ReducePolygonsCancel.TabIndex = 2
        Me.ReducePolygonsCancel.Text = "Cancel"
        '
        'ReducePolygonsOkay
        '
        Me.ReducePolygonsOkay.Location = New System.Drawing.Point(120, 16)
        Me.ReducePolygonsOkay.Name = "ReducePolygonsOkay"
        Me.ReducePolygonsOkay.Size = New System.Drawing.Size(75, 23)
        Me.ReducePolygonsOkay.TabIndex = 1
        Me.ReducePolygonsOkay.Text = "Okay"
        '
        'ReducePolygonsStart
        '
        Me.ReducePolygonsStart.Location = New System.Drawing.Point(16, 16)
        Me.ReducePolygonsStart.Name = "ReducePolygonsStart"
        Me.ReducePolygonsStart.Size = New System.Drawing.Size(75, 23)
        Me.ReducePolygonsStart.TabIndex = 0
        Me.ReducePolygonsStart.Text = "Start"
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.WaterTightCheck)
        Me.GroupBox27.Location = New System.Drawing.Point(232, 432)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(128, 50)
        Me.GroupBox27.TabIndex = 7
        Me.GroupBox27.TabStop = False
        '
        'WaterTightCheck
        '
        Me.WaterTightCheck.Location = New System.Drawing.Point(8, 16)
        Me.WaterTightCheck.Name = "WaterTightCheck"
        Me.WaterTightCheck.Size = New System.Drawing.Size(104, 23)
        Me.WaterTightCheck.TabIndex = 0
        Me.WaterTightCheck.Text = "Watertight Check"
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.EraseClouds2)
        Me.GroupBox26.Controls.Add(Me.EraseClouds1)
        Me.GroupBox26.Controls.Add(Me.EraseLines2)
        Me.GroupBox26.Controls.Add(Me.EraseLines1)
        Me.GroupBox26.Location = New System.Drawing.Point(8, 528)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(216, 80)
        Me.GroupBox26.TabIndex = 6
        Me.GroupBox26.TabStop = False
        '
        'EraseClouds2
        '
        Me.EraseClouds2.Location = New System.Drawing.Point(104, 48)
        Me.EraseClouds2.Name = "EraseClouds2"
        Me.EraseClouds2.Size = New System.Drawing.Size(104, 23)
        Me.EraseClouds2.TabIndex = 3
        Me.EraseClouds2.Text = "2. Erase Clouds"
        '
        'EraseClouds1
        '
        Me.EraseClouds1.Location = New System.Drawing.Point(104, 16)
        Me.EraseClouds1.Name = "EraseClouds1"
        Me.EraseClouds1.Size = New System.Drawing.Size(104, 23)
        Me.EraseClouds1.TabIndex = 2
        Me.EraseClouds1.Text = "1. Erase Clouds"
        '
        'EraseLines2
        '
        Me.EraseLines2.Location = New System.Drawing.Point(8, 48)
        Me.EraseLines2.Name = "EraseLines2"
        Me.EraseLines2.Size = New System.Drawing.Size(88, 23)
        Me.EraseLines2.TabIndex = 1
        Me.EraseLines2.Text = "2. Erase Lines"
        '
        'EraseLines1
        '
        Me.EraseLines1.Location = New System.Drawing.Point(8, 16)
        Me.EraseLines1.Name = "EraseLines1"
        Me.EraseLines1.Size = New System.Drawing.Size(88, 23)
        Me.EraseLines1.TabIndex = 0
        Me.EraseLines1.Text = "1. Erase Lines"
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.UVDialog)
        Me.GroupBox20.Controls.Add(Me.RemoveUV)
        Me.GroupBox20.Controls.Add(Me.CreateUV)
        Me.GroupBox20.Controls.Add(Me.TextureTypeCombo)
        Me.GroupBox20.Controls.Add(Me.TextureTranslation1)
        Me.GroupBox20.Controls.Add(Me.TextureTranslation0)
        Me.GroupBox20.Controls.Add(Me.TextureScale1)
        Me.GroupBox20.Controls.Add(Me.TextureScale0)
        Me.GroupBox20.Controls.Add(Me.TextureRotation)
        Me.GroupBox20.Controls.Add(Me.TextureCenter1)
        Me.GroupBox20.Controls.Add(Me.TextureCenter0)
        Me.GroupBox20.Controls.Add(Me.Label45)
        Me.GroupBox20.Controls.Add(Me.Label44)
        Me.GroupBox20.Controls.Add(Me.Label43)
        Me.GroupBox20.Controls.Add(Me.Label42)
        Me.GroupBox20.Location = New System.Drawing.Point(232, 112)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(136, 312)
        Me.GroupBox20.TabIndex = 5
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "UV"
        '
        'UVDialog
        '
        Me.UVDialog.Location = New System.Drawing.Point(32, 280)
        Me.UVDialog.Name = "UVDialog"
        Me.UVDialog.Size = New System.Drawing.Size(75, 23)
        Me.UVDialog.TabIndex = 14
        Me.UVDialog.Text = "UV Dialog"
        '
        'RemoveUV
        '
        Me.RemoveUV.Location = New System.Drawing.Point(32, 248)
        Me.RemoveUV.Name = "RemoveUV"
        Me.RemoveUV.Size = New System.Drawing.Size(75, 23)
        Me.RemoveUV.TabIndex = 13
        Me.RemoveUV.Text = "Remove UV"
        '
        'CreateUV
        '
        Me.CreateUV.Location = New System.Drawing.Point(32, 216)
        Me.CreateUV.Name = "CreateUV"
        Me.CreateUV.Size = New System.Drawing.Size(75, 23)
        Me.CreateUV.TabIndex = 12
        Me.CreateUV.Text = "Create UV"
        '
        'TextureTypeCombo
        '
        Me.TextureTypeCombo.Location = New System.Drawing.Point(8, 184)
    End Sub

#End Region

  End Class

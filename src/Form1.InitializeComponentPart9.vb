Imports System.Drawing.Imaging
Imports System.Text
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart9()
        '
        'Extrude2D_MinZ
        '
        Extrude2D_MinZ.Location = New System.Drawing.Point(24, 88)
        Extrude2D_MinZ.Name = "Extrude2D_MinZ"
        Extrude2D_MinZ.ReadOnly = True
        Extrude2D_MinZ.Size = New System.Drawing.Size(100, 20)
        Extrude2D_MinZ.TabIndex = 5
        '
        'Extrude2D_MinY
        '
        Extrude2D_MinY.Location = New System.Drawing.Point(24, 56)
        Extrude2D_MinY.Name = "Extrude2D_MinY"
        Extrude2D_MinY.ReadOnly = True
        Extrude2D_MinY.Size = New System.Drawing.Size(100, 20)
        Extrude2D_MinY.TabIndex = 4
        '
        'Extrude2D_MinX
        '
        Extrude2D_MinX.Location = New System.Drawing.Point(24, 24)
        Extrude2D_MinX.Name = "Extrude2D_MinX"
        Extrude2D_MinX.ReadOnly = True
        Extrude2D_MinX.Size = New System.Drawing.Size(100, 20)
        Extrude2D_MinX.TabIndex = 3
        '
        'Label81
        '
        Label81.Location = New System.Drawing.Point(8, 88)
        Label81.Name = "Label81"
        Label81.Size = New System.Drawing.Size(16, 16)
        Label81.TabIndex = 2
        Label81.Text = "Z"
        '
        'Label80
        '
        Label80.Location = New System.Drawing.Point(8, 56)
        Label80.Name = "Label80"
        Label80.Size = New System.Drawing.Size(16, 16)
        Label80.TabIndex = 1
        Label80.Text = "Y"
        '
        'Label79
        '
        Label79.Location = New System.Drawing.Point(8, 24)
        Label79.Name = "Label79"
        Label79.Size = New System.Drawing.Size(16, 16)
        Label79.TabIndex = 0
        Label79.Text = "X"
        '
        'Extrude2D_GetNextLayer
        '
        Extrude2D_GetNextLayer.Location = New System.Drawing.Point(96, 72)
        Extrude2D_GetNextLayer.Name = "Extrude2D_GetNextLayer"
        Extrude2D_GetNextLayer.Size = New System.Drawing.Size(104, 23)
        Extrude2D_GetNextLayer.TabIndex = 2
        Extrude2D_GetNextLayer.Text = "Get Next Layer"
        '
        'Extrude2D_LayerName
        '
        Extrude2D_LayerName.Location = New System.Drawing.Point(16, 40)
        Extrude2D_LayerName.Name = "Extrude2D_LayerName"
        Extrude2D_LayerName.ReadOnly = True
        Extrude2D_LayerName.Size = New System.Drawing.Size(248, 20)
        Extrude2D_LayerName.TabIndex = 1
        '
        'Extrude2D_Start
        '
        Extrude2D_Start.Location = New System.Drawing.Point(16, 8)
        Extrude2D_Start.Name = "Extrude2D_Start"
        Extrude2D_Start.Size = New System.Drawing.Size(248, 23)
        Extrude2D_Start.TabIndex = 0
        Extrude2D_Start.Text = "Extrude Pseudo 2D Surface Start"
        '
        'TabPageAlign
        '
        TabPageAlign.Controls.Add(Me.DoLayerFlip)
        TabPageAlign.Controls.Add(Me.SetAlignLayer)
        TabPageAlign.Controls.Add(Me.AlignName)
        TabPageAlign.Controls.Add(Me.AlignFlipOne)
        TabPageAlign.Controls.Add(Me.AlignShowAll)
        TabPageAlign.Controls.Add(Me.PresetNormals)
        TabPageAlign.Controls.Add(Me.AlignActivate)
        TabPageAlign.Location = New System.Drawing.Point(4, 40)
        TabPageAlign.Name = "TabPageAlign"
        TabPageAlign.Size = New System.Drawing.Size(408, 824)
        TabPageAlign.TabIndex = 5
        TabPageAlign.Text = "Align"
        '
        'DoLayerFlip
        '
        Me.DoLayerFlip.Location = New System.Drawing.Point(32, 200)
        Me.DoLayerFlip.Name = "DoLayerFlip"
        Me.DoLayerFlip.Size = New System.Drawing.Size(144, 23)
        Me.DoLayerFlip.TabIndex = 7
        Me.DoLayerFlip.Text = "Flip Selected Layer"
        '
        'SetAlignLayer
        '
        Me.SetAlignLayer.Location = New System.Drawing.Point(32, 168)
        Me.SetAlignLayer.Name = "SetAlignLayer"
        Me.SetAlignLayer.Size = New System.Drawing.Size(144, 23)
        Me.SetAlignLayer.TabIndex = 5
        Me.SetAlignLayer.Text = "Select Align Layer"
        '
        'AlignName
        '
        Me.AlignName.Location = New System.Drawing.Point(32, 136)
        Me.AlignName.Name = "AlignName"
        Me.AlignName.ReadOnly = True
        Me.AlignName.Size = New System.Drawing.Size(144, 20)
        Me.AlignName.TabIndex = 4
        '
        'AlignFlipOne
        '
        Me.AlignFlipOne.Location = New System.Drawing.Point(32, 104)
        Me.AlignFlipOne.Name = "AlignFlipOne"
        Me.AlignFlipOne.Size = New System.Drawing.Size(112, 24)
        Me.AlignFlipOne.TabIndex = 3
        Me.AlignFlipOne.Text = "Flip One Normal"
        '
        'AlignShowAll
        '
        Me.AlignShowAll.Location = New System.Drawing.Point(32, 72)
        Me.AlignShowAll.Name = "AlignShowAll"
        Me.AlignShowAll.Size = New System.Drawing.Size(104, 24)
        Me.AlignShowAll.TabIndex = 2
        Me.AlignShowAll.Text = "Show All Layers"
        '
        'PresetNormals
        '
        Me.PresetNormals.Location = New System.Drawing.Point(32, 40)
        Me.PresetNormals.Name = "PresetNormals"
        Me.PresetNormals.Size = New System.Drawing.Size(144, 23)
        Me.PresetNormals.TabIndex = 1
        Me.PresetNormals.Text = "Preset Normals"
        '
        'AlignActivate
        '
        Me.AlignActivate.Location = New System.Drawing.Point(32, 8)
        Me.AlignActivate.Name = "AlignActivate"
        Me.AlignActivate.Size = New System.Drawing.Size(144, 23)
        Me.AlignActivate.TabIndex = 0
        Me.AlignActivate.Text = "Start / Stop Align Normals"
        '
        'TabPageXyz
        '
        TabPageXYZ.Controls.Add(Me.GroupBox63)
        TabPageXYZ.Controls.Add(Me.XyzSaveAsDXF)
        TabPageXYZ.Controls.Add(Me.GroupBox62)
        TabPageXYZ.Controls.Add(Me.GroupBox61)
        TabPageXYZ.Controls.Add(Me.GroupBox58)
        TabPageXYZ.Controls.Add(Me.GroupBox57)
        TabPageXYZ.Controls.Add(Me.GroupBox56)
        TabPageXYZ.Controls.Add(Me.GroupBox55)
        TabPageXYZ.Controls.Add(Me.GroupBox54)
        TabPageXYZ.Controls.Add(Me.GroupBox53)
        TabPageXYZ.Controls.Add(Me.GroupBox52)
        TabPageXYZ.Controls.Add(Me.XyzSkipDlg)
        TabPageXYZ.Location = New System.Drawing.Point(4, 40)
        TabPageXYZ.Name = "TabPageXYZ"
        TabPageXYZ.Size = New System.Drawing.Size(408, 824)
        TabPageXYZ.TabIndex = 12
        TabPageXYZ.Text = "XYZ"
        '
        'GroupBox63
        '
        Me.GroupBox63.Controls.Add(Me.GroupBox64)
        Me.GroupBox63.Controls.Add(Me.XyzNoDataValue)
        Me.GroupBox63.Controls.Add(Me.XyzUseNoData)
        Me.GroupBox63.Location = New System.Drawing.Point(160, 400)
        Me.GroupBox63.Name = "GroupBox63"
        Me.GroupBox63.Size = New System.Drawing.Size(192, 152)
        Me.GroupBox63.TabIndex = 11
        Me.GroupBox63.TabStop = False
        '
        'GroupBox64
        '
        Me.GroupBox64.Controls.Add(Me.XyzNoDataReplaceValue)
        Me.GroupBox64.Controls.Add(Me.XyzNoDataReplace3)
        Me.GroupBox64.Controls.Add(Me.XyzNoDataReplace2)
        Me.GroupBox64.Controls.Add(Me.XyzNoDataReplace1)
        Me.GroupBox64.Location = New System.Drawing.Point(8, 48)
        Me.GroupBox64.Name = "GroupBox64"
        Me.GroupBox64.Size = New System.Drawing.Size(168, 96)
        Me.GroupBox64.TabIndex = 2
        Me.GroupBox64.TabStop = False
        '
        'XyzNoDataReplaceValue
        '
        Me.XyzNoDataReplaceValue.Location = New System.Drawing.Point(64, 64)
        Me.XyzNoDataReplaceValue.Name = "XyzNoDataReplaceValue"
        Me.XyzNoDataReplaceValue.Size = New System.Drawing.Size(80, 20)
        Me.XyzNoDataReplaceValue.TabIndex = 3
        Me.XyzNoDataReplaceValue.Text = "TextBox1"
        '
        'XyzNoDataReplace3
        '
        Me.XyzNoDataReplace3.Location = New System.Drawing.Point(8, 64)
        Me.XyzNoDataReplace3.Name = "XyzNoDataReplace3"
        Me.XyzNoDataReplace3.Size = New System.Drawing.Size(56, 24)
        Me.XyzNoDataReplace3.TabIndex = 2
        Me.XyzNoDataReplace3.Text = "Use ->"
        '
        'XyzNoDataReplace2
        '
        Me.XyzNoDataReplace2.Location = New System.Drawing.Point(8, 40)
        Me.XyzNoDataReplace2.Name = "XyzNoDataReplace2"
        Me.XyzNoDataReplace2.Size = New System.Drawing.Size(136, 24)
        Me.XyzNoDataReplace2.TabIndex = 1
        Me.XyzNoDataReplace2.Text = "Use Minimum Valid Z"
        '
        'XyzNoDataReplace1
        '
        Me.XyzNoDataReplace1.Location = New System.Drawing.Point(8, 16)
        Me.XyzNoDataReplace1.Name = "XyzNoDataReplace1"
        Me.XyzNoDataReplace1.Size = New System.Drawing.Size(152, 24)
        Me.XyzNoDataReplace1.TabIndex = 0
        Me.XyzNoDataReplace1.Text = "Delete NoData Triangles"
        '
        'XyzNoDataValue
        '
        Me.XyzNoDataValue.Location = New System.Drawing.Point(104, 16)
        Me.XyzNoDataValue.Name = "XyzNoDataValue"
        Me.XyzNoDataValue.Size = New System.Drawing.Size(64, 20)
        Me.XyzNoDataValue.TabIndex = 1
        Me.XyzNoDataValue.Text = "TextBox1"
        '
        'XyzUseNoData
        '
        Me.XyzUseNoData.Location = New System.Drawing.Point(8, 16)
        Me.XyzUseNoData.Name = "XyzUseNoData"
        Me.XyzUseNoData.Size = New System.Drawing.Size(88, 24)
        Me.XyzUseNoData.TabIndex = 0
        Me.XyzUseNoData.Text = "Use NoData"
        '
        'XyzSaveAsDXF
        '
        Me.XyzSaveAsDXF.Location = New System.Drawing.Point(168, 360)
        Me.XyzSaveAsDXF.Name = "XyzSaveAsDXF"
        Me.XyzSaveAsDXF.Size = New System.Drawing.Size(176, 24)
        Me.XyzSaveAsDXF.TabIndex = 10
        Me.XyzSaveAsDXF.Text = "Save as DXF polyline mesh"
        '
        'GroupBox62
        '
        Me.GroupBox62.Controls.Add(Me.XyzToColumn)
        Me.GroupBox62.Controls.Add(Me.XyzFromColumn)
        Me.GroupBox62.Controls.Add(Me.XyzToRow)
        Me.GroupBox62.Controls.Add(Me.XyzFromRow)
        Me.GroupBox62.Controls.Add(Me.Label93)
        Me.GroupBox62.Controls.Add(Me.Label92)
        Me.GroupBox62.Controls.Add(Me.Label91)
        Me.GroupBox62.Controls.Add(Me.Label90)
        Me.GroupBox62.Controls.Add(Me.XyzReadClip)
        Me.GroupBox62.Location = New System.Drawing.Point(168, 240)
        Me.GroupBox62.Name = "GroupBox62"
        Me.GroupBox62.Size = New System.Drawing.Size(176, 112)
        Me.GroupBox62.TabIndex = 9
        Me.GroupBox62.TabStop = False
        '
        'XyzToColumn
        '
        Me.XyzToColumn.Location = New System.Drawing.Point(104, 80)
        Me.XyzToColumn.Name = "XyzToColumn"
        Me.XyzToColumn.Size = New System.Drawing.Size(56, 20)
        Me.XyzToColumn.TabIndex = 8
        Me.XyzToColumn.Text = "TextBox4"
        '
        'XyzFromColumn
        '
        Me.XyzFromColumn.Location = New System.Drawing.Point(104, 56)
        Me.XyzFromColumn.Name = "XyzFromColumn"
        Me.XyzFromColumn.Size = New System.Drawing.Size(56, 20)
        Me.XyzFromColumn.TabIndex = 7
        Me.XyzFromColumn.Text = "TextBox3"
        '
        'XyzToRow
        '
        Me.XyzToRow.Location = New System.Drawing.Point(40, 80)
        Me.XyzToRow.Name = "XyzToRow"
        Me.XyzToRow.Size = New System.Drawing.Size(56, 20)
        Me.XyzToRow.TabIndex = 6
        Me.XyzToRow.Text = "TextBox2"
        '
        'XyzFromRow
        '
        Me.XyzFromRow.Location = New System.Drawing.Point(40, 56)
        Me.XyzFromRow.Name = "XyzFromRow"
        Me.XyzFromRow.Size = New System.Drawing.Size(56, 20)
        Me.XyzFromRow.TabIndex = 5
        Me.XyzFromRow.Text = "TextBox1"
        '
        'Label93
        '
        Me.Label93.Location = New System.Drawing.Point(104, 40)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(56, 16)
        Me.Label93.TabIndex = 4
        Me.Label93.Text = "Columns"
        '
        'Label92
        '
        Me.Label92.Location = New System.Drawing.Point(48, 40)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(32, 16)
        Me.Label92.TabIndex = 3
        Me.Label92.Text = "Rows"
        '
        'Label91
        '
        Me.Label91.Location = New System.Drawing.Point(8, 80)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(24, 16)
        Me.Label91.TabIndex = 2
        Me.Label91.Text = "To"
        '
        'Label90
        '
        Me.Label90.Location = New System.Drawing.Point(8, 56)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(32, 16)
        Me.Label90.TabIndex = 1
        Me.Label90.Text = "From"
        '
        'XyzReadClip
        '
        Me.XyzReadClip.Location = New System.Drawing.Point(8, 16)
        Me.XyzReadClip.Name = "XyzReadClip"
        Me.XyzReadClip.Size = New System.Drawing.Size(80, 24)
        Me.XyzReadClip.TabIndex = 0
        Me.XyzReadClip.Text = "Read Clip"
        '
        'GroupBox61
        '
        Me.GroupBox61.Controls.Add(Me.XyzAxis3)
        Me.GroupBox61.Controls.Add(Me.XyzAxis2)
        Me.GroupBox61.Controls.Add(Me.XyzAxis1)
        Me.GroupBox61.Location = New System.Drawing.Point(168, 152)
        Me.GroupBox61.Name = "GroupBox61"
        Me.GroupBox61.Size = New System.Drawing.Size(224, 48)
        Me.GroupBox61.TabIndex = 8
        Me.GroupBox61.TabStop = False
        Me.GroupBox61.Text = "Axis System"
        '
        'XyzAxis3
        '
        Me.XyzAxis3.Location = New System.Drawing.Point(152, 16)
        Me.XyzAxis3.Name = "XyzAxis3"
        Me.XyzAxis3.Size = New System.Drawing.Size(48, 24)
        Me.XyzAxis3.TabIndex = 2
        Me.XyzAxis3.Text = "RHS"
        '
        'XyzAxis2
        '
        Me.XyzAxis2.Location = New System.Drawing.Point(96, 16)
        Me.XyzAxis2.Name = "XyzAxis2"
        Me.XyzAxis2.Size = New System.Drawing.Size(48, 24)
        Me.XyzAxis2.TabIndex = 1
        Me.XyzAxis2.Text = "LHS"
        '
        'XyzAxis1
        '
        Me.XyzAxis1.Location = New System.Drawing.Point(8, 16)
        Me.XyzAxis1.Name = "XyzAxis1"
        Me.XyzAxis1.Size = New System.Drawing.Size(80, 24)
        Me.XyzAxis1.TabIndex = 0
        Me.XyzAxis1.Text = "CAD RHS"
        '
        'GroupBox58
        '
        Me.GroupBox58.Controls.Add(Me.GroupBox60)
        Me.GroupBox58.Controls.Add(Me.GroupBox59)
        Me.GroupBox58.Location = New System.Drawing.Point(160, 40)
        Me.GroupBox58.Name = "GroupBox58"
        Me.GroupBox58.Size = New System.Drawing.Size(240, 96)
        Me.GroupBox58.TabIndex = 7
        Me.GroupBox58.TabStop = False
        Me.GroupBox58.Text = "Binary File"
        '
        'GroupBox60
        '
        Me.GroupBox60.Controls.Add(Me.XyzDoubleType)
        Me.GroupBox60.Controls.Add(Me.XyzFloatType)
        Me.GroupBox60.Location = New System.Drawing.Point(104, 16)
        Me.GroupBox60.Name = "GroupBox60"
        Me.GroupBox60.Size = New System.Drawing.Size(128, 72)
        Me.GroupBox60.TabIndex = 1
        Me.GroupBox60.TabStop = False
        Me.GroupBox60.Text = "Floating Point Type"
        '
        'XyzDoubleType
        '
        Me.XyzDoubleType.Location = New System.Drawing.Point(8, 40)
        Me.XyzDoubleType.Name = "XyzDoubleType"
        Me.XyzDoubleType.Size = New System.Drawing.Size(112, 24)
        Me.XyzDoubleType.TabIndex = 1
        Me.XyzDoubleType.Text = "Double (8 bytes)"
        '
        'XyzFloatType
        '
        Me.XyzFloatType.Location = New System.Drawing.Point(8, 16)
        Me.XyzFloatType.Name = "XyzFloatType"
        Me.XyzFloatType.Size = New System.Drawing.Size(96, 24)
        Me.XyzFloatType.TabIndex = 0
        Me.XyzFloatType.Text = "Float (4 bytes)"
        '
        'GroupBox59
        '
        Me.GroupBox59.Controls.Add(Me.XyzMotorola)
        Me.GroupBox59.Controls.Add(Me.XyzIntel)
        Me.GroupBox59.Location = New System.Drawing.Point(8, 16)
        Me.GroupBox59.Name = "GroupBox59"
        Me.GroupBox59.Size = New System.Drawing.Size(88, 72)
        Me.GroupBox59.TabIndex = 0
        Me.GroupBox59.TabStop = False
        Me.GroupBox59.Text = "Byte Order"
        '
        'XyzMotorola
        '
        Me.XyzMotorola.Location = New System.Drawing.Point(8, 40)
        Me.XyzMotorola.Name = "XyzMotorola"
        Me.XyzMotorola.Size = New System.Drawing.Size(72, 24)
        Me.XyzMotorola.TabIndex = 1
        Me.XyzMotorola.Text = "Motorola"
        '
        'XyzIntel
        '
        Me.XyzIntel.Location = New System.Drawing.Point(8, 16)
        Me.XyzIntel.Name = "XyzIntel"
        Me.XyzIntel.Size = New System.Drawing.Size(48, 24)
        Me.XyzIntel.TabIndex = 0
        Me.XyzIntel.Text = "Intel"
        '
        'GroupBox57
        '
        Me.GroupBox57.Controls.Add(Me.XyzScaleFactorZ)
        Me.GroupBox57.Controls.Add(Me.Label89)
        Me.GroupBox57.Controls.Add(Me.XyzScaleZ)
        Me.GroupBox57.Location = New System.Drawing.Point(8, 460)
        Me.GroupBox57.Name = "GroupBox57"
        Me.GroupBox57.Size = New System.Drawing.Size(136, 72)
        Me.GroupBox57.TabIndex = 6
        Me.GroupBox57.TabStop = False
        '
        'XyzScaleFactorZ
        '
        Me.XyzScaleFactorZ.Location = New System.Drawing.Point(80, 40)
        Me.XyzScaleFactorZ.Name = "XyzScaleFactorZ"
        Me.XyzScaleFactorZ.Size = New System.Drawing.Size(48, 20)
        Me.XyzScaleFactorZ.TabIndex = 2
        Me.XyzScaleFactorZ.Text = "TextBox1"
        '
        'Label89
        '
        Me.Label89.Location = New System.Drawing.Point(8, 40)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(72, 16)
        Me.Label89.TabIndex = 1
        Me.Label89.Text = "Scale Factor"
        '
        'XyzScaleZ
        '
        Me.XyzScaleZ.Location = New System.Drawing.Point(8, 8)
        Me.XyzScaleZ.Name = "XyzScaleZ"
        Me.XyzScaleZ.Size = New System.Drawing.Size(120, 24)
        Me.XyzScaleZ.TabIndex = 0
        Me.XyzScaleZ.Text = "Scale Z Coordinate"
        '
        'GroupBox56
        '
        Me.GroupBox56.Controls.Add(Me.XyzByColumn)
        Me.GroupBox56.Controls.Add(Me.XyzByRow)
        Me.GroupBox56.Location = New System.Drawing.Point(8, 382)
        Me.GroupBox56.Name = "GroupBox56"
        Me.GroupBox56.Size = New System.Drawing.Size(104, 72)
        Me.GroupBox56.TabIndex = 5
        Me.GroupBox56.TabStop = False
        Me.GroupBox56.Text = "Data Stored By"
        '
        'XyzByColumn
        '
        Me.XyzByColumn.Location = New System.Drawing.Point(8, 40)
        Me.XyzByColumn.Name = "XyzByColumn"
        Me.XyzByColumn.Size = New System.Drawing.Size(64, 24)
        Me.XyzByColumn.TabIndex = 1
        Me.XyzByColumn.Text = "Column"
        '
        'XyzByRow
        '
        Me.XyzByRow.Location = New System.Drawing.Point(8, 16)
        Me.XyzByRow.Name = "XyzByRow"
        Me.XyzByRow.Size = New System.Drawing.Size(56, 24)
        Me.XyzByRow.TabIndex = 0
        Me.XyzByRow.Text = "Row"
        '
        'GroupBox55
        '
        Me.GroupBox55.Controls.Add(Me.XyzColumns)
        Me.GroupBox55.Controls.Add(Me.XyzRows)
        Me.GroupBox55.Controls.Add(Me.Label88)
        Me.GroupBox55.Controls.Add(Me.Label85)
        Me.GroupBox55.Location = New System.Drawing.Point(8, 280)
        Me.GroupBox55.Name = "GroupBox55"
        Me.GroupBox55.Size = New System.Drawing.Size(144, 72)
        Me.GroupBox55.TabIndex = 4
        Me.GroupBox55.TabStop = False
        Me.GroupBox55.Text = "Mesh"
        '
        'XyzColumns
        '
        Me.XyzColumns.Location = New System.Drawing.Point(64, 40)
        Me.XyzColumns.Name = "XyzColumns"
        Me.XyzColumns.Size = New System.Drawing.Size(72, 20)
        Me.XyzColumns.TabIndex = 3
        Me.XyzColumns.Text = "TextBox2"
        '
        'XyzRows
        '
        Me.XyzRows.Location = New System.Drawing.Point(64, 16)
        Me.XyzRows.Name = "XyzRows"
        Me.XyzRows.Size = New System.Drawing.Size(72, 20)
        Me.XyzRows.TabIndex = 2
        Me.XyzRows.Text = "TextBox1"
        '
        'Label88
        '
        Me.Label88.Location = New System.Drawing.Point(8, 40)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(56, 16)
        Me.Label88.TabIndex = 1
        Me.Label88.Text = "Columns"
        '
        'Label85
        '
        Me.Label85.Location = New System.Drawing.Point(8, 16)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(32, 16)
        Me.Label85.TabIndex = 0
        Me.Label85.Text = "Rows"
        '
        'GroupBox54
        '
        Me.GroupBox54.Controls.Add(Me.XyzUseID)
        Me.GroupBox54.Controls.Add(Me.XyzHasID)
        Me.GroupBox54.Location = New System.Drawing.Point(8, 193)
        Me.GroupBox54.Name = "GroupBox54"
        Me.GroupBox54.Size = New System.Drawing.Size(152, 72)
        Me.GroupBox54.TabIndex = 3
        Me.GroupBox54.TabStop = False
        Me.GroupBox54.Text = "XYZ plus ID"
        '
        'XyzUseID
        '
        Me.XyzUseID.Location = New System.Drawing.Point(8, 40)
        Me.XyzUseID.Name = "XyzUseID"
        Me.XyzUseID.Size = New System.Drawing.Size(136, 24)
        Me.XyzUseID.TabIndex = 1
        Me.XyzUseID.Text = "Use ID as layer name"
        '
        'XyzHasID
        '
        Me.XyzHasID.Location = New System.Drawing.Point(8, 16)
        Me.XyzHasID.Name = "XyzHasID"
        Me.XyzHasID.Size = New System.Drawing.Size(120, 24)
        Me.XyzHasID.TabIndex = 0
        Me.XyzHasID.Text = "Each vertex has ID"
        '
        'GroupBox53
        '
        Me.GroupBox53.Controls.Add(Me.XyzBinaryType)
        Me.GroupBox53.Controls.Add(Me.XyzAsciiType)
        Me.GroupBox53.Location = New System.Drawing.Point(8, 126)
        Me.GroupBox53.Name = "GroupBox53"
        Me.GroupBox53.Size = New System.Drawing.Size(136, 48)
        Me.GroupBox53.TabIndex = 2
        Me.GroupBox53.TabStop = False
        Me.GroupBox53.Text = "File Type"
        '
        'XyzBinaryType
        '
        Me.XyzBinaryType.Location = New System.Drawing.Point(72, 16)
        Me.XyzBinaryType.Name = "XyzBinaryType"
        Me.XyzBinaryType.Size = New System.Drawing.Size(56, 24)
        Me.XyzBinaryType.TabIndex = 1
        Me.XyzBinaryType.Text = "Binary"
        '
        'XyzAsciiType
        '
        Me.XyzAsciiType.Location = New System.Drawing.Point(8, 16)
        Me.XyzAsciiType.Name = "XyzAsciiType"
        Me.XyzAsciiType.Size = New System.Drawing.Size(56, 24)
        Me.XyzAsciiType.TabIndex = 0
        Me.XyzAsciiType.Text = "ASCII"
        '
        'GroupBox52
        '
        Me.GroupBox52.Controls.Add(Me.XyzDoubleZType)
        Me.GroupBox52.Controls.Add(Me.XyzScanType)
        Me.GroupBox52.Controls.Add(Me.XyzMeshType)
        Me.GroupBox52.Location = New System.Drawing.Point(8, 40)
        Me.GroupBox52.Name = "GroupBox52"
        Me.GroupBox52.Size = New System.Drawing.Size(128, 69)
        Me.GroupBox52.TabIndex = 1
        Me.GroupBox52.TabStop = False
        Me.GroupBox52.Text = "XYZ Type"
        '
        'XyzDoubleZType
        '
        Me.XyzDoubleZType.AutoSize = True
        Me.XyzDoubleZType.Location = New System.Drawing.Point(8, 46)
        Me.XyzDoubleZType.Name = "XyzDoubleZType"
        Me.XyzDoubleZType.Size = New System.Drawing.Size(97, 17)
        Me.XyzDoubleZType.TabIndex = 2
        Me.XyzDoubleZType.TabStop = True
        Me.XyzDoubleZType.Text = "Double Z Scan"
        Me.XyzDoubleZType.UseVisualStyleBackColor = True
        '
        'XyzScanType
        '
        Me.XyzScanType.Location = New System.Drawing.Point(70, 16)
        Me.XyzScanType.Name = "XyzScanType"
        Me.XyzScanType.Size = New System.Drawing.Size(52, 24)
        Me.XyzScanType.TabIndex = 1
        Me.XyzScanType.Text = "Scan"
        '
        'XyzMeshType
        '
        Me.XyzMeshType.Location = New System.Drawing.Point(8, 16)
        Me.XyzMeshType.Name = "XyzMeshType"
        Me.XyzMeshType.Size = New System.Drawing.Size(56, 24)
        Me.XyzMeshType.TabIndex = 0
        Me.XyzMeshType.Text = "Mesh"
        '
        'XyzSkipDlg
        '
        Me.XyzSkipDlg.Location = New System.Drawing.Point(8, 8)
        Me.XyzSkipDlg.Name = "XyzSkipDlg"
        Me.XyzSkipDlg.Size = New System.Drawing.Size(216, 24)
        Me.XyzSkipDlg.TabIndex = 0
        Me.XyzSkipDlg.Text = "Do not use 'Open XYZ File' dialog box"
        '
        'TabPageDem
        '
        TabPageDem.Controls.Add(Me.DemScrollY)
        TabPageDem.Controls.Add(Me.DemScrollX)
        TabPageDem.Controls.Add(Me.DemPanel)
        TabPageDem.Controls.Add(Me.Panel4)
        TabPageDem.Controls.Add(Me.Panel3)
        TabPageDem.Location = New System.Drawing.Point(4, 40)
        TabPageDem.Name = "TabPageDem"
        TabPageDem.Size = New System.Drawing.Size(408, 824)
        TabPageDem.TabIndex = 8
        TabPageDem.Text = "DEM"
        '
        'DemScrollY
        '
        Me.DemScrollY.LargeChange = 1
        Me.DemScrollY.Location = New System.Drawing.Point(368, 192)
        Me.DemScrollY.Name = "DemScrollY"
        Me.DemScrollY.Size = New System.Drawing.Size(17, 240)
        Me.DemScrollY.TabIndex = 4
        '
        'DemScrollX
        '
        Me.DemScrollX.LargeChange = 1
        Me.DemScrollX.Location = New System.Drawing.Point(8, 440)
        Me.DemScrollX.Name = "DemScrollX"
        Me.DemScrollX.Size = New System.Drawing.Size(352, 17)
        Me.DemScrollX.TabIndex = 3
        '
        'DemPanel
        '
        Me.DemPanel.Location = New System.Drawing.Point(8, 192)
        Me.DemPanel.Name = "DemPanel"
        Me.DemPanel.Size = New System.Drawing.Size(352, 240)
        Me.DemPanel.TabIndex = 2
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.Label55)
        Me.Panel4.Controls.Add(Me.Label54)
        Me.Panel4.Controls.Add(Me.Label53)
        Me.Panel4.Controls.Add(Me.DemHeight)
        Me.Panel4.Controls.Add(Me.DemNorth)
        Me.Panel4.Controls.Add(Me.DemEast)
        Me.Panel4.Location = New System.Drawing.Point(8, 144)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(376, 40)
        Me.Panel4.TabIndex = 1
        '
        'Label55
        '
        Me.Label55.Location = New System.Drawing.Point(248, 8)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(40, 16)
        Me.Label55.TabIndex = 13
        Me.Label55.Text = "Height"
        '
        'Label54
        '
        Me.Label54.Location = New System.Drawing.Point(128, 8)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(32, 16)
        Me.Label54.TabIndex = 12
        Me.Label54.Text = "North"
        '
        'Label53
        '
        Me.Label53.Location = New System.Drawing.Point(8, 8)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(32, 16)
        Me.Label53.TabIndex = 11
        Me.Label53.Text = "East"
        '
        'DemHeight
        '
        Me.DemHeight.Location = New System.Drawing.Point(296, 8)
        Me.DemHeight.Name = "DemHeight"
        Me.DemHeight.ReadOnly = True
        Me.DemHeight.Size = New System.Drawing.Size(72, 20)
        Me.DemHeight.TabIndex = 10
        '
        'DemNorth
        '
        Me.DemNorth.Location = New System.Drawing.Point(168, 8)
        Me.DemNorth.Name = "DemNorth"
        Me.DemNorth.ReadOnly = True
        Me.DemNorth.Size = New System.Drawing.Size(72, 20)
        Me.DemNorth.TabIndex = 9
        '
        'DemEast
        '
        Me.DemEast.Location = New System.Drawing.Point(48, 8)
        Me.DemEast.Name = "DemEast"
        Me.DemEast.ReadOnly = True
        Me.DemEast.Size = New System.Drawing.Size(72, 20)
        Me.DemEast.TabIndex = 8
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.Label52)
        Me.Panel3.Controls.Add(Me.Label51)
        Me.Panel3.Controls.Add(Me.Label50)
        Me.Panel3.Controls.Add(Me.Label49)
        Me.Panel3.Controls.Add(Me.Label48)
        Me.Panel3.Controls.Add(Me.Label47)
        Me.Panel3.Controls.Add(Me.DemMaxHeight)
        Me.Panel3.Controls.Add(Me.DemMinHeight)
        Me.Panel3.Controls.Add(Me.DemYSpacing)
        Me.Panel3.Controls.Add(Me.DemXSpacing)
        Me.Panel3.Controls.Add(Me.DemRows)
        Me.Panel3.Controls.Add(Me.DemColumns)
        Me.Panel3.Controls.Add(Me.GroupBox24)
        Me.Panel3.Controls.Add(Me.GetDemInfo)
        Me.Panel3.Location = New System.Drawing.Point(8, 8)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(376, 128)
        Me.Panel3.TabIndex = 0
        '
        'Label52
        '
        Me.Label52.Location = New System.Drawing.Point(176, 104)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(64, 16)
        Me.Label52.TabIndex = 13
        Me.Label52.Text = "Max Height"
        '
        'Label51
        '
        Me.Label51.Location = New System.Drawing.Point(8, 104)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(64, 16)
        Me.Label51.TabIndex = 12
        Me.Label51.Text = "Min Height"
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(176, 80)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(56, 16)
        Me.Label50.TabIndex = 11
        Me.Label50.Text = "Y Spacing"
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(8, 80)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(56, 16)
        Me.Label49.TabIndex = 10
        Me.Label49.Text = "X Spacing"
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(176, 56)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(32, 16)
        Me.Label48.TabIndex = 9
        Me.Label48.Text = "Rows"
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(8, 56)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(56, 16)
        Me.Label47.TabIndex = 8
        Me.Label47.Text = "Columns"
        '
        'DemMaxHeight
        '
        Me.DemMaxHeight.Location = New System.Drawing.Point(248, 104)
        Me.DemMaxHeight.Name = "DemMaxHeight"
        Me.DemMaxHeight.ReadOnly = True
        Me.DemMaxHeight.Size = New System.Drawing.Size(72, 20)
        Me.DemMaxHeight.TabIndex = 7
        '
        'DemMinHeight
        '
        Me.DemMinHeight.Location = New System.Drawing.Point(80, 104)
        Me.DemMinHeight.Name = "DemMinHeight"
        Me.DemMinHeight.ReadOnly = True
        Me.DemMinHeight.Size = New System.Drawing.Size(72, 20)
        Me.DemMinHeight.TabIndex = 6
        '
        'DemYSpacing
        '
        Me.DemYSpacing.Location = New System.Drawing.Point(248, 80)
        Me.DemYSpacing.Name = "DemYSpacing"
        Me.DemYSpacing.ReadOnly = True
        Me.DemYSpacing.Size = New System.Drawing.Size(72, 20)
        Me.DemYSpacing.TabIndex = 5
        '
        'DemXSpacing
        '
        Me.DemXSpacing.Location = New System.Drawing.Point(80, 80)
        Me.DemXSpacing.Name = "DemXSpacing"
        Me.DemXSpacing.ReadOnly = True
        Me.DemXSpacing.Size = New System.Drawing.Size(72, 20)
        Me.DemXSpacing.TabIndex = 4
        '
        'DemRows
        '
        Me.DemRows.Location = New System.Drawing.Point(248, 56)
        Me.DemRows.Name = "DemRows"
        Me.DemRows.ReadOnly = True
        Me.DemRows.Size = New System.Drawing.Size(72, 20)
        Me.DemRows.TabIndex = 3
        '
        'DemColumns
        '
        Me.DemColumns.Location = New System.Drawing.Point(80, 56)
        Me.DemColumns.Name = "DemColumns"
        Me.DemColumns.ReadOnly = True
        Me.DemColumns.Size = New System.Drawing.Size(72, 20)
        Me.DemColumns.TabIndex = 2
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.DemBits32)
        Me.GroupBox24.Controls.Add(Me.DemBits24)
        Me.GroupBox24.Controls.Add(Me.DemBits8)
        Me.GroupBox24.Location = New System.Drawing.Point(120, 8)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(136, 40)
        Me.GroupBox24.TabIndex = 1
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "Bits Per Pixel"
        '
        'DemBits32
        '
        Me.DemBits32.Location = New System.Drawing.Point(88, 16)
        Me.DemBits32.Name = "DemBits32"
        Me.DemBits32.Size = New System.Drawing.Size(40, 16)
        Me.DemBits32.TabIndex = 2
        Me.DemBits32.Text = "32"
        '
        'DemBits24
        '
        Me.DemBits24.Location = New System.Drawing.Point(48, 16)
        Me.DemBits24.Name = "DemBits24"
        Me.DemBits24.Size = New System.Drawing.Size(40, 16)
        Me.DemBits24.TabIndex = 1
        Me.DemBits24.Text = "24"
        '
        'DemBits8
        '
        Me.DemBits8.Location = New System.Drawing.Point(8, 16)
        Me.DemBits8.Name = "DemBits8"
        Me.DemBits8.Size = New System.Drawing.Size(32, 16)
        Me.DemBits8.TabIndex = 0
        Me.DemBits8.Text = "8"
        '
        'GetDemInfo
        '
        Me.GetDemInfo.Location = New System.Drawing.Point(8, 8)
        Me.GetDemInfo.Name = "GetDemInfo"
        Me.GetDemInfo.Size = New System.Drawing.Size(96, 23)
        Me.GetDemInfo.TabIndex = 0
        Me.GetDemInfo.Text = "Get DEM Info"
        '
        'TabPageKml
        '
        TabPageKml.Controls.Add(Me.KMLGetDataFromDll)
        TabPageKml.Controls.Add(Me.KmlGetDataForDll)
        TabPageKml.Controls.Add(Me.GroupBox94)
        TabPageKml.Controls.Add(Me.GroupBox93)
        TabPageKml.Controls.Add(Me.GroupBox92)
        TabPageKml.Controls.Add(Me.GroupBox79)
        TabPageKml.Location = New System.Drawing.Point(4, 40)
        TabPageKml.Name = "TabPageKml"
        TabPageKml.Size = New System.Drawing.Size(408, 824)
        TabPageKml.TabIndex = 15
        TabPageKml.Text = "KML"
        '
        'KMLGetDataFromDll
        '
        Me.KMLGetDataFromDll.Location = New System.Drawing.Point(14, 9)
        Me.KMLGetDataFromDll.Name = "KMLGetDataFromDll"
        Me.KMLGetDataFromDll.Size = New System.Drawing.Size(144, 23)
        Me.KMLGetDataFromDll.TabIndex = 5
        Me.KMLGetDataFromDll.Text = "Get KML data from DLL"
        Me.KMLGetDataFromDll.UseVisualStyleBackColor = True
        '
        'KmlGetDataForDll
        '
        Me.KmlGetDataForDll.Location = New System.Drawing.Point(14, 682)
        Me.KmlGetDataForDll.Name = "KmlGetDataForDll"
        Me.KmlGetDataForDll.Size = New System.Drawing.Size(160, 23)
        Me.KmlGetDataForDll.TabIndex = 4
        Me.KmlGetDataForDll.Text = "Get KML data to send to DLL"
        '
        'GroupBox94
        '
        Me.GroupBox94.Controls.Add(Me.KmlModelScaleZ)
        Me.GroupBox94.Controls.Add(Me.Label161)
        Me.GroupBox94.Controls.Add(Me.KmlModelScaleY)
        Me.GroupBox94.Controls.Add(Me.Label160)
        Me.GroupBox94.Controls.Add(Me.KmlModelScaleX)
        Me.GroupBox94.Controls.Add(Me.Label159)
        Me.GroupBox94.Controls.Add(Me.KmlImagesFolderName)
        Me.GroupBox94.Controls.Add(Me.KmlModelsFolderName)
        Me.GroupBox94.Controls.Add(Me.KmlUseImagesFolder)
        Me.GroupBox94.Controls.Add(Me.KmlUseModelsFolder)
        Me.GroupBox94.Controls.Add(Me.KmlCopyLatitudeLongitude)
        Me.GroupBox94.Controls.Add(Me.KmlModelAltitudeMode)
        Me.GroupBox94.Controls.Add(Me.KmlModelLongitudeSign)
        Me.GroupBox94.Controls.Add(Me.KmlModelLatitudeSign)
        Me.GroupBox94.Controls.Add(Me.KmlModelRoll)
        Me.GroupBox94.Controls.Add(Me.KmlModelTilt)
        Me.GroupBox94.Controls.Add(Me.KmlModelHeading)
        Me.GroupBox94.Controls.Add(Me.KmlModelAltitude)
        Me.GroupBox94.Controls.Add(Me.KmlModelLongitudeSeconds)
        Me.GroupBox94.Controls.Add(Me.KmlModelLongitudeMinutes)
        Me.GroupBox94.Controls.Add(Me.KmlModelLongitudeDegrees)
        Me.GroupBox94.Controls.Add(Me.KmlModelLatitudeSeconds)
        Me.GroupBox94.Controls.Add(Me.KmlModelLatitudeMinutes)
        Me.GroupBox94.Controls.Add(Me.KmlModelLatitudeDegrees)
        Me.GroupBox94.Controls.Add(Me.Label150)
        Me.GroupBox94.Controls.Add(Me.Label151)
        Me.GroupBox94.Controls.Add(Me.Label152)
        Me.GroupBox94.Controls.Add(Me.Label153)
        Me.GroupBox94.Controls.Add(Me.Label154)
        Me.GroupBox94.Controls.Add(Me.Label155)
        Me.GroupBox94.Location = New System.Drawing.Point(14, 390)
        Me.GroupBox94.Name = "GroupBox94"
        Me.GroupBox94.Size = New System.Drawing.Size(360, 277)
        Me.GroupBox94.TabIndex = 3
        Me.GroupBox94.TabStop = False
        Me.GroupBox94.Text = "Model"
        '
        'KmlModelScaleZ
        '
        Me.KmlModelScaleZ.Location = New System.Drawing.Point(288, 178)
        Me.KmlModelScaleZ.Name = "KmlModelScaleZ"
        Me.KmlModelScaleZ.Size = New System.Drawing.Size(48, 20)
        Me.KmlModelScaleZ.TabIndex = 29
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.Location = New System.Drawing.Point(236, 181)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(44, 13)
        Me.Label161.TabIndex = 28
        Me.Label161.Text = "Scale Z"
        '
        'KmlModelScaleY
        '
        Me.KmlModelScaleY.Location = New System.Drawing.Point(174, 178)
        Me.KmlModelScaleY.Name = "KmlModelScaleY"
        Me.KmlModelScaleY.Size = New System.Drawing.Size(48, 20)
        Me.KmlModelScaleY.TabIndex = 27
        '
        'Label160
        '
        Me.Label160.AutoSize = True
        Me.Label160.Location = New System.Drawing.Point(124, 181)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(44, 13)
        Me.Label160.TabIndex = 26
        Me.Label160.Text = "Scale Y"
        '
        'KmlModelScaleX
        '
        Me.KmlModelScaleX.Location = New System.Drawing.Point(64, 178)
        Me.KmlModelScaleX.Name = "KmlModelScaleX"
        Me.KmlModelScaleX.Size = New System.Drawing.Size(48, 20)
        Me.KmlModelScaleX.TabIndex = 25
        '
        'Label159
        '
        Me.Label159.AutoSize = True
        Me.Label159.Location = New System.Drawing.Point(8, 181)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(44, 13)
        Me.Label159.TabIndex = 24
        Me.Label159.Text = "Scale X"
        '
        'KmlImagesFolderName
        '
        Me.KmlImagesFolderName.Location = New System.Drawing.Point(160, 240)
        Me.KmlImagesFolderName.Name = "KmlImagesFolderName"
        Me.KmlImagesFolderName.Size = New System.Drawing.Size(120, 20)
        Me.KmlImagesFolderName.TabIndex = 23
        '
        'KmlModelsFolderName
        '
        Me.KmlModelsFolderName.Location = New System.Drawing.Point(160, 208)
        Me.KmlModelsFolderName.Name = "KmlModelsFolderName"
        Me.KmlModelsFolderName.Size = New System.Drawing.Size(120, 20)
        Me.KmlModelsFolderName.TabIndex = 22
        '
        'KmlUseImagesFolder
        '
        Me.KmlUseImagesFolder.Location = New System.Drawing.Point(8, 240)
        Me.KmlUseImagesFolder.Name = "KmlUseImagesFolder"
        Me.KmlUseImagesFolder.Size = New System.Drawing.Size(136, 24)
        Me.KmlUseImagesFolder.TabIndex = 21
        Me.KmlUseImagesFolder.Text = "Use folder for images"
        '
        'KmlUseModelsFolder
        '
        Me.KmlUseModelsFolder.Location = New System.Drawing.Point(8, 208)
        Me.KmlUseModelsFolder.Name = "KmlUseModelsFolder"
        Me.KmlUseModelsFolder.Size = New System.Drawing.Size(152, 24)
        Me.KmlUseModelsFolder.TabIndex = 20
        Me.KmlUseModelsFolder.Text = "Use folder for 3D models"
        '
        'KmlCopyLatitudeLongitude
        '
        Me.KmlCopyLatitudeLongitude.Location = New System.Drawing.Point(8, 112)
        Me.KmlCopyLatitudeLongitude.Name = "KmlCopyLatitudeLongitude"
        Me.KmlCopyLatitudeLongitude.Size = New System.Drawing.Size(216, 23)
        Me.KmlCopyLatitudeLongitude.TabIndex = 19
        Me.KmlCopyLatitudeLongitude.Text = "Copy latitude and longitude to LookAt"
        '
        'KmlModelAltitudeMode
        '
        Me.KmlModelAltitudeMode.Location = New System.Drawing.Point(120, 80)
        Me.KmlModelAltitudeMode.Name = "KmlModelAltitudeMode"
        Me.KmlModelAltitudeMode.Size = New System.Drawing.Size(208, 21)
        Me.KmlModelAltitudeMode.TabIndex = 18
        '
        'KmlModelLongitudeSign
        '
        Me.KmlModelLongitudeSign.Location = New System.Drawing.Point(256, 48)
        Me.KmlModelLongitudeSign.Name = "KmlModelLongitudeSign"
        Me.KmlModelLongitudeSign.Size = New System.Drawing.Size(32, 24)
        Me.KmlModelLongitudeSign.TabIndex = 17
        Me.KmlModelLongitudeSign.Text = "W"
        '
        'KmlModelLatitudeSign
        '
        Me.KmlModelLatitudeSign.Location = New System.Drawing.Point(256, 16)
        Me.KmlModelLatitudeSign.Name = "KmlModelLatitudeSign"
        Me.KmlModelLatitudeSign.Size = New System.Drawing.Size(32, 24)
        Me.KmlModelLatitudeSign.TabIndex = 16
        Me.KmlModelLatitudeSign.Text = "S"
        '
        'KmlModelRoll
        '
        Me.KmlModelRoll.Location = New System.Drawing.Point(288, 144)
        Me.KmlModelRoll.Name = "KmlModelRoll"
        Me.KmlModelRoll.Size = New System.Drawing.Size(48, 20)
        Me.KmlModelRoll.TabIndex = 15
        '
        'KmlModelTilt
        '
        Me.KmlModelTilt.Location = New System.Drawing.Point(174, 144)
        Me.KmlModelTilt.Name = "KmlModelTilt"
        Me.KmlModelTilt.Size = New System.Drawing.Size(48, 20)
        Me.KmlModelTilt.TabIndex = 14
        '
        'KmlModelHeading
        '
        Me.KmlModelHeading.Location = New System.Drawing.Point(64, 144)
        Me.KmlModelHeading.Name = "KmlModelHeading"
        Me.KmlModelHeading.Size = New System.Drawing.Size(48, 20)
        Me.KmlModelHeading.TabIndex = 13
        '
        'KmlModelAltitude
        '
        Me.KmlModelAltitude.Location = New System.Drawing.Point(64, 80)
        Me.KmlModelAltitude.Name = "KmlModelAltitude"
        Me.KmlModelAltitude.Size = New System.Drawing.Size(48, 20)
        Me.KmlModelAltitude.TabIndex = 12
        '
        'KmlModelLongitudeSeconds
        '
        Me.KmlModelLongitudeSeconds.Location = New System.Drawing.Point(176, 48)
        Me.KmlModelLongitudeSeconds.Name = "KmlModelLongitudeSeconds"
        Me.KmlModelLongitudeSeconds.Size = New System.Drawing.Size(72, 20)
        Me.KmlModelLongitudeSeconds.TabIndex = 11
        '
        'KmlModelLongitudeMinutes
        '
        Me.KmlModelLongitudeMinutes.Location = New System.Drawing.Point(120, 48)
        Me.KmlModelLongitudeMinutes.Name = "KmlModelLongitudeMinutes"
        Me.KmlModelLongitudeMinutes.Size = New System.Drawing.Size(48, 20)
        Me.KmlModelLongitudeMinutes.TabIndex = 10
        '
        'KmlModelLongitudeDegrees
        '
        Me.KmlModelLongitudeDegrees.Location = New System.Drawing.Point(64, 48)
        Me.KmlModelLongitudeDegrees.Name = "KmlModelLongitudeDegrees"
        Me.KmlModelLongitudeDegrees.Size = New System.Drawing.Size(48, 20)
        Me.KmlModelLongitudeDegrees.TabIndex = 9
        '
        'KmlModelLatitudeSeconds
        '
        Me.KmlModelLatitudeSeconds.Location = New System.Drawing.Point(176, 16)
        Me.KmlModelLatitudeSeconds.Name = "KmlModelLatitudeSeconds"
        Me.KmlModelLatitudeSeconds.Size = New System.Drawing.Size(72, 20)
        Me.KmlModelLatitudeSeconds.TabIndex = 8
        '
        'KmlModelLatitudeMinutes
        '
        Me.KmlModelLatitudeMinutes.Location = New System.Drawing.Point(120, 16)
        Me.KmlModelLatitudeMinutes.Name = "KmlModelLatitudeMinutes"
        Me.KmlModelLatitudeMinutes.Size = New System.Drawing.Size(48, 20)
        Me.KmlModelLatitudeMinutes.TabIndex = 7
        '
        'KmlModelLatitudeDegrees
        '
        Me.KmlModelLatitudeDegrees.Location = New System.Drawing.Point(64, 16)
        Me.KmlModelLatitudeDegrees.Name = "KmlModelLatitudeDegrees"
        Me.KmlModelLatitudeDegrees.Size = New System.Drawing.Size(48, 20)
        Me.KmlModelLatitudeDegrees.TabIndex = 6
        '
        'Label150
        '
        Me.Label150.Location = New System.Drawing.Point(248, 144)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(32, 23)
        Me.Label150.TabIndex = 5
        Me.Label150.Text = "Roll"
        '
        'Label151
        '
        Me.Label151.Location = New System.Drawing.Point(144, 144)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(24, 23)
        Me.Label151.TabIndex = 4
        Me.Label151.Text = "Tilt"
        '
        'Label152
        '
        Me.Label152.Location = New System.Drawing.Point(8, 144)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(48, 23)
        Me.Label152.TabIndex = 3
        Me.Label152.Text = "Heading"
        '
        'Label153
        '
        Me.Label153.Location = New System.Drawing.Point(8, 80)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(48, 23)
        Me.Label153.TabIndex = 2
        Me.Label153.Text = "Altitude"
        '
        'Label154
        '
        Me.Label154.Location = New System.Drawing.Point(8, 48)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(56, 23)
        Me.Label154.TabIndex = 1
        Me.Label154.Text = "Longitude"
        '
        'Label155
        '
        Me.Label155.Location = New System.Drawing.Point(8, 16)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(48, 23)
        Me.Label155.TabIndex = 0
        Me.Label155.Text = "Latitude"
        '
        'GroupBox93
        '
        Me.GroupBox93.Controls.Add(Me.KmlLookAtAltitudeMode)
        Me.GroupBox93.Controls.Add(Me.KmlLookAtLongitudeSign)
        Me.GroupBox93.Controls.Add(Me.KmlLookAtLatitudeSign)
        Me.GroupBox93.Controls.Add(Me.KmlLookAtRange)
        Me.GroupBox93.Controls.Add(Me.KmlLookAtTilt)
        Me.GroupBox93.Controls.Add(Me.KmlLookAtHeading)
    End Sub

#End Region

End Class

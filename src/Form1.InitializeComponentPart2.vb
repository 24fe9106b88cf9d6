Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " InitializeComponent() part 2 "

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.KmlModelLongitudeMinutes = New System.Windows.Forms.TextBox()
        Me.KmlModelLongitudeDegrees = New System.Windows.Forms.TextBox()
        Me.KmlModelLatitudeSeconds = New System.Windows.Forms.TextBox()
        Me.KmlModelLatitudeMinutes = New System.Windows.Forms.TextBox()
        Me.KmlModelLatitudeDegrees = New System.Windows.Forms.TextBox()
        Me.Label150 = New System.Windows.Forms.Label()
        Me.Label151 = New System.Windows.Forms.Label()
        Me.Label152 = New System.Windows.Forms.Label()
        Me.Label153 = New System.Windows.Forms.Label()
        Me.Label154 = New System.Windows.Forms.Label()
        Me.Label155 = New System.Windows.Forms.Label()
        Me.GroupBox93 = New System.Windows.Forms.GroupBox()
        Me.KmlLookAtAltitudeMode = New System.Windows.Forms.ComboBox()
        Me.KmlLookAtLongitudeSign = New System.Windows.Forms.CheckBox()
        Me.KmlLookAtLatitudeSign = New System.Windows.Forms.CheckBox()
        Me.KmlLookAtRange = New System.Windows.Forms.TextBox()
        Me.KmlLookAtTilt = New System.Windows.Forms.TextBox()
        Me.KmlLookAtHeading = New System.Windows.Forms.TextBox()
        Me.KmlLookAtAltitude = New System.Windows.Forms.TextBox()
        Me.KmlLookAtLongitudeSeconds = New System.Windows.Forms.TextBox()
        Me.KmlLookAtLongitudeMinutes = New System.Windows.Forms.TextBox()
        Me.KmlLookAtLongitudeDegrees = New System.Windows.Forms.TextBox()
        Me.KmlLookAtLatitudeSeconds = New System.Windows.Forms.TextBox()
        Me.KmlLookAtLatitudeMinutes = New System.Windows.Forms.TextBox()
        Me.KmlLookAtLatitudeDegrees = New System.Windows.Forms.TextBox()
        Me.Label149 = New System.Windows.Forms.Label()
        Me.Label148 = New System.Windows.Forms.Label()
        Me.Label147 = New System.Windows.Forms.Label()
        Me.Label146 = New System.Windows.Forms.Label()
        Me.Label145 = New System.Windows.Forms.Label()
        Me.Label144 = New System.Windows.Forms.Label()
        Me.GroupBox92 = New System.Windows.Forms.GroupBox()
        Me.KmlPlacemarkDescription = New System.Windows.Forms.TextBox()
        Me.KmlPlacemarkName = New System.Windows.Forms.TextBox()
        Me.Label142 = New System.Windows.Forms.Label()
        Me.Label143 = New System.Windows.Forms.Label()
        Me.GroupBox79 = New System.Windows.Forms.GroupBox()
        Me.KmlFolderDescription = New System.Windows.Forms.TextBox()
        Me.KmlFolderName = New System.Windows.Forms.TextBox()
        Me.Label141 = New System.Windows.Forms.Label()
        Me.Label140 = New System.Windows.Forms.Label()
        Me.ViewPanel = New System.Windows.Forms.Panel()
        Me.GroupBox101 = New System.Windows.Forms.GroupBox()
        Me.NewEmbeddedName = New System.Windows.Forms.TextBox()
        Me.RenameEmbeddedTextures = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPageRead.SuspendLayout()
        Me.GroupBox95.SuspendLayout()
        Me.GroupBox84.SuspendLayout()
        Me.GroupBox83.SuspendLayout()
        Me.GroupBox78.SuspendLayout()
        Me.GroupBox76.SuspendLayout()
        Me.GroupBox75.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPageBitmap.SuspendLayout()
        Me.GroupBox82.SuspendLayout()
        CType(Me.OglSnapshot_Image, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox80.SuspendLayout()
        Me.BitmapTo3D_Group.SuspendLayout()
        Me.TabPageWrite.SuspendLayout()
        Me.GroupBox99.SuspendLayout()
        Me.GroupBox98.SuspendLayout()
        Me.GroupBox97.SuspendLayout()
        Me.GroupBox81.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.TabPageText.SuspendLayout()
        Me.GroupBox100.SuspendLayout()
        Me.GroupBox96.SuspendLayout()
        Me.GroupBox35.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.TabPageEdit.SuspendLayout()
        Me.GroupBox51.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.GroupBox33.SuspendLayout()
        Me.GroupBox32.SuspendLayout()
        Me.GroupBox31.SuspendLayout()
        Me.GroupBox30.SuspendLayout()
        Me.GroupBox29.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        Me.GroupBox34.SuspendLayout()
        Me.TabPageKerkythea.SuspendLayout()
        Me.GroupBox67.SuspendLayout()
        Me.GroupBox74.SuspendLayout()
        Me.GroupBox71.SuspendLayout()
        Me.GroupBox66.SuspendLayout()
        Me.GroupBox73.SuspendLayout()
        Me.GroupBox70.SuspendLayout()
        Me.GroupBox65.SuspendLayout()
        Me.GroupBox72.SuspendLayout()
        Me.GroupBox69.SuspendLayout()
        Me.GroupBox68.SuspendLayout()
        Me.TabPageConvert1.SuspendLayout()
        Me.GroupBox41.SuspendLayout()
        Me.GroupBox42.SuspendLayout()
        Me.GroupBox40.SuspendLayout()
        Me.GroupBox39.SuspendLayout()
        Me.GroupBox38.SuspendLayout()
        Me.GroupBox37.SuspendLayout()
        Me.GroupBox36.SuspendLayout()
        Me.TabPageObject.SuspendLayout()
        Me.GroupBox77.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabPageView.SuspendLayout()
        Me.GroupBox50.SuspendLayout()
        Me.GroupBox44.SuspendLayout()
        Me.GroupBox43.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox45.SuspendLayout()
        Me.TabPageTransfer.SuspendLayout()
        Me.GroupBox85.SuspendLayout()
        Me.GroupBox88.SuspendLayout()
        Me.GroupBox87.SuspendLayout()
        Me.GroupBox86.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.TabPageDefault.SuspendLayout()
        Me.GroupBox90.SuspendLayout()
        Me.GroupBox91.SuspendLayout()
        Me.GroupBox89.SuspendLayout()
        Me.TabPageExtrude2D.SuspendLayout()
        Me.GroupBox49.SuspendLayout()
        Me.GroupBox48.SuspendLayout()
        Me.GroupBox47.SuspendLayout()
        Me.GroupBox46.SuspendLayout()
        Me.TabPageAlign.SuspendLayout()
        Me.TabPageXYZ.SuspendLayout()
        Me.GroupBox63.SuspendLayout()
        Me.GroupBox64.SuspendLayout()
        Me.GroupBox62.SuspendLayout()
        Me.GroupBox61.SuspendLayout()
        Me.GroupBox58.SuspendLayout()
        Me.GroupBox60.SuspendLayout()
        Me.GroupBox59.SuspendLayout()
        Me.GroupBox57.SuspendLayout()
        Me.GroupBox56.SuspendLayout()
        Me.GroupBox55.SuspendLayout()
        Me.GroupBox54.SuspendLayout()
        Me.GroupBox53.SuspendLayout()
        Me.GroupBox52.SuspendLayout()
        Me.TabPageDem.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.TabPageKml.SuspendLayout()
        Me.GroupBox94.SuspendLayout()
        Me.GroupBox93.SuspendLayout()
        Me.GroupBox92.SuspendLayout()
        Me.GroupBox79.SuspendLayout()
        Me.GroupBox101.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPageRead)
        Me.TabControl1.Controls.Add(Me.TabPageBitmap)
        Me.TabControl1.Controls.Add(Me.TabPageWrite)
        Me.TabControl1.Controls.Add(Me.TabPageText)
        Me.TabControl1.Controls.Add(Me.TabPageEdit)
        Me.TabControl1.Controls.Add(Me.TabPageKerkythea)
        Me.TabControl1.Controls.Add(Me.TabPageConvert1)
        Me.TabControl1.Controls.Add(Me.TabPageObject)
        Me.TabControl1.Controls.Add(Me.TabPageView)
        Me.TabControl1.Controls.Add(Me.TabPageTransfer)
        Me.TabControl1.Controls.Add(Me.TabPageDefault)
        Me.TabControl1.Controls.Add(Me.TabPageExtrude2D)
        Me.TabControl1.Controls.Add(Me.TabPageAlign)
        Me.TabControl1.Controls.Add(Me.TabPageXYZ)
        Me.TabControl1.Controls.Add(Me.TabPageDem)
        Me.TabControl1.Controls.Add(Me.TabPageKml)
        Me.TabControl1.Location = New System.Drawing.Point(640, 8)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(416, 868)
        Me.TabControl1.TabIndex = 0
        '
        'TabPageRead
        '
        Me.TabPageRead.Controls.Add(Me.VrmlMiterJointExtrusion)
        Me.TabPageRead.Controls.Add(Me.KmzInputModelFactors)
        Me.TabPageRead.Controls.Add(Me.CheckFixTransparencies)
        Me.TabPageRead.Controls.Add(Me.ShowDebugStopMessages)
        Me.TabPageRead.Controls.Add(Me.GroupBox95)
        Me.TabPageRead.Controls.Add(Me.AlwaysShowCameraCursor)
        Me.TabPageRead.Controls.Add(Me.GrabKeyboardFocus)
        Me.TabPageRead.Controls.Add(Me.GroupBox84)
        Me.TabPageRead.Controls.Add(Me.GroupBox83)
        Me.TabPageRead.Controls.Add(Me.TextureSearch)
        Me.TabPageRead.Controls.Add(Me.ReadAndRotateFile)
        Me.TabPageRead.Controls.Add(Me.GroupBox78)
        Me.TabPageRead.Controls.Add(Me.GroupBox76)
        Me.TabPageRead.Controls.Add(Me.GroupBox75)
        Me.TabPageRead.Controls.Add(Me.VrmlByChiefArchitect)
        Me.TabPageRead.Controls.Add(Me.RemoveVertices)
        Me.TabPageRead.Controls.Add(Me.Panel2)
        Me.TabPageRead.Controls.Add(Me.TextureMatch)
        Me.TabPageRead.Controls.Add(Me.ShowSecurity)
        Me.TabPageRead.Controls.Add(Me.BufferRead)
        Me.TabPageRead.Controls.Add(Me.Read)
        Me.TabPageRead.Controls.Add(Me.ShowReadMessages)
        Me.TabPageRead.Controls.Add(Me.RemoveFaces)
        Me.TabPageRead.Controls.Add(Me.GroupBox1)
        Me.TabPageRead.Location = New System.Drawing.Point(4, 40)
        Me.TabPageRead.Name = "TabPageRead"
        Me.TabPageRead.Size = New System.Drawing.Size(408, 824)
        Me.TabPageRead.TabIndex = 0
        Me.TabPageRead.Text = "Read"
        '
        'VrmlMiterJointExtrusion
        '
        Me.VrmlMiterJointExtrusion.AutoSize = True
        Me.VrmlMiterJointExtrusion.Location = New System.Drawing.Point(8, 262)
        Me.VrmlMiterJointExtrusion.Name = "VrmlMiterJointExtrusion"
        Me.VrmlMiterJointExtrusion.Size = New System.Drawing.Size(153, 17)
        Me.VrmlMiterJointExtrusion.TabIndex = 25
        Me.VrmlMiterJointExtrusion.Text = "VRML Miter Joint Extrusion"
        Me.VrmlMiterJointExtrusion.UseVisualStyleBackColor = True
        '
        'KmzInputModelFactors
        '
        Me.KmzInputModelFactors.AutoSize = True
        Me.KmzInputModelFactors.Location = New System.Drawing.Point(8, 239)
        Me.KmzInputModelFactors.Name = "KmzInputModelFactors"
        Me.KmzInputModelFactors.Size = New System.Drawing.Size(168, 17)
        Me.KmzInputModelFactors.TabIndex = 24
        Me.KmzInputModelFactors.Text = "Use KMZ Input Model Factors"
        Me.KmzInputModelFactors.UseVisualStyleBackColor = True
        '
        'CheckFixTransparencies
        '
        Me.CheckFixTransparencies.AutoSize = True
        Me.CheckFixTransparencies.Location = New System.Drawing.Point(8, 216)
        Me.CheckFixTransparencies.Name = "CheckFixTransparencies"
        Me.CheckFixTransparencies.Size = New System.Drawing.Size(224, 17)
        Me.CheckFixTransparencies.TabIndex = 23
        Me.CheckFixTransparencies.Text = "Invert Transparencies if all are transparent"
        Me.CheckFixTransparencies.UseVisualStyleBackColor = True
        '
        'ShowDebugStopMessages
        '
        Me.ShowDebugStopMessages.AutoSize = True
        Me.ShowDebugStopMessages.Location = New System.Drawing.Point(168, 190)
        Me.ShowDebugStopMessages.Name = "ShowDebugStopMessages"
        Me.ShowDebugStopMessages.Size = New System.Drawing.Size(164, 17)
        Me.ShowDebugStopMessages.TabIndex = 22
        Me.ShowDebugStopMessages.Text = "Show Debug Stop Messages"
        Me.ShowDebugStopMessages.UseVisualStyleBackColor = True
        '
        'GroupBox95
        '
        Me.GroupBox95.Controls.Add(Me.RotateCameraSimulateStop)
        Me.GroupBox95.Controls.Add(Me.RotateCameraSimulateStart)
        Me.GroupBox95.Controls.Add(Me.Label158)
        Me.GroupBox95.Controls.Add(Me.Label157)
        Me.GroupBox95.Controls.Add(Me.RotateCameraSimulateSeconds)
        Me.GroupBox95.Controls.Add(Me.RotateCameraSimulateY)
        Me.GroupBox95.Controls.Add(Me.RotateCameraSimulateX)
        Me.GroupBox95.Controls.Add(Me.Label156)
        Me.GroupBox95.Location = New System.Drawing.Point(8, 717)
        Me.GroupBox95.Name = "GroupBox95"
        Me.GroupBox95.Size = New System.Drawing.Size(272, 80)
        Me.GroupBox95.TabIndex = 21
        Me.GroupBox95.TabStop = False
        Me.GroupBox95.Text = "Rotate Camera With Mouse Simulation"
        '
        'RotateCameraSimulateStop
        '
        Me.RotateCameraSimulateStop.Location = New System.Drawing.Point(208, 48)
        Me.RotateCameraSimulateStop.Name = "RotateCameraSimulateStop"
        Me.RotateCameraSimulateStop.Size = New System.Drawing.Size(48, 23)
        Me.RotateCameraSimulateStop.TabIndex = 7
        Me.RotateCameraSimulateStop.Text = "Stop"
        '
        'RotateCameraSimulateStart
        '
        Me.RotateCameraSimulateStart.Location = New System.Drawing.Point(144, 48)
        Me.RotateCameraSimulateStart.Name = "RotateCameraSimulateStart"
        Me.RotateCameraSimulateStart.Size = New System.Drawing.Size(48, 23)
        Me.RotateCameraSimulateStart.TabIndex = 6
        Me.RotateCameraSimulateStart.Text = "Start"
        '
        'Label158
        '
        Me.Label158.Location = New System.Drawing.Point(8, 48)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(48, 23)
        Me.Label158.TabIndex = 5
        Me.Label158.Text = "Seconds"
        '
        'Label157
        '
        Me.Label157.Location = New System.Drawing.Point(136, 16)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(16, 23)
        Me.Label157.TabIndex = 4
        Me.Label157.Text = "Y"
        '
        'RotateCameraSimulateSeconds
        '
        Me.RotateCameraSimulateSeconds.Location = New System.Drawing.Point(64, 48)
        Me.RotateCameraSimulateSeconds.Name = "RotateCameraSimulateSeconds"
        Me.RotateCameraSimulateSeconds.Size = New System.Drawing.Size(56, 20)
        Me.RotateCameraSimulateSeconds.TabIndex = 3
        '
        'RotateCameraSimulateY
        '
        Me.RotateCameraSimulateY.Location = New System.Drawing.Point(160, 16)
        Me.RotateCameraSimulateY.Name = "RotateCameraSimulateY"
        Me.RotateCameraSimulateY.Size = New System.Drawing.Size(56, 20)
        Me.RotateCameraSimulateY.TabIndex = 2
        '
        'RotateCameraSimulateX
        '
        Me.RotateCameraSimulateX.Location = New System.Drawing.Point(64, 16)
        Me.RotateCameraSimulateX.Name = "RotateCameraSimulateX"
        Me.RotateCameraSimulateX.Size = New System.Drawing.Size(56, 20)
        Me.RotateCameraSimulateX.TabIndex = 1
        '
        'Label156
        '
        Me.Label156.Location = New System.Drawing.Point(8, 16)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(56, 23)
        Me.Label156.TabIndex = 0
        Me.Label156.Text = "Pixels:  X"
        '
        'AlwaysShowCameraCursor
        '
        Me.AlwaysShowCameraCursor.Location = New System.Drawing.Point(192, 490)
        Me.AlwaysShowCameraCursor.Name = "AlwaysShowCameraCursor"
        Me.AlwaysShowCameraCursor.Size = New System.Drawing.Size(176, 24)
        Me.AlwaysShowCameraCursor.TabIndex = 20
        Me.AlwaysShowCameraCursor.Text = "Always Show Camera Cursor"
        '
        'GrabKeyboardFocus
        '
        Me.GrabKeyboardFocus.Location = New System.Drawing.Point(190, 442)
        Me.GrabKeyboardFocus.Name = "GrabKeyboardFocus"
        Me.GrabKeyboardFocus.Size = New System.Drawing.Size(136, 24)
        Me.GrabKeyboardFocus.TabIndex = 19
        Me.GrabKeyboardFocus.Text = "Grab Keyboard Focus"
        '
        'GroupBox84
        '
        Me.GroupBox84.Controls.Add(Me.RevolveCameraStop)
        Me.GroupBox84.Controls.Add(Me.RevolveCameraStart)
        Me.GroupBox84.Controls.Add(Me.RevolveCameraSeconds)
        Me.GroupBox84.Controls.Add(Me.Label122)
        Me.GroupBox84.Controls.Add(Me.RevolveCameraZ)
        Me.GroupBox84.Controls.Add(Me.Label121)
        Me.GroupBox84.Controls.Add(Me.RevolveCameraY)
        Me.GroupBox84.Controls.Add(Me.Label120)
        Me.GroupBox84.Controls.Add(Me.RevolveCameraX)
        Me.GroupBox84.Controls.Add(Me.Label119)
        Me.GroupBox84.Location = New System.Drawing.Point(8, 621)
        Me.GroupBox84.Name = "GroupBox84"
        Me.GroupBox84.Size = New System.Drawing.Size(272, 80)
        Me.GroupBox84.TabIndex = 18
        Me.GroupBox84.TabStop = False
        Me.GroupBox84.Text = "Revolve Camera"
        '
        'RevolveCameraStop
        '
        Me.RevolveCameraStop.Location = New System.Drawing.Point(216, 48)
        Me.RevolveCameraStop.Name = "RevolveCameraStop"
        Me.RevolveCameraStop.Size = New System.Drawing.Size(40, 23)
        Me.RevolveCameraStop.TabIndex = 9
        Me.RevolveCameraStop.Text = "Stop"
        '
        'RevolveCameraStart
        '
        Me.RevolveCameraStart.Location = New System.Drawing.Point(152, 48)
        Me.RevolveCameraStart.Name = "RevolveCameraStart"
        Me.RevolveCameraStart.Size = New System.Drawing.Size(40, 23)
        Me.RevolveCameraStart.TabIndex = 8
        Me.RevolveCameraStart.Text = "Start"
        '
        'RevolveCameraSeconds
        '
        Me.RevolveCameraSeconds.Location = New System.Drawing.Point(64, 48)
        Me.RevolveCameraSeconds.Name = "RevolveCameraSeconds"
        Me.RevolveCameraSeconds.Size = New System.Drawing.Size(56, 20)
        Me.RevolveCameraSeconds.TabIndex = 7
        '
        'Label122
        '
        Me.Label122.Location = New System.Drawing.Point(8, 48)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(56, 23)
        Me.Label122.TabIndex = 6
        Me.Label122.Text = "Seconds"
        '
        'RevolveCameraZ
        '
        Me.RevolveCameraZ.Location = New System.Drawing.Point(200, 16)
        Me.RevolveCameraZ.Name = "RevolveCameraZ"
        Me.RevolveCameraZ.Size = New System.Drawing.Size(56, 20)
        Me.RevolveCameraZ.TabIndex = 5
        '
        'Label121
        '
        Me.Label121.Location = New System.Drawing.Point(184, 16)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(16, 23)
        Me.Label121.TabIndex = 4
        Me.Label121.Text = "Z"
        '
        'RevolveCameraY
        '
        Me.RevolveCameraY.Location = New System.Drawing.Point(112, 16)
        Me.RevolveCameraY.Name = "RevolveCameraY"
        Me.RevolveCameraY.Size = New System.Drawing.Size(56, 20)
        Me.RevolveCameraY.TabIndex = 3
        '
        'Label120
        '
        Me.Label120.Location = New System.Drawing.Point(96, 16)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(16, 23)
        Me.Label120.TabIndex = 2
        Me.Label120.Text = "Y"
        '
        'RevolveCameraX
        '
        Me.RevolveCameraX.Location = New System.Drawing.Point(24, 16)
        Me.RevolveCameraX.Name = "RevolveCameraX"
        Me.RevolveCameraX.Size = New System.Drawing.Size(56, 20)
        Me.RevolveCameraX.TabIndex = 1
        '
        'Label119
        '
        Me.Label119.Location = New System.Drawing.Point(8, 16)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(16, 23)
        Me.Label119.TabIndex = 0
        Me.Label119.Text = "X"
        '
        'GroupBox83
        '
        Me.GroupBox83.Controls.Add(Me.PauseAtOglSnapshotMsg)
        Me.GroupBox83.Controls.Add(Me.HideStatusbar)
        Me.GroupBox83.Controls.Add(Me.ShowStatusbar)
        Me.GroupBox83.Controls.Add(Me.DisplayOglDebugMsgs)
        Me.GroupBox83.Location = New System.Drawing.Point(8, 520)
        Me.GroupBox83.Name = "GroupBox83"
        Me.GroupBox83.Size = New System.Drawing.Size(226, 95)
        Me.GroupBox83.TabIndex = 17
        Me.GroupBox83.TabStop = False
        '
        'PauseAtOglSnapshotMsg
        '
        Me.PauseAtOglSnapshotMsg.AutoSize = True
        Me.PauseAtOglSnapshotMsg.Location = New System.Drawing.Point(8, 33)
        Me.PauseAtOglSnapshotMsg.Name = "PauseAtOglSnapshotMsg"
        Me.PauseAtOglSnapshotMsg.Size = New System.Drawing.Size(206, 17)
        Me.PauseAtOglSnapshotMsg.TabIndex = 3
        Me.PauseAtOglSnapshotMsg.Text = "Pause At OpenGL Snapshot Message"
        Me.PauseAtOglSnapshotMsg.UseVisualStyleBackColor = True
        '
        'HideStatusbar
        '
        Me.HideStatusbar.Location = New System.Drawing.Point(108, 56)
        Me.HideStatusbar.Name = "HideStatusbar"
        Me.HideStatusbar.Size = New System.Drawing.Size(88, 23)
        Me.HideStatusbar.TabIndex = 2
        Me.HideStatusbar.Text = "Hide Statusbar"
        '
        'ShowStatusbar
        '
        Me.ShowStatusbar.Location = New System.Drawing.Point(4, 56)
        Me.ShowStatusbar.Name = "ShowStatusbar"
        Me.ShowStatusbar.Size = New System.Drawing.Size(96, 23)
        Me.ShowStatusbar.TabIndex = 1
        Me.ShowStatusbar.Text = "Show Statusbar"
        '
        'DisplayOglDebugMsgs
        '
        Me.DisplayOglDebugMsgs.Location = New System.Drawing.Point(8, 8)
        Me.DisplayOglDebugMsgs.Name = "DisplayOglDebugMsgs"
        Me.DisplayOglDebugMsgs.Size = New System.Drawing.Size(200, 24)
        Me.DisplayOglDebugMsgs.TabIndex = 0
        Me.DisplayOglDebugMsgs.Text = "Display OpenGL Debug Messages"
        '
        'TextureSearch
        '
        Me.TextureSearch.Location = New System.Drawing.Point(8, 136)
        Me.TextureSearch.Name = "TextureSearch"
        Me.TextureSearch.Size = New System.Drawing.Size(152, 24)
        Me.TextureSearch.TabIndex = 16
        Me.TextureSearch.Text = "Texture Search Message"
        '
        'ReadAndRotateFile
        '
        Me.ReadAndRotateFile.Location = New System.Drawing.Point(256, 292)
        Me.ReadAndRotateFile.Name = "ReadAndRotateFile"
        Me.ReadAndRotateFile.Size = New System.Drawing.Size(104, 23)
        Me.ReadAndRotateFile.TabIndex = 15
        Me.ReadAndRotateFile.Text = "Read And Rotate"
        '
        'GroupBox78
        '
        Me.GroupBox78.Controls.Add(Me.SelectBackgroundImage)
        Me.GroupBox78.Controls.Add(Me.DisplayBackgroundImage)
        Me.GroupBox78.Location = New System.Drawing.Point(8, 442)
        Me.GroupBox78.Name = "GroupBox78"
        Me.GroupBox78.Size = New System.Drawing.Size(176, 72)
        Me.GroupBox78.TabIndex = 14
        Me.GroupBox78.TabStop = False
        Me.GroupBox78.Text = "OpenGL Background"
        '
        'SelectBackgroundImage
        '
        Me.SelectBackgroundImage.Location = New System.Drawing.Point(8, 40)
        Me.SelectBackgroundImage.Name = "SelectBackgroundImage"
        Me.SelectBackgroundImage.Size = New System.Drawing.Size(160, 23)
        Me.SelectBackgroundImage.TabIndex = 1
        Me.SelectBackgroundImage.Text = "Select Background Image"
        '
        'DisplayBackgroundImage
        '
        Me.DisplayBackgroundImage.Location = New System.Drawing.Point(8, 16)
        Me.DisplayBackgroundImage.Name = "DisplayBackgroundImage"
        Me.DisplayBackgroundImage.Size = New System.Drawing.Size(160, 24)
        Me.DisplayBackgroundImage.TabIndex = 0
        Me.DisplayBackgroundImage.Text = "Display Background Image"
        '
        'GroupBox76
        '
        Me.GroupBox76.Controls.Add(Me.DxfTextExtruded)
        Me.GroupBox76.Controls.Add(Me.DxfTextFlat)
        Me.GroupBox76.Controls.Add(Me.DxfTextNo)
        Me.GroupBox76.Location = New System.Drawing.Point(166, 64)
        Me.GroupBox76.Name = "GroupBox76"
        Me.GroupBox76.Size = New System.Drawing.Size(112, 96)
        Me.GroupBox76.TabIndex = 13
        Me.GroupBox76.TabStop = False
        Me.GroupBox76.Text = "DXF"
        '
        'DxfTextExtruded
        '
        Me.DxfTextExtruded.Location = New System.Drawing.Point(8, 64)
        Me.DxfTextExtruded.Name = "DxfTextExtruded"
        Me.DxfTextExtruded.Size = New System.Drawing.Size(96, 24)
        Me.DxfTextExtruded.TabIndex = 2
        Me.DxfTextExtruded.Text = "Extruded Text"
        '
        'DxfTextFlat
        '
        Me.DxfTextFlat.Location = New System.Drawing.Point(8, 40)
        Me.DxfTextFlat.Name = "DxfTextFlat"
        Me.DxfTextFlat.Size = New System.Drawing.Size(72, 24)
        Me.DxfTextFlat.TabIndex = 1
        Me.DxfTextFlat.Text = "Flat Text"
        '
        'DxfTextNo
        '
        Me.DxfTextNo.Location = New System.Drawing.Point(8, 16)
        Me.DxfTextNo.Name = "DxfTextNo"
        Me.DxfTextNo.Size = New System.Drawing.Size(64, 24)
        Me.DxfTextNo.TabIndex = 0
        Me.DxfTextNo.Text = "No Text"
        '
        'GroupBox75
        '
        Me.GroupBox75.Controls.Add(Me.VrmlTextExtruded)
        Me.GroupBox75.Controls.Add(Me.VrmlTextFlat)
        Me.GroupBox75.Controls.Add(Me.VrmlTextNo)
        Me.GroupBox75.Location = New System.Drawing.Point(288, 64)
        Me.GroupBox75.Name = "GroupBox75"
        Me.GroupBox75.Size = New System.Drawing.Size(112, 96)
        Me.GroupBox75.TabIndex = 12
        Me.GroupBox75.TabStop = False
        Me.GroupBox75.Text = "VRML 2 (97)"
        '
        'VrmlTextExtruded
        '
        Me.VrmlTextExtruded.Location = New System.Drawing.Point(8, 64)
        Me.VrmlTextExtruded.Name = "VrmlTextExtruded"
        Me.VrmlTextExtruded.Size = New System.Drawing.Size(96, 24)
        Me.VrmlTextExtruded.TabIndex = 2
        Me.VrmlTextExtruded.Text = "Extruded Text"
        '
        'VrmlTextFlat
        '
        Me.VrmlTextFlat.Location = New System.Drawing.Point(8, 40)
        Me.VrmlTextFlat.Name = "VrmlTextFlat"
        Me.VrmlTextFlat.Size = New System.Drawing.Size(72, 24)
        Me.VrmlTextFlat.TabIndex = 1
        Me.VrmlTextFlat.Text = "Flat Text"
        '
        'VrmlTextNo
        '
        Me.VrmlTextNo.Location = New System.Drawing.Point(8, 16)
        Me.VrmlTextNo.Name = "VrmlTextNo"
        Me.VrmlTextNo.Size = New System.Drawing.Size(64, 24)
        Me.VrmlTextNo.TabIndex = 0
        Me.VrmlTextNo.Text = "No Text"
        '
        'VrmlByChiefArchitect
        '
        Me.VrmlByChiefArchitect.Location = New System.Drawing.Point(8, 186)
        Me.VrmlByChiefArchitect.Name = "VrmlByChiefArchitect"
        Me.VrmlByChiefArchitect.Size = New System.Drawing.Size(152, 24)
        Me.VrmlByChiefArchitect.TabIndex = 11
        Me.VrmlByChiefArchitect.Text = "VRML By Chief Architect"
        '
        'RemoveVertices
        '
        Me.RemoveVertices.Location = New System.Drawing.Point(8, 64)
        Me.RemoveVertices.Name = "RemoveVertices"
        Me.RemoveVertices.Size = New System.Drawing.Size(168, 24)
        Me.RemoveVertices.TabIndex = 10
        Me.RemoveVertices.Text = "Remove Duplicate Vertices"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.DxfRed)
        Me.Panel2.Controls.Add(Me.Blue)
        Me.Panel2.Controls.Add(Me.Label41)
        Me.Panel2.Controls.Add(Me.Green)
        Me.Panel2.Controls.Add(Me.DxfGreen)
        Me.Panel2.Controls.Add(Me.Label40)
        Me.Panel2.Controls.Add(Me.Red)
        Me.Panel2.Controls.Add(Me.DxfPen)
        Me.Panel2.Controls.Add(Me.DxfBlue)
        Me.Panel2.Controls.Add(Me.Label39)
        Me.Panel2.Controls.Add(Me.ColorPicker)
        Me.Panel2.Controls.Add(Me.GetDxfPen)
        Me.Panel2.Location = New System.Drawing.Point(8, 321)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(240, 104)
        Me.Panel2.TabIndex = 9
        '
        'DxfRed
        '
        Me.DxfRed.Location = New System.Drawing.Point(88, 72)
        Me.DxfRed.Name = "DxfRed"
        Me.DxfRed.ReadOnly = True
        Me.DxfRed.Size = New System.Drawing.Size(38, 20)
        Me.DxfRed.TabIndex = 21
        '
        'Blue
        '
        Me.Blue.Location = New System.Drawing.Point(154, 8)
        Me.Blue.Name = "Blue"
        Me.Blue.Size = New System.Drawing.Size(48, 20)
        Me.Blue.TabIndex = 15
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(2, 72)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(80, 16)
        Me.Label41.TabIndex = 20
        Me.Label41.Text = "DXF Pen RGB"
        '
        'Green
        '
        Me.Green.Location = New System.Drawing.Point(98, 8)
        Me.Green.Name = "Green"
        Me.Green.Size = New System.Drawing.Size(48, 20)
        Me.Green.TabIndex = 14
        '
        'DxfGreen
        '
        Me.DxfGreen.Location = New System.Drawing.Point(136, 72)
        Me.DxfGreen.Name = "DxfGreen"
        Me.DxfGreen.ReadOnly = True
        Me.DxfGreen.Size = New System.Drawing.Size(38, 20)
        Me.DxfGreen.TabIndex = 22
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(104, 40)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(56, 16)
        Me.Label40.TabIndex = 19
        Me.Label40.Text = "DXF Pen"
        '
        'Red
        '
        Me.Red.Location = New System.Drawing.Point(42, 8)
        Me.Red.Name = "Red"
        Me.Red.Size = New System.Drawing.Size(48, 20)
        Me.Red.TabIndex = 13
        '
        'DxfPen
        '
        Me.DxfPen.Location = New System.Drawing.Point(168, 40)
        Me.DxfPen.Name = "DxfPen"
        Me.DxfPen.ReadOnly = True
        Me.DxfPen.Size = New System.Drawing.Size(48, 20)
        Me.DxfPen.TabIndex = 18
        '
        'DxfBlue
        '
        Me.DxfBlue.Location = New System.Drawing.Point(184, 72)
        Me.DxfBlue.Name = "DxfBlue"
        Me.DxfBlue.ReadOnly = True
        Me.DxfBlue.Size = New System.Drawing.Size(38, 20)
        Me.DxfBlue.TabIndex = 23
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(2, 8)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(32, 16)
        Me.Label39.TabIndex = 12
        Me.Label39.Text = "RGB"
        '
        'ColorPicker
        '
        Me.ColorPicker.Image = CType(resources.GetObject("ColorPicker.Image"), System.Drawing.Image)
        Me.ColorPicker.Location = New System.Drawing.Point(202, 8)
        Me.ColorPicker.Name = "ColorPicker"
        Me.ColorPicker.Size = New System.Drawing.Size(24, 24)
        Me.ColorPicker.TabIndex = 16
        '
        'GetDxfPen
        '
        Me.GetDxfPen.Location = New System.Drawing.Point(2, 40)
        Me.GetDxfPen.Name = "GetDxfPen"
        Me.GetDxfPen.Size = New System.Drawing.Size(80, 23)
        Me.GetDxfPen.TabIndex = 17
        Me.GetDxfPen.Text = "Get DXF Pen"
        '
        'TextureMatch
        '
        Me.TextureMatch.Location = New System.Drawing.Point(8, 160)
        Me.TextureMatch.Name = "TextureMatch"
        Me.TextureMatch.Size = New System.Drawing.Size(104, 24)
        Me.TextureMatch.TabIndex = 8
        Me.TextureMatch.Text = "Texture Match"
        '
        'ShowSecurity
        '
        Me.ShowSecurity.Location = New System.Drawing.Point(280, 402)
        Me.ShowSecurity.Name = "ShowSecurity"
        Me.ShowSecurity.Size = New System.Drawing.Size(56, 23)
        Me.ShowSecurity.TabIndex = 7
        Me.ShowSecurity.Text = "Security"
        '
        'BufferRead
        '
        Me.BufferRead.Location = New System.Drawing.Point(80, 292)
        Me.BufferRead.Name = "BufferRead"
        Me.BufferRead.Size = New System.Drawing.Size(75, 23)
        Me.BufferRead.TabIndex = 6
        Me.BufferRead.Text = "Buffer Read"
        '
        'Read
        '
        Me.Read.Location = New System.Drawing.Point(8, 292)
        Me.Read.Name = "Read"
        Me.Read.Size = New System.Drawing.Size(48, 23)
        Me.Read.TabIndex = 5
        Me.Read.Text = "Read"
        '
        'ShowReadMessages
        '
        Me.ShowReadMessages.Location = New System.Drawing.Point(8, 112)
        Me.ShowReadMessages.Name = "ShowReadMessages"
        Me.ShowReadMessages.Size = New System.Drawing.Size(136, 24)
        Me.ShowReadMessages.TabIndex = 4
        Me.ShowReadMessages.Text = "Show Read Messages"
        '
        'RemoveFaces
        '
        Me.RemoveFaces.Location = New System.Drawing.Point(8, 88)
        Me.RemoveFaces.Name = "RemoveFaces"
        Me.RemoveFaces.Size = New System.Drawing.Size(152, 24)
        Me.RemoveFaces.TabIndex = 1
        Me.RemoveFaces.Text = "Remove Duplicate Faces"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.InCombo)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(256, 48)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "File Type"
        '
        'InCombo
        '
        Me.InCombo.Location = New System.Drawing.Point(8, 16)
        Me.InCombo.Name = "InCombo"
        Me.InCombo.Size = New System.Drawing.Size(240, 21)
        Me.InCombo.TabIndex = 0
        '
        'TabPageBitmap
        '
        Me.TabPageBitmap.Controls.Add(Me.GroupBox82)
        Me.TabPageBitmap.Controls.Add(Me.GroupBox80)
        Me.TabPageBitmap.Controls.Add(Me.BitmapTo3D_Group)
        Me.TabPageBitmap.Location = New System.Drawing.Point(4, 40)
        Me.TabPageBitmap.Name = "TabPageBitmap"
        Me.TabPageBitmap.Size = New System.Drawing.Size(408, 824)
        Me.TabPageBitmap.TabIndex = 14
        Me.TabPageBitmap.Text = "Bitmap"
        '
        'GroupBox82
        '
        Me.GroupBox82.Controls.Add(Me.OglSnapshot_Image)
        Me.GroupBox82.Controls.Add(Me.GetOglSnapshot)
        Me.GroupBox82.Location = New System.Drawing.Point(16, 432)
        Me.GroupBox82.Name = "GroupBox82"
        Me.GroupBox82.Size = New System.Drawing.Size(376, 304)
        Me.GroupBox82.TabIndex = 2
        Me.GroupBox82.TabStop = False
        Me.GroupBox82.Text = "Get OpenGL Snapshot"
        '
        'OglSnapshot_Image
        '
        Me.OglSnapshot_Image.Location = New System.Drawing.Point(16, 56)
        Me.OglSnapshot_Image.Name = "OglSnapshot_Image"
        Me.OglSnapshot_Image.Size = New System.Drawing.Size(336, 232)
        Me.OglSnapshot_Image.TabIndex = 3
        Me.OglSnapshot_Image.TabStop = False
        '
        'GetOglSnapshot
        '
        Me.GetOglSnapshot.Location = New System.Drawing.Point(112, 16)
        Me.GetOglSnapshot.Name = "GetOglSnapshot"
        Me.GetOglSnapshot.Size = New System.Drawing.Size(136, 23)
        Me.GetOglSnapshot.TabIndex = 1
        Me.GetOglSnapshot.Text = "Get OpenGL Snapshot"
        '
        'GroupBox80
        '
        Me.GroupBox80.Controls.Add(Me.Label117)
        Me.GroupBox80.Controls.Add(Me.Label116)
        Me.GroupBox80.Controls.Add(Me.Label115)
        Me.GroupBox80.Controls.Add(Me.Label114)
        Me.GroupBox80.Controls.Add(Me.BitmapToDem_Spacing)
        Me.GroupBox80.Controls.Add(Me.BitmapToDem_MinHeight)
        Me.GroupBox80.Controls.Add(Me.BitmapToDem_Multiplier2)
        Me.GroupBox80.Controls.Add(Me.BitmapToDem_Multiplier1)
        Me.GroupBox80.Controls.Add(Me.BitmapToDem_SeaLevel)
        Me.GroupBox80.Controls.Add(Me.BitmapToDem_SkipDlg)
        Me.GroupBox80.Location = New System.Drawing.Point(16, 224)
        Me.GroupBox80.Name = "GroupBox80"
        Me.GroupBox80.Size = New System.Drawing.Size(288, 200)
        Me.GroupBox80.TabIndex = 1
        Me.GroupBox80.TabStop = False
        Me.GroupBox80.Text = "Bitmap To Landscape"
        '
        'Label117
        '
        Me.Label117.Location = New System.Drawing.Point(120, 168)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(100, 23)
        Me.Label117.TabIndex = 9
        Me.Label117.Text = "X and Y Spacing"
        '
        'Label116
        '
        Me.Label116.Location = New System.Drawing.Point(120, 136)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(100, 23)
        Me.Label116.TabIndex = 8
        Me.Label116.Text = "Minimum Height"
        '
        'Label115
        '
        Me.Label115.Location = New System.Drawing.Point(120, 104)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(160, 23)
        Me.Label115.TabIndex = 7
        Me.Label115.Text = "Multiplier 2 (Above Sea Level)"
        '
        'Label114
        '
        Me.Label114.Location = New System.Drawing.Point(120, 72)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(160, 23)
        Me.Label114.TabIndex = 6
        Me.Label114.Text = "Multiplier 1 (Below Sea Level)"
        '
        'BitmapToDem_Spacing
        '
        Me.BitmapToDem_Spacing.Location = New System.Drawing.Point(8, 168)
        Me.BitmapToDem_Spacing.Name = "BitmapToDem_Spacing"
        Me.BitmapToDem_Spacing.Size = New System.Drawing.Size(100, 20)
        Me.BitmapToDem_Spacing.TabIndex = 5
        '
        'BitmapToDem_MinHeight
        '
        Me.BitmapToDem_MinHeight.Location = New System.Drawing.Point(8, 136)
        Me.BitmapToDem_MinHeight.Name = "BitmapToDem_MinHeight"
        Me.BitmapToDem_MinHeight.Size = New System.Drawing.Size(100, 20)
        Me.BitmapToDem_MinHeight.TabIndex = 4
        '
        'BitmapToDem_Multiplier2
        '
        Me.BitmapToDem_Multiplier2.Location = New System.Drawing.Point(8, 104)
        Me.BitmapToDem_Multiplier2.Name = "BitmapToDem_Multiplier2"
        Me.BitmapToDem_Multiplier2.Size = New System.Drawing.Size(100, 20)
        Me.BitmapToDem_Multiplier2.TabIndex = 3
        '
        'BitmapToDem_Multiplier1
        '
        Me.BitmapToDem_Multiplier1.Location = New System.Drawing.Point(8, 72)
        Me.BitmapToDem_Multiplier1.Name = "BitmapToDem_Multiplier1"
        Me.BitmapToDem_Multiplier1.Size = New System.Drawing.Size(100, 20)
        Me.BitmapToDem_Multiplier1.TabIndex = 2
        '
        'BitmapToDem_SeaLevel
        '
        Me.BitmapToDem_SeaLevel.Location = New System.Drawing.Point(8, 40)
        Me.BitmapToDem_SeaLevel.Name = "BitmapToDem_SeaLevel"
        Me.BitmapToDem_SeaLevel.Size = New System.Drawing.Size(168, 24)
        Me.BitmapToDem_SeaLevel.TabIndex = 1
        Me.BitmapToDem_SeaLevel.Text = "Place Sea Level at Color 4"
        '
        'BitmapToDem_SkipDlg
        '
        Me.BitmapToDem_SkipDlg.Location = New System.Drawing.Point(8, 16)
        Me.BitmapToDem_SkipDlg.Name = "BitmapToDem_SkipDlg"
        Me.BitmapToDem_SkipDlg.Size = New System.Drawing.Size(248, 24)
        Me.BitmapToDem_SkipDlg.TabIndex = 0
        Me.BitmapToDem_SkipDlg.Text = "Do not use 'Convert Contour Map' dialog box"
        '
        'BitmapTo3D_Group
        '
        Me.BitmapTo3D_Group.Controls.Add(Me.BitmapTo3D_JoinOutlines)
        Me.BitmapTo3D_Group.Controls.Add(Me.Label118)
        Me.BitmapTo3D_Group.Controls.Add(Me.BitmapTo3D_ExtrudeHeight)
        Me.BitmapTo3D_Group.Controls.Add(Me.BitmapTo3D_Extrude)
        Me.BitmapTo3D_Group.Controls.Add(Me.BitmapTo3D_AddFaces)
        Me.BitmapTo3D_Group.Controls.Add(Me.BitmapTo3D_SaveOutlines)
        Me.BitmapTo3D_Group.Controls.Add(Me.BitmapTo3D_Decode0)
        Me.BitmapTo3D_Group.Controls.Add(Me.BitmapTo3D_SkipDlg)
        Me.BitmapTo3D_Group.Location = New System.Drawing.Point(16, 16)
        Me.BitmapTo3D_Group.Name = "BitmapTo3D_Group"
        Me.BitmapTo3D_Group.Size = New System.Drawing.Size(288, 200)
        Me.BitmapTo3D_Group.TabIndex = 0
        Me.BitmapTo3D_Group.TabStop = False
        Me.BitmapTo3D_Group.Text = "Bitmap To 3D"
        '
        'BitmapTo3D_JoinOutlines
        '
        Me.BitmapTo3D_JoinOutlines.Location = New System.Drawing.Point(8, 88)
        Me.BitmapTo3D_JoinOutlines.Name = "BitmapTo3D_JoinOutlines"
        Me.BitmapTo3D_JoinOutlines.Size = New System.Drawing.Size(208, 24)
        Me.BitmapTo3D_JoinOutlines.TabIndex = 7
        Me.BitmapTo3D_JoinOutlines.Text = "Join Inner Outlines To Outer Outline"
        '
        'Label118
        '
        Me.Label118.Location = New System.Drawing.Point(120, 168)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(100, 23)
        Me.Label118.TabIndex = 6
        Me.Label118.Text = "Height of Extrusion"
        '
        'BitmapTo3D_ExtrudeHeight
        '
        Me.BitmapTo3D_ExtrudeHeight.Location = New System.Drawing.Point(8, 168)
        Me.BitmapTo3D_ExtrudeHeight.Name = "BitmapTo3D_ExtrudeHeight"
        Me.BitmapTo3D_ExtrudeHeight.Size = New System.Drawing.Size(100, 20)
        Me.BitmapTo3D_ExtrudeHeight.TabIndex = 5
        '
        'BitmapTo3D_Extrude
        '
        Me.BitmapTo3D_Extrude.Location = New System.Drawing.Point(8, 136)
        Me.BitmapTo3D_Extrude.Name = "BitmapTo3D_Extrude"
        Me.BitmapTo3D_Extrude.Size = New System.Drawing.Size(112, 24)
        Me.BitmapTo3D_Extrude.TabIndex = 4
        Me.BitmapTo3D_Extrude.Text = "Extrude Outlines"
        '
        'BitmapTo3D_AddFaces
        '
        Me.BitmapTo3D_AddFaces.Location = New System.Drawing.Point(8, 112)
        Me.BitmapTo3D_AddFaces.Name = "BitmapTo3D_AddFaces"
        Me.BitmapTo3D_AddFaces.Size = New System.Drawing.Size(136, 24)
        Me.BitmapTo3D_AddFaces.TabIndex = 3
        Me.BitmapTo3D_AddFaces.Text = "Add Faces to Outlines"
        '
        'BitmapTo3D_SaveOutlines
        '
        Me.BitmapTo3D_SaveOutlines.Location = New System.Drawing.Point(8, 64)
        Me.BitmapTo3D_SaveOutlines.Name = "BitmapTo3D_SaveOutlines"
        Me.BitmapTo3D_SaveOutlines.Size = New System.Drawing.Size(224, 24)
        Me.BitmapTo3D_SaveOutlines.TabIndex = 2
        Me.BitmapTo3D_SaveOutlines.Text = "Save Outlines as Polylines to a DXF file"
        '
        'BitmapTo3D_Decode0
        '
        Me.BitmapTo3D_Decode0.Location = New System.Drawing.Point(8, 40)
        Me.BitmapTo3D_Decode0.Name = "BitmapTo3D_Decode0"
        Me.BitmapTo3D_Decode0.Size = New System.Drawing.Size(176, 24)
        Me.BitmapTo3D_Decode0.TabIndex = 1
        Me.BitmapTo3D_Decode0.Text = "Decode Color Palette Index 0"
        '
        'BitmapTo3D_SkipDlg
        '
        Me.BitmapTo3D_SkipDlg.Location = New System.Drawing.Point(8, 16)
        Me.BitmapTo3D_SkipDlg.Name = "BitmapTo3D_SkipDlg"
        Me.BitmapTo3D_SkipDlg.Size = New System.Drawing.Size(256, 24)
        Me.BitmapTo3D_SkipDlg.TabIndex = 0
        Me.BitmapTo3D_SkipDlg.Text = "Do not use 'Convert Bitmap To 3D' dialog box"
        '
        'TabPageWrite
        '
        Me.TabPageWrite.Controls.Add(Me.GroupBox101)
        Me.TabPageWrite.Controls.Add(Me.GroupBox99)
        Me.TabPageWrite.Controls.Add(Me.GroupBox98)
        Me.TabPageWrite.Controls.Add(Me.AlwaysWriteColladaTransparency)
        Me.TabPageWrite.Controls.Add(Me.GroupBox97)
        Me.TabPageWrite.Controls.Add(Me.SetWhiteForUvLayers)
        Me.TabPageWrite.Controls.Add(Me.OutputHierarchy)
        Me.TabPageWrite.Controls.Add(Me.Convert3D_To_2D)
        Me.TabPageWrite.Controls.Add(Me.GroupBox81)
        Me.TabPageWrite.Controls.Add(Me.TextAsText)
        Me.TabPageWrite.Controls.Add(Me.OneLayerPerFile)
        Me.TabPageWrite.Controls.Add(Me.NoIndent)
        Me.TabPageWrite.Controls.Add(Me.PartialTexturePath)
        Me.TabPageWrite.Controls.Add(Me.OutputAvatar)
        Me.TabPageWrite.Controls.Add(Me.RelocateTextures)
        Me.TabPageWrite.Controls.Add(Me.MultiMaterial)
        Me.TabPageWrite.Controls.Add(Me.OutputVColors)
        Me.TabPageWrite.Controls.Add(Me.GroupBox25)
        Me.TabPageWrite.Controls.Add(Me.AutoDivideLayers)
        Me.TabPageWrite.Controls.Add(Me.GroupBox22)
        Me.TabPageWrite.Controls.Add(Me.GroupBox21)
        Me.TabPageWrite.Controls.Add(Me.MergeMaterials)
        Me.TabPageWrite.Controls.Add(Me.SaveTexturePath)
        Me.TabPageWrite.Controls.Add(Me.SavePointClouds)
        Me.TabPageWrite.Controls.Add(Me.DeleteLayer)
        Me.TabPageWrite.Controls.Add(Me.BufferWrite)
        Me.TabPageWrite.Controls.Add(Me.Clear)
        Me.TabPageWrite.Controls.Add(Me.Write)
        Me.TabPageWrite.Controls.Add(Me.MergeObjects)
        Me.TabPageWrite.Controls.Add(Me.MergeVertices)
        Me.TabPageWrite.Controls.Add(Me.ShowSaveMessages)
        Me.TabPageWrite.Controls.Add(Me.Save2DLines)
        Me.TabPageWrite.Controls.Add(Me.OutputVNormals)
        Me.TabPageWrite.Controls.Add(Me.OutputUV)
        Me.TabPageWrite.Controls.Add(Me.OutputQuads)
        Me.TabPageWrite.Controls.Add(Me.GroupBox11)
        Me.TabPageWrite.Location = New System.Drawing.Point(4, 40)
        Me.TabPageWrite.Name = "TabPageWrite"
        Me.TabPageWrite.Size = New System.Drawing.Size(408, 824)
        Me.TabPageWrite.TabIndex = 3
        Me.TabPageWrite.Text = "Write"
        '
        'GroupBox99
        '
        Me.GroupBox99.Controls.Add(Me.SetDirectxMaterialPrefix)
        Me.GroupBox99.Controls.Add(Me.SetDirectxFramePrefix)
        Me.GroupBox99.Controls.Add(Me.DirectxMaterialPrefix)
        Me.GroupBox99.Controls.Add(Me.DirectxFramePrefix)
        Me.GroupBox99.Controls.Add(Me.UseDirectxMaterialPrefix)
        Me.GroupBox99.Controls.Add(Me.UseDirectxFramePrefix)
        Me.GroupBox99.Location = New System.Drawing.Point(8, 659)
        Me.GroupBox99.Name = "GroupBox99"
        Me.GroupBox99.Size = New System.Drawing.Size(240, 75)
        Me.GroupBox99.TabIndex = 34
        Me.GroupBox99.TabStop = False
        Me.GroupBox99.Text = "DirectX Prefix"
        '
        'SetDirectxMaterialPrefix
        '
        Me.SetDirectxMaterialPrefix.Location = New System.Drawing.Point(190, 43)
        Me.SetDirectxMaterialPrefix.Name = "SetDirectxMaterialPrefix"
        Me.SetDirectxMaterialPrefix.Size = New System.Drawing.Size(41, 23)
        Me.SetDirectxMaterialPrefix.TabIndex = 5
        Me.SetDirectxMaterialPrefix.Text = "Set"
        Me.SetDirectxMaterialPrefix.UseVisualStyleBackColor = True
        '
        'SetDirectxFramePrefix
        '
        Me.SetDirectxFramePrefix.Location = New System.Drawing.Point(190, 15)
        Me.SetDirectxFramePrefix.Name = "SetDirectxFramePrefix"
        Me.SetDirectxFramePrefix.Size = New System.Drawing.Size(41, 23)
        Me.SetDirectxFramePrefix.TabIndex = 4
        Me.SetDirectxFramePrefix.Text = "Set"
        Me.SetDirectxFramePrefix.UseVisualStyleBackColor = True
        '
        'DirectxMaterialPrefix
        '
        Me.DirectxMaterialPrefix.Location = New System.Drawing.Point(120, 45)
        Me.DirectxMaterialPrefix.Name = "DirectxMaterialPrefix"
        Me.DirectxMaterialPrefix.Size = New System.Drawing.Size(64, 20)
        Me.DirectxMaterialPrefix.TabIndex = 3
        '
        'DirectxFramePrefix
        '
        Me.DirectxFramePrefix.Location = New System.Drawing.Point(120, 19)
        Me.DirectxFramePrefix.Name = "DirectxFramePrefix"
        Me.DirectxFramePrefix.Size = New System.Drawing.Size(64, 20)
        Me.DirectxFramePrefix.TabIndex = 2
        '
        'UseDirectxMaterialPrefix
        '
        Me.UseDirectxMaterialPrefix.AutoSize = True
        Me.UseDirectxMaterialPrefix.Location = New System.Drawing.Point(8, 47)
        Me.UseDirectxMaterialPrefix.Name = "UseDirectxMaterialPrefix"
        Me.UseDirectxMaterialPrefix.Size = New System.Drawing.Size(114, 17)
        Me.UseDirectxMaterialPrefix.TabIndex = 1
        Me.UseDirectxMaterialPrefix.Text = "Use Material Prefix"
        Me.UseDirectxMaterialPrefix.UseVisualStyleBackColor = True
        '
        'UseDirectxFramePrefix
        '
        Me.UseDirectxFramePrefix.AutoSize = True
        Me.UseDirectxFramePrefix.Location = New System.Drawing.Point(8, 19)
        Me.UseDirectxFramePrefix.Name = "UseDirectxFramePrefix"
        Me.UseDirectxFramePrefix.Size = New System.Drawing.Size(106, 17)
        Me.UseDirectxFramePrefix.TabIndex = 0
        Me.UseDirectxFramePrefix.Text = "Use Frame Prefix"
        Me.UseDirectxFramePrefix.UseVisualStyleBackColor = True
        '
        'GroupBox98
        '
        Me.GroupBox98.Controls.Add(Me.SetMayaVersion)
        Me.GroupBox98.Controls.Add(Me.MayaVersion)
        Me.GroupBox98.Location = New System.Drawing.Point(8, 511)
        Me.GroupBox98.Name = "GroupBox98"
        Me.GroupBox98.Size = New System.Drawing.Size(151, 49)
        Me.GroupBox98.TabIndex = 33
        Me.GroupBox98.TabStop = False
        Me.GroupBox98.Text = "Maya Version"
        '
        'SetMayaVersion
        '
        Me.SetMayaVersion.Location = New System.Drawing.Point(103, 19)
        Me.SetMayaVersion.Name = "SetMayaVersion"
        Me.SetMayaVersion.Size = New System.Drawing.Size(41, 23)
        Me.SetMayaVersion.TabIndex = 1
        Me.SetMayaVersion.Text = "Set"
        Me.SetMayaVersion.UseVisualStyleBackColor = True
    End Sub

#End Region

End Class

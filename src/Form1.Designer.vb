Partial Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart10()
        '
        'GroupBox93
        '
        GroupBox93.Controls.Add(Me.KmlLookAtAltitude)
        GroupBox93.Controls.Add(Me.KmlLookAtLongitudeSeconds)
        GroupBox93.Controls.Add(Me.KmlLookAtLongitudeMinutes)
        GroupBox93.Controls.Add(Me.KmlLookAtLongitudeDegrees)
        GroupBox93.Controls.Add(Me.KmlLookAtLatitudeSeconds)
        GroupBox93.Controls.Add(Me.KmlLookAtLatitudeMinutes)
        GroupBox93.Controls.Add(Me.KmlLookAtLatitudeDegrees)
        GroupBox93.Controls.Add(Me.Label149)
        GroupBox93.Controls.Add(Me.Label148)
        GroupBox93.Controls.Add(Me.Label147)
        GroupBox93.Controls.Add(Me.Label146)
        GroupBox93.Controls.Add(Me.Label145)
        GroupBox93.Controls.Add(Me.Label144)
        GroupBox93.Location = New System.Drawing.Point(14, 230)
        GroupBox93.Name = "GroupBox93"
        GroupBox93.Size = New System.Drawing.Size(360, 144)
        GroupBox93.TabIndex = 2
        GroupBox93.TabStop = False
        GroupBox93.Text = "LookAt"
        '
        'KmlLookAtAltitudeMode
        '
        KmlLookAtAltitudeMode.Location = New System.Drawing.Point(120, 80)
        KmlLookAtAltitudeMode.Name = "KmlLookAtAltitudeMode"
        KmlLookAtAltitudeMode.Size = New System.Drawing.Size(208, 21)
        KmlLookAtAltitudeMode.TabIndex = 18
        '
        'KmlLookAtLongitudeSign
        '
        KmlLookAtLongitudeSign.Location = New System.Drawing.Point(256, 48)
        KmlLookAtLongitudeSign.Name = "KmlLookAtLongitudeSign"
        KmlLookAtLongitudeSign.Size = New System.Drawing.Size(32, 24)
        KmlLookAtLongitudeSign.TabIndex = 17
        KmlLookAtLongitudeSign.Text = "W"
        '
        'KmlLookAtLatitudeSign
        '
        KmlLookAtLatitudeSign.Location = New System.Drawing.Point(256, 16)
        KmlLookAtLatitudeSign.Name = "KmlLookAtLatitudeSign"
        KmlLookAtLatitudeSign.Size = New System.Drawing.Size(32, 24)
        KmlLookAtLatitudeSign.TabIndex = 16
        KmlLookAtLatitudeSign.Text = "S"
        '
        'KmlLookAtRange
        '
        KmlLookAtRange.Location = New System.Drawing.Point(288, 112)
        KmlLookAtRange.Name = "KmlLookAtRange"
        KmlLookAtRange.Size = New System.Drawing.Size(56, 20)
        KmlLookAtRange.TabIndex = 15
        '
        'KmlLookAtTilt
        '
        KmlLookAtTilt.Location = New System.Drawing.Point(168, 112)
        KmlLookAtTilt.Name = "KmlLookAtTilt"
        KmlLookAtTilt.Size = New System.Drawing.Size(64, 20)
        KmlLookAtTilt.TabIndex = 14
        '
        'KmlLookAtHeading
        '
        KmlLookAtHeading.Location = New System.Drawing.Point(64, 112)
        KmlLookAtHeading.Name = "KmlLookAtHeading"
        KmlLookAtHeading.Size = New System.Drawing.Size(64, 20)
        KmlLookAtHeading.TabIndex = 13
        '
        'KmlLookAtAltitude
        '
        KmlLookAtAltitude.Location = New System.Drawing.Point(64, 80)
        KmlLookAtAltitude.Name = "KmlLookAtAltitude"
        KmlLookAtAltitude.Size = New System.Drawing.Size(48, 20)
        KmlLookAtAltitude.TabIndex = 12
        '
        'KmlLookAtLongitudeSeconds
        '
        KmlLookAtLongitudeSeconds.Location = New System.Drawing.Point(176, 48)
        KmlLookAtLongitudeSeconds.Name = "KmlLookAtLongitudeSeconds"
        KmlLookAtLongitudeSeconds.Size = New System.Drawing.Size(72, 20)
        KmlLookAtLongitudeSeconds.TabIndex = 11
        '
        'KmlLookAtLongitudeMinutes
        '
        KmlLookAtLongitudeMinutes.Location = New System.Drawing.Point(120, 48)
        KmlLookAtLongitudeMinutes.Name = "KmlLookAtLongitudeMinutes"
        KmlLookAtLongitudeMinutes.Size = New System.Drawing.Size(48, 20)
        KmlLookAtLongitudeMinutes.TabIndex = 10
        '
        'KmlLookAtLongitudeDegrees
        '
        KmlLookAtLongitudeDegrees.Location = New System.Drawing.Point(64, 48)
        KmlLookAtLongitudeDegrees.Name = "KmlLookAtLongitudeDegrees"
        KmlLookAtLongitudeDegrees.Size = New System.Drawing.Size(48, 20)
        KmlLookAtLongitudeDegrees.TabIndex = 9
        '
        'KmlLookAtLatitudeSeconds
        '
        KmlLookAtLatitudeSeconds.Location = New System.Drawing.Point(176, 16)
        KmlLookAtLatitudeSeconds.Name = "KmlLookAtLatitudeSeconds"
        KmlLookAtLatitudeSeconds.Size = New System.Drawing.Size(72, 20)
        KmlLookAtLatitudeSeconds.TabIndex = 8
        '
        'KmlLookAtLatitudeMinutes
        '
        KmlLookAtLatitudeMinutes.Location = New System.Drawing.Point(120, 16)
        KmlLookAtLatitudeMinutes.Name = "KmlLookAtLatitudeMinutes"
        KmlLookAtLatitudeMinutes.Size = New System.Drawing.Size(48, 20)
        KmlLookAtLatitudeMinutes.TabIndex = 7
        '
        'KmlLookAtLatitudeDegrees
        '
        KmlLookAtLatitudeDegrees.Location = New System.Drawing.Point(64, 16)
        KmlLookAtLatitudeDegrees.Name = "KmlLookAtLatitudeDegrees"
        KmlLookAtLatitudeDegrees.Size = New System.Drawing.Size(48, 20)
        KmlLookAtLatitudeDegrees.TabIndex = 6
        '
        'Label149
        '
        Label149.Location = New System.Drawing.Point(240, 112)
        Label149.Name = "Label149"
        Label149.Size = New System.Drawing.Size(40, 23)
        Label149.TabIndex = 5
        Label149.Text = "Range"
        '
        'Label148
        '
        Label148.Location = New System.Drawing.Point(136, 112)
        Label148.Name = "Label148"
        Label148.Size = New System.Drawing.Size(24, 23)
        Label148.TabIndex = 4
        Label148.Text = "Tilt"
        '
        'Label147
        '
        Label147.Location = New System.Drawing.Point(8, 112)
        Label147.Name = "Label147"
        Label147.Size = New System.Drawing.Size(48, 23)
        Label147.TabIndex = 3
        Label147.Text = "Heading"
        '
        'Label146
        '
        Label146.Location = New System.Drawing.Point(8, 80)
        Label146.Name = "Label146"
        Label146.Size = New System.Drawing.Size(48, 23)
        Label146.TabIndex = 2
        Label146.Text = "Altitude"
        '
        'Label145
        '
        Label145.Location = New System.Drawing.Point(8, 48)
        Label145.Name = "Label145"
        Label145.Size = New System.Drawing.Size(56, 23)
        Label145.TabIndex = 1
        Label145.Text = "Longitude"
        '
        'Label144
        '
        Label144.Location = New System.Drawing.Point(8, 16)
        Label144.Name = "Label144"
        Label144.Size = New System.Drawing.Size(48, 23)
        Label144.TabIndex = 0
        Label144.Text = "Latitude"
        '
        'GroupBox92
        '
        GroupBox92.Controls.Add(Me.KmlPlacemarkDescription)
        GroupBox92.Controls.Add(Me.KmlPlacemarkName)
        GroupBox92.Controls.Add(Me.Label142)
        GroupBox92.Controls.Add(Me.Label143)
        GroupBox92.Location = New System.Drawing.Point(14, 134)
        GroupBox92.Name = "GroupBox92"
        GroupBox92.Size = New System.Drawing.Size(272, 80)
        GroupBox92.TabIndex = 1
        GroupBox92.TabStop = False
        GroupBox92.Text = "Placemark"
        '
        'KmlPlacemarkDescription
        '
        KmlPlacemarkDescription.Location = New System.Drawing.Point(72, 48)
        KmlPlacemarkDescription.Name = "KmlPlacemarkDescription"
        KmlPlacemarkDescription.Size = New System.Drawing.Size(192, 20)
        KmlPlacemarkDescription.TabIndex = 3
        '
        'KmlPlacemarkName
        '
        KmlPlacemarkName.Location = New System.Drawing.Point(72, 16)
        KmlPlacemarkName.Name = "KmlPlacemarkName"
        KmlPlacemarkName.Size = New System.Drawing.Size(192, 20)
        KmlPlacemarkName.TabIndex = 2
        '
        'Label142
        '
        Label142.Location = New System.Drawing.Point(8, 48)
        Label142.Name = "Label142"
        Label142.Size = New System.Drawing.Size(64, 23)
        Label142.TabIndex = 1
        Label142.Text = "Description"
        '
        'Label143
        '
        Label143.Location = New System.Drawing.Point(8, 16)
        Label143.Name = "Label143"
        Label143.Size = New System.Drawing.Size(40, 23)
        Label143.TabIndex = 0
        Label143.Text = "Name"
        '
        'GroupBox79
        '
        GroupBox79.Controls.Add(Me.KmlFolderDescription)
        GroupBox79.Controls.Add(Me.KmlFolderName)
        GroupBox79.Controls.Add(Me.Label141)
        GroupBox79.Controls.Add(Me.Label140)
        GroupBox79.Location = New System.Drawing.Point(14, 38)
        GroupBox79.Name = "GroupBox79"
        GroupBox79.Size = New System.Drawing.Size(272, 80)
        GroupBox79.TabIndex = 0
        GroupBox79.TabStop = False
        GroupBox79.Text = "KML Folder"
        '
        'KmlFolderDescription
        '
        KmlFolderDescription.Location = New System.Drawing.Point(72, 48)
        KmlFolderDescription.Name = "KmlFolderDescription"
        KmlFolderDescription.Size = New System.Drawing.Size(192, 20)
        KmlFolderDescription.TabIndex = 3
        '
        'KmlFolderName
        '
        KmlFolderName.Location = New System.Drawing.Point(72, 16)
        KmlFolderName.Name = "KmlFolderName"
        KmlFolderName.Size = New System.Drawing.Size(192, 20)
        KmlFolderName.TabIndex = 2
        '
        'Label141
        '
        Label141.Location = New System.Drawing.Point(8, 48)
        Label141.Name = "Label141"
        Label141.Size = New System.Drawing.Size(64, 23)
        Label141.TabIndex = 1
        Label141.Text = "Description"
        '
        'Label140
        '
        Label140.Location = New System.Drawing.Point(8, 16)
        Label140.Name = "Label140"
        Label140.Size = New System.Drawing.Size(40, 23)
        Label140.TabIndex = 0
        Label140.Text = "Name"
        '
        'ViewPanel
        '
        ViewPanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        ViewPanel.Location = New System.Drawing.Point(16, 16)
        ViewPanel.Name = "ViewPanel"
        ViewPanel.Size = New System.Drawing.Size(608, 508)
        ViewPanel.TabIndex = 1
        '
        'GroupBox101
        '
        GroupBox101.Controls.Add(Me.RenameEmbeddedTextures)
        GroupBox101.Controls.Add(Me.NewEmbeddedName)
        GroupBox101.Location = New System.Drawing.Point(8, 740)
        GroupBox101.Name = "GroupBox101"
        GroupBox101.Size = New System.Drawing.Size(193, 50)
        GroupBox101.TabIndex = 35
        GroupBox101.TabStop = False
        GroupBox101.Text = "Embedded Textures"
        '
        'NewEmbeddedName
        '
        NewEmbeddedName.Location = New System.Drawing.Point(8, 19)
        NewEmbeddedName.Name = "NewEmbeddedName"
        NewEmbeddedName.Size = New System.Drawing.Size(100, 20)
        NewEmbeddedName.TabIndex = 0
        '
        'RenameEmbeddedTextures
        '
        RenameEmbeddedTextures.Location = New System.Drawing.Point(120, 17)
        RenameEmbeddedTextures.Name = "RenameEmbeddedTextures"
        RenameEmbeddedTextures.Size = New System.Drawing.Size(64, 23)
        RenameEmbeddedTextures.TabIndex = 1
        RenameEmbeddedTextures.Text = "Rename"
        RenameEmbeddedTextures.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1072, 878)
        Me.Controls.Add(Me.ViewPanel)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Test At3d DLL"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageRead.ResumeLayout(False)
        Me.TabPageRead.PerformLayout()
        Me.GroupBox95.ResumeLayout(False)
        Me.GroupBox95.PerformLayout()
        Me.GroupBox84.ResumeLayout(False)
        Me.GroupBox84.PerformLayout()
        Me.GroupBox83.ResumeLayout(False)
        Me.GroupBox83.PerformLayout()
        Me.GroupBox78.ResumeLayout(False)
        Me.GroupBox76.ResumeLayout(False)
        Me.GroupBox75.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.TabPageBitmap.ResumeLayout(False)
        Me.GroupBox82.ResumeLayout(False)
        CType(Me.OglSnapshot_Image, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox80.ResumeLayout(False)
        Me.GroupBox80.PerformLayout()
        Me.BitmapTo3D_Group.ResumeLayout(False)
        Me.BitmapTo3D_Group.PerformLayout()
        Me.TabPageWrite.ResumeLayout(False)
        Me.TabPageWrite.PerformLayout()
        Me.GroupBox99.ResumeLayout(False)
        Me.GroupBox99.PerformLayout()
        Me.GroupBox98.ResumeLayout(False)
        Me.GroupBox98.PerformLayout()
        Me.GroupBox97.ResumeLayout(False)
        Me.GroupBox97.PerformLayout()
        Me.GroupBox81.ResumeLayout(False)
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.TabPageText.ResumeLayout(False)
        Me.GroupBox100.ResumeLayout(False)
        Me.GroupBox100.PerformLayout()
        Me.GroupBox96.ResumeLayout(False)
        Me.GroupBox35.ResumeLayout(False)
        Me.GroupBox35.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.TabPageEdit.ResumeLayout(False)
        Me.TabPageEdit.PerformLayout()
        Me.GroupBox51.ResumeLayout(False)
        Me.GroupBox51.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.GroupBox33.ResumeLayout(False)
        Me.GroupBox32.ResumeLayout(False)
        Me.GroupBox31.ResumeLayout(False)
        Me.GroupBox30.ResumeLayout(False)
        Me.GroupBox30.PerformLayout()
        Me.GroupBox29.ResumeLayout(False)
        Me.GroupBox29.PerformLayout()
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox34.ResumeLayout(False)
        Me.TabPageKerkythea.ResumeLayout(False)
        Me.GroupBox67.ResumeLayout(False)
        Me.GroupBox67.PerformLayout()
        Me.GroupBox74.ResumeLayout(False)
        Me.GroupBox74.PerformLayout()
        Me.GroupBox71.ResumeLayout(False)
        Me.GroupBox66.ResumeLayout(False)
        Me.GroupBox66.PerformLayout()
        Me.GroupBox73.ResumeLayout(False)
        Me.GroupBox73.PerformLayout()
        Me.GroupBox70.ResumeLayout(False)
        Me.GroupBox65.ResumeLayout(False)
        Me.GroupBox65.PerformLayout()
        Me.GroupBox72.ResumeLayout(False)
        Me.GroupBox72.PerformLayout()
        Me.GroupBox69.ResumeLayout(False)
        Me.GroupBox68.ResumeLayout(False)
        Me.TabPageConvert1.ResumeLayout(False)
        Me.GroupBox41.ResumeLayout(False)
        Me.GroupBox41.PerformLayout()
        Me.GroupBox42.ResumeLayout(False)
        Me.GroupBox42.PerformLayout()
        Me.GroupBox40.ResumeLayout(False)
        Me.GroupBox40.PerformLayout()
        Me.GroupBox39.ResumeLayout(False)
        Me.GroupBox39.PerformLayout()
        Me.GroupBox38.ResumeLayout(False)
        Me.GroupBox38.PerformLayout()
        Me.GroupBox37.ResumeLayout(False)
        Me.GroupBox37.PerformLayout()
        Me.GroupBox36.ResumeLayout(False)
        Me.GroupBox36.PerformLayout()
        Me.TabPageObject.ResumeLayout(False)
        Me.GroupBox77.ResumeLayout(False)
        Me.GroupBox77.PerformLayout()
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPageView.ResumeLayout(False)
        Me.GroupBox50.ResumeLayout(False)
        Me.GroupBox50.PerformLayout()
        Me.GroupBox44.ResumeLayout(False)
        Me.GroupBox44.PerformLayout()
        Me.GroupBox43.ResumeLayout(False)
        Me.GroupBox43.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox45.ResumeLayout(False)
        Me.GroupBox45.PerformLayout()
        Me.TabPageTransfer.ResumeLayout(False)
        Me.GroupBox85.ResumeLayout(False)
        Me.GroupBox85.PerformLayout()
        Me.GroupBox88.ResumeLayout(False)
        Me.GroupBox88.PerformLayout()
        Me.GroupBox87.ResumeLayout(False)
        Me.GroupBox87.PerformLayout()
        Me.GroupBox86.ResumeLayout(False)
        Me.GroupBox86.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.TabPageDefault.ResumeLayout(False)
        Me.TabPageDefault.PerformLayout()
        Me.GroupBox90.ResumeLayout(False)
        Me.GroupBox90.PerformLayout()
        Me.GroupBox91.ResumeLayout(False)
        Me.GroupBox89.ResumeLayout(False)
        Me.GroupBox89.PerformLayout()
        Me.TabPageExtrude2D.ResumeLayout(False)
        Me.TabPageExtrude2D.PerformLayout()
        Me.GroupBox49.ResumeLayout(False)
        Me.GroupBox48.ResumeLayout(False)
        Me.GroupBox48.PerformLayout()
        Me.GroupBox47.ResumeLayout(False)
        Me.GroupBox47.PerformLayout()
        Me.GroupBox46.ResumeLayout(False)
        Me.GroupBox46.PerformLayout()
        Me.TabPageAlign.ResumeLayout(False)
        Me.TabPageAlign.PerformLayout()
        Me.TabPageXYZ.ResumeLayout(False)
        Me.GroupBox63.ResumeLayout(False)
        Me.GroupBox63.PerformLayout()
        Me.GroupBox64.ResumeLayout(False)
        Me.GroupBox64.PerformLayout()
        Me.GroupBox62.ResumeLayout(False)
        Me.GroupBox62.PerformLayout()
        Me.GroupBox61.ResumeLayout(False)
        Me.GroupBox58.ResumeLayout(False)
        Me.GroupBox60.ResumeLayout(False)
        Me.GroupBox59.ResumeLayout(False)
        Me.GroupBox57.ResumeLayout(False)
        Me.GroupBox57.PerformLayout()
        Me.GroupBox56.ResumeLayout(False)
        Me.GroupBox55.ResumeLayout(False)
        Me.GroupBox55.PerformLayout()
        Me.GroupBox54.ResumeLayout(False)
        Me.GroupBox53.ResumeLayout(False)
        Me.GroupBox52.ResumeLayout(False)
        Me.GroupBox52.PerformLayout()
        Me.TabPageDem.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.TabPageKml.ResumeLayout(False)
        Me.GroupBox94.ResumeLayout(False)
        Me.GroupBox94.PerformLayout()
        Me.GroupBox93.ResumeLayout(False)
        Me.GroupBox93.PerformLayout()
        Me.GroupBox92.ResumeLayout(False)
        Me.GroupBox92.PerformLayout()
        Me.GroupBox79.ResumeLayout(False)
        Me.GroupBox79.PerformLayout()
        Me.GroupBox101.ResumeLayout(False)
        Me.GroupBox101.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class

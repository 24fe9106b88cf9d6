' Files through the stand-in: Wavefront OBJ in and out (by name and by buffer), the ArcInfo grid
' on the DEM tab, the KML values of a KMZ save, and the save-messages flag.
Public Class FileTests
    ' Roof: a pentagon (3 triangles, 5 vertices, z 0..1); Wall: a triangle and a 2D polyline of
    ' 3 points (2 lines). Whole model: x 0..1, y 0..2, z 0..3.
    Private Const TwoLayers As String =
        "v 0 0 0" & vbLf & "v 1 0 0" & vbLf & "v 1 2 0" & vbLf & "v 0.5 2 1" & vbLf & "v 0 2 0" & vbLf &
        "v 0 0 3" & vbLf & "g Roof" & vbLf & "f 1 2 3 4 5" & vbLf & "g Wall" & vbLf & "f 1 2 6" & vbLf & "l 3 5 6" & vbLf

    ''' <summary>
    ''' An ArcInfo grid of 3 columns by 2 rows with 30-unit cells. The -9999 in the second data row
    ''' is the no-data cell, so the valid heights run from 1 to 6.5.
    ''' </summary>
    Private Const Grid As String =
        "ncols 3" & vbLf & "nrows 2" & vbLf & "xllcorner 0" & vbLf & "yllcorner 0" & vbLf & "cellsize 30" & vbLf &
        "NODATA_value -9999" & vbLf & "1 2 3" & vbLf & "4 -9999 6.5" & vbLf

    ''' <summary>
    ''' Each call makes its own GUID-named folder, so the same file name can be reused within and
    ''' across tests. Without text, only the path is returned and no file is made, which lets a test
    ''' check whether a write produced one.
    ''' </summary>
    Private Shared Function TempFile(ByVal name As String, Optional ByVal text As String = Nothing) As String
        Dim dir = Path.Combine(Path.GetTempPath(), "norvanex-files-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim p = Path.Combine(dir, name)
        If text IsNot Nothing Then File.WriteAllText(p, text)
        Return p
    End Function

    ''' <summary>
    ''' Picks the input format by its exact list text, then presses the button with the file path.
    ''' </summary>
    Private Shared Sub ReadAs(ByVal f As NorvaNex.Form1, ByVal type As String, ByVal button As Button, ByVal file As String)
        f.InCombo.SelectedIndex = f.InCombo.FindStringExact(type)
        Press(button, file)
    End Sub

    ''' <summary>Object tab Get Min Max: min X, max X, min Y, max Y, min Z, max Z.</summary>
    Private Shared Function MinMax(ByVal f As NorvaNex.Form1) As String
        ' The object tab's Get is pressed first, so the boxes hold the bounds of the model now
        ' loaded.
        Press(f.GetMinMaxObject)
        Return String.Join(" ", f.MinXObject.Text, f.MaxXObject.Text, f.MinYObject.Text, f.MaxYObject.Text, f.MinZObject.Text, f.MaxZObject.Text)
    End Function

    ''' <summary>Layer page after the button: name, mesh vertices, triangles, line vertices, lines, max Z.</summary>
    Private Shared Function LayerPage(ByVal f As NorvaNex.Form1, ByVal b As Button) As String
        Press(b)
        ' Only the name is trimmed of trailing NULs; the numeric boxes are joined exactly as
        ' shown.
        Return String.Join(" ", f.LayerMinMaxName.Text.TrimEnd(ChrW(0)), f.LayerMeshVerts.Text, f.LayerTriangles.Text,
                           f.LayerLineVerts.Text, f.LayerLines.Text, f.LayerMaxZ.Text)
    End Function

    <Fact>
    Public Sub ReadWavefrontLoadsGroupsAsLayersWithPolygonsSplitIntoTriangles()
        Dim f = ShowForm()
        ReadAs(f, "Wavefront", f.Read, TempFile("two.obj", TwoLayers))
        Assert.Equal("0 1 0 2 0 3", MinMax(f))
        ' Worked: Roof's pentagon splits into 5 − 2 = 3 triangles. Wall keeps its triangle's 3
        ' vertices and adds 3 line vertices joined by 2 lines, reaching max Z 3 through vertex 6.
        Assert.Equal("Roof 5 3 0 0 1", LayerPage(f, f.SelectFirstLayer))
        Assert.Equal("Wall 3 1 3 2 3", LayerPage(f, f.SelectNextLayer))
        f.Close()
    End Sub

    <Fact>
    Public Sub BufferReadLoadsTheWavefrontFileThroughTheBuffer()
        Dim f = ShowForm()
        ReadAs(f, "Wavefront", f.BufferRead, TempFile("two.obj", TwoLayers))
        ' The buffer read records the length of the whole OBJ text and returns 1, and the bounds
        ' then match a read by name.
        Assert.Contains(TraceLines(), Function(l) l.StartsWith("At3d_BufferRead 8 1 " & TwoLayers.Length & " -> 1"))
        Assert.Equal("0 1 0 2 0 3", MinMax(f))
        f.Close()
    End Sub

    <Fact>
    Public Sub ReadAndRotateTurnsTheModelMinus90DegreesAboutX()
        Dim f = ShowForm()
        ReadAs(f, "Wavefront", f.ReadAndRotateFile, TempFile("two.obj", TwoLayers))
        ' y' = z, z' = -y
        Assert.Equal("0 1 0 3 -2 0", MinMax(f))
        f.Close()
    End Sub

    <Fact>
    Public Sub WriteAndBufferWriteGiveObjAndMtlThatReadBackAsTheSameModel()
        Dim f = ShowForm()
        Dim src = TempFile("two.obj", TwoLayers)
        ' No text is given, so these output paths start without files.
        Dim written = TempFile("out.obj"), buffered = TempFile("buf.obj")
        ReadAs(f, "Wavefront", f.Read, src)
        f.OutCombo.SelectedIndex = f.OutCombo.FindStringExact("Wavefront")
        Press(f.Write, written)
        Press(f.BufferWrite, buffered)
        ' Each write puts an .mtl beside its .obj with one material per layer, and the two .mtl
        ' files must match exactly.
        Dim mtl = File.ReadAllText(Path.ChangeExtension(written, ".mtl"))
        Assert.Contains("newmtl Roof", mtl)
        Assert.Contains("newmtl Wall", mtl)
        Assert.Equal(mtl, File.ReadAllText(Path.ChangeExtension(buffered, ".mtl")))
        ' PreBufferWrite sized the buffer exactly: no unfilled bytes at the end
        Dim text = File.ReadAllText(buffered)
        Assert.DoesNotContain(vbNullChar, text)
        Assert.EndsWith(vbLf, text)
        ' The buffered OBJ names its material file by its own base name.
        Assert.Contains("mtllib buf.mtl", text)
        ' Both outputs are read back and must give the same bounds and layer pages as the source
        ' file.
        For Each p In {written, buffered}
            ReadAs(f, "Wavefront", f.Read, p)
            Assert.Equal("0 1 0 2 0 3", MinMax(f))
            Assert.Equal("Roof 5 3 0 0 1", LayerPage(f, f.SelectFirstLayer))
            Assert.Equal("Wall 3 1 3 2 3", LayerPage(f, f.SelectNextLayer))
        Next
        f.Close()
    End Sub

    <Fact>
    Public Sub KmzSaveSendsTheKmlValuesAndGetDataFromDllShowsThemBack()
        Dim f = ShowForm()
        ReadAs(f, "Wavefront", f.Read, TempFile("two.obj", TwoLayers))
        Reveal(f.KmlFolderName)
        f.KmlFolderName.Text = "Sites" : f.KmlFolderDescription.Text = "Old mill." : f.KmlPlacemarkName.Text = "Mill"
        f.KmlPlacemarkDescription.Text = "" : f.KmlUseModelsFolder.Checked = True : f.KmlModelsFolderName.Text = "models"
        f.KmlImagesFolderName.Text = ""
        f.KmlLookAtLatitudeDegrees.Text = "33" : f.KmlLookAtLatitudeMinutes.Text = "51" : f.KmlLookAtLatitudeSeconds.Text = "24.5"
        f.KmlLookAtLatitudeSign.Checked = True
        f.KmlLookAtLongitudeDegrees.Text = "151" : f.KmlLookAtLongitudeMinutes.Text = "12" : f.KmlLookAtLongitudeSeconds.Text = "30"
        f.KmlLookAtAltitude.Text = "100" : f.KmlLookAtAltitudeMode.SelectedIndex = 1
        f.KmlLookAtHeading.Text = "10" : f.KmlLookAtTilt.Text = "20" : f.KmlLookAtRange.Text = "500"
        f.KmlModelLatitudeDegrees.Text = "10" : f.KmlModelLatitudeMinutes.Text = "20" : f.KmlModelLatitudeSeconds.Text = "30"
        f.KmlModelLongitudeDegrees.Text = "5" : f.KmlModelLongitudeMinutes.Text = "6" : f.KmlModelLongitudeSeconds.Text = "7"
        f.KmlModelLongitudeSign.Checked = True
        f.KmlModelAltitude.Text = "2" : f.KmlModelAltitudeMode.SelectedIndex = 2 : f.KmlModelHeading.Text = "45"
        f.KmlModelTilt.Text = "5" : f.KmlModelRoll.Text = "3"
        f.KmlModelScaleX.Text = "2" : f.KmlModelScaleY.Text = "3" : f.KmlModelScaleZ.Text = "4"
        ' The box values are sent before the write, so the KMZ save is made with them.
        Press(f.KmlGetDataForDll)
        Dim kmz = TempFile("site.kmz")
        f.OutCombo.SelectedIndex = f.OutCombo.FindStringExact("Google Earth KMZ")
        Press(f.Write, kmz)
        ' The test expects no file at the chosen path after the KMZ write.
        Assert.False(File.Exists(kmz))
        ' other values in the boxes and the program, then fetched back from the stand-in
        For Each t In {f.KmlFolderName, f.KmlPlacemarkName, f.KmlModelsFolderName, f.KmlLookAtLatitudeDegrees,
                       f.KmlLookAtAltitude, f.KmlModelLongitudeSeconds, f.KmlModelScaleZ}
            t.Text = "9"
        Next
        f.KmlLookAtLatitudeSign.Checked = False : f.KmlModelLongitudeSign.Checked = False : f.KmlUseModelsFolder.Checked = False
        f.KmlLookAtAltitudeMode.SelectedIndex = 0 : f.KmlModelAltitudeMode.SelectedIndex = 0
        ' The boxes are set to 9 with the signs and modes reset, then sent again. Yet the fetch
        ' below must return the values from before the save.
        Press(f.KmlGetDataForDll)
        Press(f.KMLGetDataFromDll)
        Dim s = Function(t As TextBox) t.Text.TrimEnd(ChrW(0))
        ' The empty placemark-description and images-folder boxes come back as the text "null".
        Assert.Equal({"Sites", "Old mill.", "Mill", "null", "models", "null"},
                     {s(f.KmlFolderName), s(f.KmlFolderDescription), s(f.KmlPlacemarkName), s(f.KmlPlacemarkDescription),
                      s(f.KmlModelsFolderName), s(f.KmlImagesFolderName)})
        Assert.True(f.KmlUseModelsFolder.Checked)
        Assert.Equal({"33", "51", "151", "12", "100", "10", "20", "500"},
                     {f.KmlLookAtLatitudeDegrees.Text, f.KmlLookAtLatitudeMinutes.Text, f.KmlLookAtLongitudeDegrees.Text,
                      f.KmlLookAtLongitudeMinutes.Text, f.KmlLookAtAltitude.Text, f.KmlLookAtHeading.Text, f.KmlLookAtTilt.Text,
                      f.KmlLookAtRange.Text})
        ' Seconds are compared as numbers to 6 places rather than as text.
        Assert.Equal(24.5, Val(f.KmlLookAtLatitudeSeconds.Text), 6)
        Assert.Equal(30.0, Val(f.KmlLookAtLongitudeSeconds.Text), 6)
        Assert.True(f.KmlLookAtLatitudeSign.Checked)
        ' The look-at longitude sign and the model latitude sign were never checked, and they come
        ' back unchecked.
        Assert.False(f.KmlLookAtLongitudeSign.Checked)
        Assert.Equal({1, 2}, {f.KmlLookAtAltitudeMode.SelectedIndex, f.KmlModelAltitudeMode.SelectedIndex})
        Assert.Equal({"10", "20", "5", "6", "2", "45", "5", "3", "2", "3", "4"},
                     {f.KmlModelLatitudeDegrees.Text, f.KmlModelLatitudeMinutes.Text, f.KmlModelLongitudeDegrees.Text,
                      f.KmlModelLongitudeMinutes.Text, f.KmlModelAltitude.Text, f.KmlModelHeading.Text, f.KmlModelTilt.Text,
                      f.KmlModelRoll.Text, f.KmlModelScaleX.Text, f.KmlModelScaleY.Text, f.KmlModelScaleZ.Text})
        Assert.Equal(30.0, Val(f.KmlModelLatitudeSeconds.Text), 6)
        Assert.Equal(7.0, Val(f.KmlModelLongitudeSeconds.Text), 6)
        Assert.False(f.KmlModelLatitudeSign.Checked)
        Assert.True(f.KmlModelLongitudeSign.Checked)
        f.Close()
    End Sub

    Private Shared Sub MouseOver(ByVal panel As Panel, ByVal x As Integer, ByVal y As Integer)
        ' OnMouseMove is protected, so it is invoked through reflection to run the panel's
        ' mouse-move handling with no button held.
        GetType(Control).GetMethod("OnMouseMove", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(panel, {New MouseEventArgs(MouseButtons.None, 0, x, y, 0)})
    End Sub

    <Fact>
    Public Sub DemTabShowsTheGridInfoAndTheHeightUnderTheMouseOrNoData()
        Dim f = ShowForm()
        ReadAs(f, "ArcInfo ASCII Grid", f.Read, TempFile("hill.asc", Grid))
        ' The min height is 1 rather than -9999, so the no-data cell is left out of the height
        ' range.
        Press(f.GetDemInfo)
        Assert.Equal({"3", "2", "30", "30", "1", "6.5"},
                     {f.DemColumns.Text, f.DemRows.Text, f.DemXSpacing.Text, f.DemYSpacing.Text, f.DemMinHeight.Text, f.DemMaxHeight.Text})
        ' panel row 0 is the northern (last) grid row
        MouseOver(f.DemPanel, 1, 0)
        ' Worked: x 1 is column 1, so east is 1 × 30 = 30. y 0 is the data row "1 2 3", at north
        ' 30, so the height is 2.
        Assert.Equal({"30", "30", "2"}, {f.DemEast.Text, f.DemNorth.Text, f.DemHeight.Text})
        MouseOver(f.DemPanel, 2, 1)
        ' (2, 1) is column 2 of the row "4 -9999 6.5": east 60, north 0, height 6.5.
        Assert.Equal({"60", "0", "6.5"}, {f.DemEast.Text, f.DemNorth.Text, f.DemHeight.Text})
        MouseOver(f.DemPanel, 1, 1)
        ' (1, 1) lands on the -9999 cell. Below, x 3 lies past the last of the 3 columns, and it
        ' also shows NoData.
        Assert.Equal("NoData", f.DemHeight.Text)
        MouseOver(f.DemPanel, 3, 0)
        Assert.Equal("NoData", f.DemHeight.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub ShowSaveMessagesIsSentWithTheWriteFlags()
        Dim f = ShowForm()
        ReadAs(f, "Wavefront", f.Read, TempFile("two.obj", TwoLayers))
        Reveal(f.ShowSaveMessages)
        f.ShowSaveMessages.Checked = True
        f.OutCombo.SelectedIndex = f.OutCombo.FindStringExact("Wavefront")
        ' The trace is cleared so that only calls made by this write are searched.
        ClearTrace()
        Press(f.Write, TempFile("out.obj"))
        ' The checked box is sent as value 1 in a write-flag call during the write.
        Assert.Contains("At3d_WriteFlag 92 1", TraceLines())
        f.Close()
    End Sub

    <Fact>
    Public Sub ReadsThatLoadNothingLeaveTheSceneAndAGoodReadReplacesIt()
        Dim f = ShowForm()
        ReadAs(f, "Wavefront", f.Read, TempFile("two.obj", TwoLayers))
        ' Reading the OBJ text as 3D Studio, and the grid text as Wavefront, each make the read
        ' return 0. The earlier model's bounds survive both.
        ReadAs(f, "3D Studio", f.Read, TempFile("two.3ds", TwoLayers))
        ReadAs(f, "Wavefront", f.Read, TempFile("grid.obj", Grid))
        Assert.Equal(2, TraceLines().Where(Function(l) l.StartsWith("At3d_Read ") AndAlso l.EndsWith("-> 0")).Count())
        Assert.Equal("0 1 0 2 0 3", MinMax(f))
        ' Negative face indices count back from the last vertex read, so -3 -2 -1 name the three
        ' vertices. This good read replaces the two-layer model entirely.
        ReadAs(f, "Wavefront", f.Read, TempFile("one.obj", "v 5 5 5" & vbLf & "v 6 5 5" & vbLf & "v 5 7 5" & vbLf & "g Cap" & vbLf & "f -3 -2 -1" & vbLf))
        Assert.Equal("5 6 5 7 5 5", MinMax(f))
        Assert.Equal("Cap 3 1 0 0 5", LayerPage(f, f.SelectFirstLayer))
        f.Close()
    End Sub

    <Fact>
    Public Sub WriteDoesNothingWithNothingLoaded()
        Dim f = ShowForm()
        Dim p = TempFile("none.obj")
        f.OutCombo.SelectedIndex = f.OutCombo.FindStringExact("Wavefront")
        ' Both writes use the same path. Neither creates the file, and neither reaches a Write or
        ' PreBufferWrite call.
        Press(f.Write, p)
        Press(f.BufferWrite, p)
        Assert.False(File.Exists(p))
        Assert.DoesNotContain(TraceLines(), Function(l) l.StartsWith("At3d_Write ") OrElse l.StartsWith("At3d_PreBufferWrite"))
        f.Close()
    End Sub
End Class

' Values the program sets in the library and reads back: colour maps and DXF pens, lights,
' Kerkythea, text, and the settings that only reach the library (read from the trace).
Public Class SettingsTests
    <Fact>
    Public Sub BackgroundColourMapsRoundTripForEachTypeAndDxfPenGivesItsColour()
        Dim f = ShowForm()
        ' Types 3 and 4 get different colours, so reading each back shows the two maps are kept
        ' apart.
        f.BackgroundCombo.SelectedIndex = 3
        f.BackgroundRed.Text = "0.1" : f.BackgroundGreen.Text = "0.2" : f.BackgroundBlue.Text = "0.3"
        Press(f.BackgroundSet)
        f.BackgroundCombo.SelectedIndex = 4
        f.BackgroundRed.Text = "0.5" : f.BackgroundGreen.Text = "0.25" : f.BackgroundBlue.Text = "1"
        Press(f.BackgroundSet)
        f.BackgroundCombo.SelectedIndex = 3
        Press(f.BackgroundGet)
        Assert.Equal({"0.1", "0.2", "0.3"}, {f.BackgroundRed.Text, f.BackgroundGreen.Text, f.BackgroundBlue.Text})
        f.BackgroundCombo.SelectedIndex = 4
        Press(f.BackgroundGet)
        Assert.Equal({"0.5", "0.25", "1"}, {f.BackgroundRed.Text, f.BackgroundGreen.Text, f.BackgroundBlue.Text})
        ' Pure red matches a palette colour exactly, giving pen 1 and the same 1, 0, 0 in the DXF
        ' boxes.
        f.Red.Text = "1" : f.Green.Text = "0" : f.Blue.Text = "0"
        Press(f.GetDxfPen)
        Assert.Equal("1", f.DxfPen.Text)
        Assert.Equal({"1", "0", "0"}, {f.DxfRed.Text, f.DxfGreen.Text, f.DxfBlue.Text})
        f.Close()
    End Sub

    <Fact>
    Public Sub DxfPenIsTheNearestPaletteColourNotAnExactMatch()
        Dim f = ShowForm()
        ' No pen has exactly this colour. The nearest is pen 12, and its own colour 0.65, 0, 0 is
        ' what the DXF boxes show.
        f.Red.Text = "0.6" : f.Green.Text = "0.05" : f.Blue.Text = "0.05"
        Press(f.GetDxfPen)
        Assert.Equal("12", f.DxfPen.Text)
        Assert.Equal({"0.65", "0", "0"}, {f.DxfRed.Text, f.DxfGreen.Text, f.DxfBlue.Text})
        ' A grey slightly off equal parts still lands on a single pen, 8.
        f.Red.Text = "0.49" : f.Green.Text = "0.52" : f.Blue.Text = "0.5"
        Press(f.GetDxfPen)
        Assert.Equal("8", f.DxfPen.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub GlobalAmbientAndEachLightShowWhatWasSet()
        Dim f = ShowForm()
        f.OglGlobalAmbientRed.Text = "0.3" : f.OglGlobalAmbientGreen.Text = "0.4" : f.OglGlobalAmbientBlue.Text = "0.5"
        Press(f.SetOglGlobalAmbient)
        ' Emptied so the values shown after Get must come from the library, not from what was left
        ' typed.
        f.OglGlobalAmbientRed.Text = ""
        Press(f.GetOglGlobalAmbient)
        Assert.Equal({"0.3", "0.4", "0.5"}, {f.OglGlobalAmbientRed.Text, f.OglGlobalAmbientGreen.Text, f.OglGlobalAmbientBlue.Text})
        f.OglLight5.Checked = True
        f.OglLightEnabled.Checked = True
        f.OglLightDiffuseRed.Text = "0.7" : f.OglLightDiffuseGreen.Text = "0.6" : f.OglLightDiffuseBlue.Text = "0.5"
        f.OglLightPositionX.Text = "1" : f.OglLightPositionY.Text = "2" : f.OglLightPositionZ.Text = "3"
        ' Set stores the typed values for the selected light, light 5.
        Press(f.SetOglLight)
        ' Choosing another light redisplays that light's values, here diffuse red 1 and position x
        ' 0, replacing what was typed.
        f.OglLight0.Checked = True
        Assert.Equal("1", f.OglLightDiffuseRed.Text)
        Assert.Equal("0", f.OglLightPositionX.Text)
        ' Returning to light 5 must bring back its enabled flag, diffuse colour and position as
        ' set.
        f.OglLight5.Checked = True
        Assert.True(f.OglLightEnabled.Checked)
        Assert.Equal({"0.7", "0.6", "0.5"}, {f.OglLightDiffuseRed.Text, f.OglLightDiffuseGreen.Text, f.OglLightDiffuseBlue.Text})
        Assert.Equal({"1", "2", "3"}, {f.OglLightPositionX.Text, f.OglLightPositionY.Text, f.OglLightPositionZ.Text})
        f.Close()
    End Sub

    <Fact>
    Public Sub KerkytheaGetShowsTheValuesSent()
        Dim f = ShowForm()
        f.KerkytheaPointMultiplier.Text = "2.5"
        f.KerkytheaSpotFallOff.Text = "100"
        f.KerkytheaSpotHotFraction.Text = "0.25"
        f.KerkytheaDirectionalRadius.Text = "0.75"
        f.KerkytheaSpotReplace.Checked = True
        Press(f.KerkytheaSetData)
        ' Every field is emptied and the checkbox cleared, so the checks can only pass if Get
        ' refills them.
        f.KerkytheaPointMultiplier.Text = "" : f.KerkytheaSpotFallOff.Text = ""
        f.KerkytheaSpotHotFraction.Text = "" : f.KerkytheaDirectionalRadius.Text = ""
        f.KerkytheaSpotReplace.Checked = False
        Press(f.KerkytheaGetData)
        Assert.Equal({"2.5", "100", "0.25", "0.75"}, {f.KerkytheaPointMultiplier.Text, f.KerkytheaSpotFallOff.Text, f.KerkytheaSpotHotFraction.Text, f.KerkytheaDirectionalRadius.Text})
        Assert.True(f.KerkytheaSpotReplace.Checked)
        f.Close()
    End Sub

    <Fact>
    Public Sub FractionsSurviveGetThenSetInACommaCulture()
        Dim before = Threading.Thread.CurrentThread.CurrentCulture
        ' In de-DE the decimal separator is a comma, so "2.5" and "12.5" test how the program
        ' writes and reads fractions under another thread culture.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            Dim f = ShowForm()
            f.KerkytheaPointMultiplier.Text = "2.5"
            f.CameraDistance.Text = "12.5"
            ' Two rounds: the second Set sends back the text the first Get displayed. A value
            ' shown in a form that Set reads differently would drift by the end.
            For i As Integer = 1 To 2
                Press(f.KerkytheaSetData) : Press(f.KerkytheaGetData)
                Press(f.SetCameraDistance) : Press(f.GetCameraDistance)
            Next
            Assert.Equal({"2.5", "12.5"}, {f.KerkytheaPointMultiplier.Text, f.CameraDistance.Text})
            f.Close()
        Finally
            ' Restored even when an assert fails, so the culture does not carry over to the tests
            ' that follow.
            Threading.Thread.CurrentThread.CurrentCulture = before
        End Try
    End Sub

    <Fact>
    Public Sub SnapshotShowsAFrameOfTheBackgroundColour()
        Dim f = ShowForm()
        f.BackgroundCombo.SelectedIndex = 3
        f.BackgroundRed.Text = "1" : f.BackgroundGreen.Text = "0.5" : f.BackgroundBlue.Text = "0"
        Press(f.BackgroundSet)
        Press(f.GetOglSnapshot)
        Application.DoEvents()
        ' The picture box area is copied from the screen, so the check is on what is displayed.
        Dim box = f.OglSnapshot_Image
        Dim screen As New System.Drawing.Bitmap(box.Width, box.Height)
        Using g = System.Drawing.Graphics.FromImage(screen)
            g.CopyFromScreen(box.PointToScreen(System.Drawing.Point.Empty), System.Drawing.Point.Empty, box.Size)
        End Using
        ' Two pixels, each one in from opposite corners. Green 0.5 of 255 is 127.5, shown as 128,
        ' so the expected colour is 255, 128, 0.
        For Each p In {New System.Drawing.Point(1, 1), New System.Drawing.Point(box.Width - 2, box.Height - 2)}
            Dim c = screen.GetPixel(p.X, p.Y)
            Assert.Equal({255, 128, 0}, {CInt(c.R), CInt(c.G), CInt(c.B)})
        Next
        f.Close()
    End Sub

    <Fact>
    Public Sub TextIsSentWithItsSettingsAndSelectFontSetsTheName()
        Dim f = ShowForm()
        Dim chosen As String = Nothing
        ' Used only to find the dialog's family list box: the one whose items contain this name.
        Dim family = New System.Drawing.Font("Arial", 16).Name ' the family the dialog opens on
        Dim t As New Timer() With {.Interval = 100}
        ' While the font dialog is modal, this tick selects the last family in the list, records
        ' its text and presses OK.
        AddHandler t.Tick, Sub()
                               For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If frm.GetType().Name <> "DialogForm" Then Continue For
                                   Dim list = AllOf(Of ListBox)(frm).First(Function(l) l.Items.Contains(family))
                                   list.SelectedIndex = list.Items.Count - 1
                                   chosen = list.Text
                                   AllOf(Of Button)(frm).First(Function(b) b.Text = "OK").PerformClick()
                                   t.Stop()
                               Next
                           End Sub
        t.Start()
        Press(f.TextSelectFont)
        t.Stop()
        ' Choosing a font must leave a _controlfp entry in the trace.
        Assert.Contains(TraceLines(), Function(l) l.StartsWith("_controlfp "))
        Assert.False(String.IsNullOrEmpty(chosen))
        Assert.Equal(chosen, f.TextFontName.Text)
        ' Cleared so the checks below see only the text conversion's calls.
        ClearTrace()
        f.TextEdit.Text = "Abc"
        f.TextHeight.Text = "2" : f.TextDepth.Text = "0.5" : f.TextBorder.Text = "0.1"
        f.TextExtrude.Checked = True
        Press(f.ConvertText)
        Dim lines = TraceLines()
        Assert.Contains("At3d_TTF_SetFaceName """ & chosen & """", lines)
        Assert.Contains("At3d_WriteFlag 58 1", lines)
        Assert.Contains("At3d_TTF_SetHeight 2", lines)
        Assert.Contains("At3d_TTF_SetDepth 0.5", lines)
        Assert.Contains("At3d_TTF_SetBorder 0.1", lines)
        ' The conversion comes last, after every setting it uses, and the trace records its result
        ' 0.
        Assert.Equal("At3d_TTF_To3D ""Abc"" -> 0", lines.Last())
        ' Paste must carry the non-ASCII characters into the Unicode edit unchanged, and the
        ' Unicode conversion then sends them as typed.
        Clipboard.SetText("Grüße")
        Press(f.TextPaste)
        Assert.Equal("Grüße", f.TextUnicodeEdit.Text)
        Press(f.ConvertUnicodeText)
        Assert.Equal("At3d_TTF_Unicode_To_3D ""Grüße"" -> 0", TraceLines().Last())
        f.Close()
    End Sub

    <Fact>
    Public Sub OtherSettingsReachTheLibraryAsTyped()
        Dim f = ShowForm()
        f.MayaVersion.Text = "2011"
        Press(f.SetMayaVersion)
        f.DirectxFramePrefix.Text = "F_"
        Press(f.SetDirectxFramePrefix)
        ' Left empty, the name appears in the trace as "null".
        f.NewEmbeddedName.Text = ""
        Press(f.RenameEmbeddedTextures)
        Press(f.Convert3D_To_2D)
        Press(f.SetWhiteForUvLayers)
        f.RevolveCameraX.Text = "1" : f.RevolveCameraY.Text = "2" : f.RevolveCameraZ.Text = "3" : f.RevolveCameraSeconds.Text = "0.5"
        Press(f.RevolveCameraStart)
        Press(f.RevolveCameraStop)
        f.RotateCameraSimulateX.Text = "4" : f.RotateCameraSimulateY.Text = "-2" : f.RotateCameraSimulateSeconds.Text = "0.25"
        Press(f.RotateCameraSimulateStart)
        Press(f.RotateCameraSimulateStop)
        Press(f.ShowStatusbar)
        Press(f.HideStatusbar)
        Press(f.ShowSecurity)
        Dim lines = TraceLines()
        ' Each expected line is the call name followed by its arguments as typed, with strings in
        ' quotes.
        For Each expected In {"At3d_Set_Maya_Version ""2011""", "At3d_Set_DirectX_Frame_Prefix 1 ""F_""",
                              "At3d_Rename_Embedded_Textures ""null""", "At3d_Convert_3D_To_2D", "At3d_Set_White_For_UV_Layers",
                              "At3d_Revolve_Camera_Start 1 2 3 0.5", "At3d_Revolve_Camera_Stop",
                              "At3d_Rotate_Camera_Simulation_Start 4 -2 0.25", "At3d_Rotate_Camera_Simulation_Stop",
                              "At3d_Show_Statusbar", "At3d_Hide_Statusbar", "At3d_ShowSecurity"}
            Assert.Contains(expected, lines)
        Next
        f.Close()
    End Sub

    <Fact>
    Public Sub XyzAndBitmapReadSettingsReachTheLibraryAsTyped()
        ' A new folder for each run, so files left by earlier runs cannot be picked up.
        Dim dir = Path.Combine(Path.GetTempPath(), "settings-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir) ' kept: Mono's file dialog opens on the last folder it used
        Dim xyz = Path.Combine(dir, "grid.xyz"), bmp = Path.Combine(dir, "to3d", "relief.bmp"), dem = Path.Combine(dir, "dem", "relief.bmp")
        File.WriteAllText(xyz, "0 0 0")
        For Each image In {bmp, dem} ' each in its own folder: Mono's image file dialogs hang on a folder that holds an image
            Directory.CreateDirectory(Path.GetDirectoryName(image)) : File.WriteAllText(image, "")
        Next
        Dim f = ShowForm()
        f.XyzSkipDlg.Checked = True
        f.XyzMeshType.Checked = True
        f.XyzSaveAsDXF.Checked = True
        f.XyzReadClip.Checked = True
        f.XyzRows.Text = "3" : f.XyzColumns.Text = "4"
        f.XyzFromRow.Text = "1" : f.XyzToRow.Text = "2" : f.XyzFromColumn.Text = "0" : f.XyzToColumn.Text = "3"
        ' Press answers the Read button's file dialog with the path passed to it.
        f.InCombo.SelectedIndex = 41
        Press(f.Read, xyz)
        ' The second read of the same file adds the scan type, z scaling and no-data settings.
        f.XyzScanType.Checked = True
        f.XyzScaleZ.Checked = True : f.XyzScaleFactorZ.Text = "2.5"
        f.XyzUseNoData.Checked = True : f.XyzNoDataValue.Text = "-9999" : f.XyzNoDataReplaceValue.Text = "7"
        Press(f.Read, xyz)
        f.BitmapTo3D_SkipDlg.Checked = True
        f.BitmapTo3D_ExtrudeHeight.Text = "1.5"
        f.InCombo.SelectedIndex = 5
        Press(f.Read, bmp)
        ' Deleted once read, so the folder the next file dialog opens on no longer holds an image.
        File.Delete(bmp)
        f.BitmapToDem_SkipDlg.Checked = True
        f.BitmapToDem_Multiplier1.Text = "2" : f.BitmapToDem_Multiplier2.Text = "3"
        f.BitmapToDem_MinHeight.Text = "1" : f.BitmapToDem_Spacing.Text = "10"
        f.InCombo.SelectedIndex = 6
        Press(f.Read, dem)
        File.Delete(dem)
        Dim lines = TraceLines()
        ' The clip rectangle is sent as from row, to row, from column, to column. The DXF output
        ' file is the xyz path with a .dxf extension, followed by 1.
        For Each expected In {"At3d_XYZ_SetDelimiters "", ;""", "At3d_XYZ_SetRowsColumns 3 4", "At3d_XYZ_SetClipRectangle 1 2 0 3",
                              "At3d_XYZ_SetDxfOutFile """ & Path.ChangeExtension(xyz, ".dxf") & """ 1",
                              "At3d_XYZ_SetScaleFactorZ 2.5", "At3d_XYZ_SetNoDataValue -9999", "At3d_XYZ_SetNoDataReplaceValue 7",
                              "At3d_SetBitmapTo3D_ExtrudeHeight 1.5", "At3d_SetBitmapToLandscapeValues 2 3 1 10"}
            Assert.Contains(expected, lines)
        Next
        f.Close()
    End Sub
End Class

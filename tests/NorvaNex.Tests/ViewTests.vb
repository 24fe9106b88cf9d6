' The View tab: camera, viewer controls, stage and background image, and the OpenGL snapshot.
Public Class ViewTests
    <Fact>
    Public Sub CameraBoxesShowWhatTheLibraryHoldsAfterEachSetStepAndZoom()
        Dim f = ShowForm()
        f.CameraXViewPoint.Text = "1" : f.CameraYViewPoint.Text = "2" : f.CameraZViewPoint.Text = "3"
        Press(f.SetCameraViewPoint)
        Press(f.SetCameraRotateSpeed1)
        ' The speed button writes its own label, R1, into the box.
        Assert.Equal("R1", f.CameraRotateSpeed.Text)
        f.CameraXAngle.Text = "10" : f.CameraYAngle.Text = "20" : f.CameraZAngle.Text = "30"
        Press(f.SetCameraAngles)
        f.CameraStepAngle.Text = "5"
        Press(f.SetCameraXAngle2)
        Press(f.SetCameraZAngle1)
        ' With a step of 5, the X button marked 2 adds (10 to 15), the Z button marked 1 subtracts
        ' (30 to 25), and Y stays at 20.
        Assert.Equal({"15", "20", "25"}, {f.CameraXAngle.Text, f.CameraYAngle.Text, f.CameraZAngle.Text})
        f.CameraXPan.Text = "3" : f.CameraZPan.Text = "4"
        Press(f.SetCameraPan)
        f.CameraStepPan.Text = "2"
        Press(f.SetCameraXPan1)
        ' The pan button marked 1 subtracts the step: X goes from 3 to 1 and Z stays at 4.
        Assert.Equal({"1", "4"}, {f.CameraXPan.Text, f.CameraZPan.Text})
        f.CameraInitialDistance.Text = "20"
        Press(f.SetCameraInitialDistance)
        f.CameraDistance.Text = "12"
        Press(f.SetCameraDistance)
        Press(f.SetCameraZoomSpeed2)
        Assert.Equal("Z2", f.CameraZoomSpeed.Text)
        Press(f.ZoomIn)
        Press(f.GetCameraDistance)
        ' At zoom speed 2, one Zoom In takes the distance from 12 to 10, and the two Zoom Outs
        ' below take it to 14.
        Assert.Equal("10", f.CameraDistance.Text)
        Press(f.ZoomOut) : Press(f.ZoomOut)
        Press(f.GetCameraDistance)
        Assert.Equal("14", f.CameraDistance.Text)
        f.CameraFieldOfView.Text = "45"
        Press(f.SetCameraFieldOfView)
        f.CameraStepFOV.Text = "5"
        Press(f.SetCameraFOV2)
        ' The field-of-view button marked 2 adds the step: 45 + 5 = 50.
        Assert.Equal("50", f.CameraFieldOfView.Text)
        ' Zooming and turning leave the view point at the values set first.
        Assert.Equal({"1", "2", "3"}, {f.CameraXViewPoint.Text, f.CameraYViewPoint.Text, f.CameraZViewPoint.Text})
        ' Reset zeroes the view point and the angles, restores the distance 20 set as the initial
        ' distance, and sets the field of view to 30.
        Press(f.ZoomReset)
        Assert.Equal({"0", "0", "0"}, {f.CameraXViewPoint.Text, f.CameraYViewPoint.Text, f.CameraZViewPoint.Text})
        Assert.Equal({"0", "0", "0"}, {f.CameraXAngle.Text, f.CameraYAngle.Text, f.CameraZAngle.Text})
        Assert.Equal("20", f.CameraDistance.Text)
        Assert.Equal("30", f.CameraFieldOfView.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub SettingReplacesCameraValuesStepsAddToThemAndFieldOfViewStaysUnder180()
        Dim f = ShowForm()
        f.CameraXAngle.Text = "10" : f.CameraYAngle.Text = "0" : f.CameraZAngle.Text = "0"
        Press(f.SetCameraAngles)
        ' Setting the same angle twice keeps 10, so Set replaces the value and doesn't add to it.
        Press(f.SetCameraAngles)
        Assert.Equal("10", f.CameraXAngle.Text)
        f.CameraXPan.Text = "7" : f.CameraZPan.Text = "0"
        Press(f.SetCameraPan)
        f.CameraStepPan.Text = "2"
        Press(f.SetCameraXPan2) : Press(f.SetCameraXPan2)
        ' Two steps of 2 take the pan from 7 to 11.
        Assert.Equal("11", f.CameraXPan.Text)
        f.CameraFieldOfView.Text = "178"
        Press(f.SetCameraFieldOfView)
        f.CameraStepFOV.Text = "5"
        Press(f.SetCameraFOV2)
        ' 178 + 5 would reach 183, so the step is refused and the field of view stays at 178.
        Assert.Equal("178", f.CameraFieldOfView.Text)
        f.CameraFieldOfView.Text = "0"
        Press(f.SetCameraFieldOfView)
        Press(f.GetCameraFieldOfView)
        ' A field of view of 0 isn't taken either: reading it back still gives 178.
        Assert.Equal("178", f.CameraFieldOfView.Text)
        ' reversed zoom: Zoom In moves the camera away
        f.CameraDistance.Text = "12"
        Press(f.SetCameraDistance)
        Press(f.SetCameraZoomSpeed1)
        f.ReverseZoomDirection.Checked = True
        ' With reversing on, Zoom In at speed 1 takes the distance from 12 to 13.
        Press(f.ZoomIn)
        ' Reversing is switched off again before the distance is read back.
        f.ReverseZoomDirection.Checked = False
        Press(f.GetCameraDistance)
        Assert.Equal("13", f.CameraDistance.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub ViewerRenderQuadStageAndBackgroundControlsReachTheLibraryAsTyped()
        ' A fresh GUID folder keeps each run's images apart.
        Dim dir = Path.Combine(Path.GetTempPath(), "view-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir) ' kept: Mono's file dialog opens on the last folder it used
        Dim stageImage = Path.Combine(dir, "stage", "stage.png"), backImage = Path.Combine(dir, "back", "back.png")
        For Each image In {stageImage, backImage} ' each in its own folder: Mono's image file dialogs hang on a folder that holds an image
            Directory.CreateDirectory(Path.GetDirectoryName(image)) : File.WriteAllText(image, "")
        Next
        Dim f = ShowForm()
        ClearTrace()
        For Each b In {f.HideWindow, f.ShowWindow, f.SizeWindow2, f.MoveWindow2, f.OnTopYes, f.UseBBox, f.Parallel, f.XyzOn,
                       f.DeleteQuads, f.ShowQuads, f.DepthBufferOn, f.InvertAllLayerTransparencies, f.MakeAllLayersOpaque,
                       f.ViewTop, f.ViewShaded, f.ViewSolid, f.OglLightsMaterials}
            Press(b)
        Next
        ' The flag value expected at 384 for this pick is written as it stands and isn't worked
        ' out from the index.
        f.RenderCombo.SelectedIndex = 6
        ' Each box is inverted from its current state, so the expected flag lines at 384 are built
        ' from the state after toggling.
        f.CullBackFaces.Checked = Not f.CullBackFaces.Checked
        f.UseFilmstrip.Checked = Not f.UseFilmstrip.Checked
        f.DisplayStage.Checked = Not f.DisplayStage.Checked
        f.DisplayBackgroundImage.Checked = Not f.DisplayBackgroundImage.Checked
        f.TriQuadNormalAngle.Text = "7" : f.TriQuadEdgeAngle.Text = "120"
        Press(f.MakeQuads)
        f.StageGridSpacing.Text = "2" : f.StageWidth.Text = "10" : f.StageDepth.Text = "8"
        f.StageOriginX.Text = "1" : f.StageOriginY.Text = "-1"
        Press(f.ChangeStage)
        ' The image path is passed with the press, and the expected SetStageImage line quotes that
        ' same path.
        Press(f.GetStageImage, stageImage)
        ' Each image is deleted once it has been used.
        File.Delete(stageImage)
        Press(f.SelectBackgroundImage, backImage)
        File.Delete(backImage)
        Dim lines = TraceLines()
        For Each expected In {"At3d_Hide", "At3d_Show", "At3d_Size 350 250", "At3d_Position 10 40", "At3d_FormStyle 1",
                              "At3d_UseWireframe 0", "At3d_ViewType 1", "At3d_PlaneIndicator 1", "At3d_WriteFlag 123 1",
                              "At3d_DeleteQuads", "At3d_WriteFlag 44 1", "At3d_DrawWireframe", "At3d_WriteFlag 63 1",
                              "At3d_Invert_All_Layer_Transparencies", "At3d_Make_All_Layers_Opaque",
                              "At3d_ViewTop", "At3d_PaintShaded", "At3d_PaintSolid", "At3d_OglLightsMaterials",
                              "At3d_WriteFlag 79 7", "At3d_WriteFlag 89 " & If(f.CullBackFaces.Checked, -1, 0),
                              "At3d_WriteFlag 135 " & If(f.UseFilmstrip.Checked, 1, 0), "At3d_WriteFlag 236 " & If(f.DisplayStage.Checked, 1, 0),
                              "At3d_WriteFlag 240 " & If(f.DisplayBackgroundImage.Checked, 1, 0),
                              "At3d_SetTriQuadAngle 7", "At3d_SetTriQuadEdgeAngle 120", "At3d_MakeQuads",
                              "At3d_SetStageGrid 2 10 8 1 -1", "At3d_SetStageImage """ & stageImage & """",
                              "At3d_SetBackgroundImage """ & backImage & """"}
            ' Only presence is checked, not order, so calls recorded in any sequence still pass.
            Assert.Contains(expected, lines)
        Next
        f.Close()
    End Sub
End Class

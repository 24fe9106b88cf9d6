' The View tab: camera, viewer controls, stage and background image, and the OpenGL snapshot.
Public Class ViewTests
    <Fact>
    Public Sub CameraBoxesShowWhatTheLibraryHoldsAfterEachSetStepAndZoom()
        Dim f = ShowForm()
        f.TabControl1.SelectedTab = f.TabPageView
        f.CameraXViewPoint.Text = "1" : f.CameraYViewPoint.Text = "2" : f.CameraZViewPoint.Text = "3"
        f.SetCameraViewPoint.PerformClick()
        f.SetCameraRotateSpeed1.PerformClick()
        Assert.Equal("R1", f.CameraRotateSpeed.Text)
        f.CameraXAngle.Text = "10" : f.CameraYAngle.Text = "20" : f.CameraZAngle.Text = "30"
        f.SetCameraAngles.PerformClick()
        f.CameraStepAngle.Text = "5"
        f.SetCameraXAngle2.PerformClick()
        f.SetCameraZAngle1.PerformClick()
        Assert.Equal({"15", "20", "25"}, {f.CameraXAngle.Text, f.CameraYAngle.Text, f.CameraZAngle.Text})
        f.CameraXPan.Text = "3" : f.CameraZPan.Text = "4"
        f.SetCameraPan.PerformClick()
        f.CameraStepPan.Text = "2"
        f.SetCameraXPan1.PerformClick()
        Assert.Equal({"1", "4"}, {f.CameraXPan.Text, f.CameraZPan.Text})
        f.CameraInitialDistance.Text = "20"
        f.SetCameraInitialDistance.PerformClick()
        f.CameraDistance.Text = "12"
        f.SetCameraDistance.PerformClick()
        f.SetCameraZoomSpeed2.PerformClick()
        Assert.Equal("Z2", f.CameraZoomSpeed.Text)
        f.ZoomIn.PerformClick()
        f.GetCameraDistance.PerformClick()
        Assert.Equal("10", f.CameraDistance.Text)
        f.ZoomOut.PerformClick() : f.ZoomOut.PerformClick()
        f.GetCameraDistance.PerformClick()
        Assert.Equal("14", f.CameraDistance.Text)
        f.CameraFieldOfView.Text = "45"
        f.SetCameraFieldOfView.PerformClick()
        f.CameraStepFOV.Text = "5"
        f.SetCameraFOV2.PerformClick()
        Assert.Equal("50", f.CameraFieldOfView.Text)
        Assert.Equal({"1", "2", "3"}, {f.CameraXViewPoint.Text, f.CameraYViewPoint.Text, f.CameraZViewPoint.Text})
        f.ZoomReset.PerformClick()
        Assert.Equal({"0", "0", "0"}, {f.CameraXViewPoint.Text, f.CameraYViewPoint.Text, f.CameraZViewPoint.Text})
        Assert.Equal({"0", "0", "0"}, {f.CameraXAngle.Text, f.CameraYAngle.Text, f.CameraZAngle.Text})
        Assert.Equal("20", f.CameraDistance.Text)
        Assert.Equal("30", f.CameraFieldOfView.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub SettingReplacesCameraValuesStepsAddToThemAndFieldOfViewStaysUnder180()
        Dim f = ShowForm()
        f.TabControl1.SelectedTab = f.TabPageView
        f.CameraXAngle.Text = "10" : f.CameraYAngle.Text = "0" : f.CameraZAngle.Text = "0"
        f.SetCameraAngles.PerformClick()
        f.SetCameraAngles.PerformClick()
        Assert.Equal("10", f.CameraXAngle.Text)
        f.CameraXPan.Text = "7" : f.CameraZPan.Text = "0"
        f.SetCameraPan.PerformClick()
        f.CameraStepPan.Text = "2"
        f.SetCameraXPan2.PerformClick() : f.SetCameraXPan2.PerformClick()
        Assert.Equal("11", f.CameraXPan.Text)
        f.CameraFieldOfView.Text = "178"
        f.SetCameraFieldOfView.PerformClick()
        f.CameraStepFOV.Text = "5"
        f.SetCameraFOV2.PerformClick()
        Assert.Equal("178", f.CameraFieldOfView.Text)
        f.CameraFieldOfView.Text = "0"
        f.SetCameraFieldOfView.PerformClick()
        f.GetCameraFieldOfView.PerformClick()
        Assert.Equal("178", f.CameraFieldOfView.Text)
        ' reversed zoom: Zoom In moves the camera away
        f.CameraDistance.Text = "12"
        f.SetCameraDistance.PerformClick()
        f.SetCameraZoomSpeed1.PerformClick()
        f.ReverseZoomDirection.Checked = True
        f.ZoomIn.PerformClick()
        f.ReverseZoomDirection.Checked = False
        f.GetCameraDistance.PerformClick()
        Assert.Equal("13", f.CameraDistance.Text)
        f.Close()
    End Sub
End Class

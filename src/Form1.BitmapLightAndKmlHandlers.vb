' Connects the form's controls to the shared at3dData object and to the native At3dPrototypes
' calls for background images, bitmap-to-3D and bitmap-to-landscape options, bevel-set layers,
' OpenGL snapshots and lighting, camera revolving, layer extents and KML placement. Most check-box
' handlers store 1 or 0 in an at3dData flag; three of them also pass the flag to At3d_WriteFlag at
' once, and the others only store it. Text boxes become numbers through Val only when a Get_
' method or a Set button runs, so typing alone changes nothing in at3dData. Cursor fields such as
' textNextLayer, editNextLayer and layerMinMaxNextLayer carry the last layer position between
' clicks, and oglSelectedLight decides which directional light GetOglLight and SetOglLight_Click
' work on. The KML methods copy values both ways between at3dData and the page, keeping latitude
' and longitude magnitudes in number boxes and their signs in check boxes.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stores the check state as 1 or 0 and hands it straight to the native side with
    ''' At3d_WriteFlag under the number 240; the debug-message and zoom-direction handlers do the
    ''' same with 251 and 252.
    ''' </summary>
    Private Sub DisplayBackgroundImage_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DisplayBackgroundImage.CheckedChanged

        If DisplayBackgroundImage.Checked Then
            at3dData.backgroundImageUseFlag = 1
        Else
            at3dData.backgroundImageUseFlag = 0
        End If
        At3dPrototypes.At3d_WriteFlag(240, at3dData.backgroundImageUseFlag)

    End Sub

    Private Sub SelectBackgroundImage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SelectBackgroundImage.Click

        at3dData.GetBackgroundImage()
        Return

    End Sub

    Private Sub ReadAndRotateFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ReadAndRotateFile.Click

        at3dData.ReadAndRotateFile()
        Return

    End Sub

    ''' <summary>
    ''' Like the other bitmap-to-3D and bitmap-to-DEM option boxes, this only records the choice as
    ''' 1 or 0 in at3dData; no native call is made here.
    ''' </summary>
    Private Sub BitmapTo3D_SkipDlg_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles BitmapTo3D_SkipDlg.CheckedChanged

        If BitmapTo3D_SkipDlg.Checked Then
            at3dData.bitmapTo3D_SkipDlg_Flag = 1
        Else
            at3dData.bitmapTo3D_SkipDlg_Flag = 0
        End If

    End Sub

    Private Sub BitmapTo3D_Decode0_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles BitmapTo3D_Decode0.CheckedChanged

        If BitmapTo3D_Decode0.Checked Then
            at3dData.bitmapTo3D_Decode0_Flag = 1
        Else
            at3dData.bitmapTo3D_Decode0_Flag = 0
        End If

    End Sub

    Private Sub BitmapTo3D_SaveOutlines_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles BitmapTo3D_SaveOutlines.CheckedChanged

        If BitmapTo3D_SaveOutlines.Checked Then
            at3dData.bitmapTo3D_SaveOutlines_Flag = 1
        Else
            at3dData.bitmapTo3D_SaveOutlines_Flag = 0
        End If

    End Sub

    Private Sub BitmapTo3D_AddFaces_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles BitmapTo3D_AddFaces.CheckedChanged

        If BitmapTo3D_AddFaces.Checked Then
            at3dData.bitmapTo3D_AddFaces_Flag = 1
        Else
            at3dData.bitmapTo3D_AddFaces_Flag = 0
        End If

    End Sub

    Private Sub BitmapTo3D_Extrude_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles BitmapTo3D_Extrude.CheckedChanged

        If BitmapTo3D_Extrude.Checked Then
            at3dData.bitmapTo3D_Extrude_Flag = 1
        Else
            at3dData.bitmapTo3D_Extrude_Flag = 0
        End If

    End Sub

    ''' <summary>
    ''' Val reads the leading number and stops at the first character it cannot parse, so "2.5 mm"
    ''' stores 2.5 and an empty or non-numeric box stores 0.
    ''' </summary>
    Public Sub Get_BitmapTo3D_Data()

        at3dData.bitmapTo3D_ExtrudeHeight = Val(BitmapTo3D_ExtrudeHeight.Text)
        Return

    End Sub

    Private Sub BitmapToDem_SkipDlg_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles BitmapToDem_SkipDlg.CheckedChanged

        If BitmapToDem_SkipDlg.Checked Then
            at3dData.bitmapToDem_SkipDlg_Flag = 1
        Else
            at3dData.bitmapToDem_SkipDlg_Flag = 0
        End If

    End Sub

    Private Sub BitmapToDem_SeaLevel_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles BitmapToDem_SeaLevel.CheckedChanged

        If BitmapToDem_SeaLevel.Checked Then
            at3dData.bitmapToDem_SeaLevel_Flag = 1
        Else
            at3dData.bitmapToDem_SeaLevel_Flag = 0
        End If

    End Sub

    ''' <summary>
    ''' Copies the four landscape settings from their text boxes into at3dData together; until this
    ''' runs, at3dData keeps the previous numbers whatever the boxes show.
    ''' </summary>
    Public Sub Get_BitmapToLandscape_Data()

        at3dData.bitmapToDem_BelowMultiplier = Val(BitmapToDem_Multiplier1.Text)
        at3dData.bitmapToDem_AboveMultiplier = Val(BitmapToDem_Multiplier2.Text)
        at3dData.bitmapToDem_MinHeight = Val(BitmapToDem_MinHeight.Text)
        at3dData.bitmapToDem_XY_Spacing = Val(BitmapToDem_Spacing.Text)
        Return

    End Sub

    Private Sub TextMakeBevelSets_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TextMakeBevelSets.Click

        at3dData.Text_MakeBevelSets()
        ' The layer list is only walked when bevelSetsFlag is set after Text_MakeBevelSets
        ' returns; the start position 0 makes At3d_GetNextLayer begin at the first layer, and the
        ' position it returns is kept in textNextLayer for TextSelectLayer_Click.
        If at3dData.bevelSetsFlag Then
            at3dData.textNextLayer = At3dPrototypes.At3d_GetNextLayer(0, at3dData.textName(0))
            TextLayerName.Text = AE.GetString(at3dData.textName)
        End If
        Return

    End Sub

    ''' <summary>
    ''' Steps on from the position stored in textNextLayer, so each click shows the following layer
    ''' name; bevelSetsFlag is shared with EditMakeBevelSets_Click, so a build there also enables
    ''' this button, and with the flag zero the click does nothing.
    ''' </summary>
    Private Sub TextSelectLayer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TextSelectLayer.Click

        If at3dData.bevelSetsFlag Then
            ' textName(0) is passed by reference as the start of the name buffer, and the buffer's
            ' contents are shown in TextLayerName afterwards.
            at3dData.textNextLayer = At3dPrototypes.At3d_GetNextLayer(at3dData.textNextLayer, at3dData.textName(0))
            TextLayerName.Text = AE.GetString(at3dData.textName)
        End If
        Return

    End Sub

    Private Sub EditMakeBevelSets_Click(ByVal sender As Object, ByVal e As EventArgs) Handles EditMakeBevelSets.Click

        ' Here the native result is written straight into bevelSetsFlag; when it is nonzero the
        ' first layer is found from position 0, its name shown in EditName, that set selected on
        ' the native side, and only then DisplayExtrudeBevelFlags runs.
        at3dData.bevelSetsFlag = At3dPrototypes.At3d_Edit_Make_Bevel_Sets()
        If at3dData.bevelSetsFlag Then
            at3dData.editNextLayer = At3dPrototypes.At3d_GetNextLayer(0, at3dData.editName(0))
            EditName.Text = AE.GetString(at3dData.editName)
            At3dPrototypes.At3d_Edit_Select_Bevel_Set(at3dData.editName(0))
            DisplayExtrudeBevelFlags()
        End If
        Return

    End Sub

    ''' <summary>
    ''' The three Modo options and the texture-search option are only stored in at3dData as 1 or 0;
    ''' nothing is sent to the native side here.
    ''' </summary>
    Private Sub ModoCameraSunlight_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ModoCameraSunlight.CheckedChanged

        If ModoCameraSunlight.Checked Then
            at3dData.modoCameraSunlightFlag = 1
        Else
            at3dData.modoCameraSunlightFlag = 0
        End If

    End Sub

    Private Sub ModoHierarchy_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ModoHierarchy.CheckedChanged

        If ModoHierarchy.Checked Then
            at3dData.modoHierarchyFlag = 1
        Else
            at3dData.modoHierarchyFlag = 0
        End If

    End Sub

    Private Sub ModoWithJoints_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ModoWithJoints.CheckedChanged

        If ModoWithJoints.Checked Then
            at3dData.modoWithJointsFlag = 1
        Else
            at3dData.modoWithJointsFlag = 0
        End If

    End Sub

    Private Sub TextureSearch_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextureSearch.CheckedChanged

        If TextureSearch.Checked Then
            at3dData.textureSearchFlag = 1
        Else
            at3dData.textureSearchFlag = 0
        End If

    End Sub

    Private Sub GetOglSnapshot_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GetOglSnapshot.Click

        Dim alf As Byte
        Dim blu As Byte
        Dim grn As Byte
        Dim lineWidth As Integer
        Dim red As Byte
        Dim snapshotIndex As Integer
        Dim wid As Integer
        Dim dataOfst As IntPtr
        Dim hgt As Integer
        Dim result As Integer
        Dim xIdx As Integer
        Dim yIdx As Integer

        ' The capture takes the picture box's current size, so resizing the control changes the
        ' snapshot size; pixels are read back 4 bytes each, so 200 x 100 needs an 80,000-byte
        ' buffer.
        wid = OglSnapshot_Image.Width

        hgt = OglSnapshot_Image.Height

        ' An upper bound of wid * hgt * 4 - 1 gives exactly wid * hgt * 4 bytes, and pixBuff(0) is
        ' passed by reference as the start of that block.
        Dim pixBuff(wid * hgt * 4 - 1) As Byte
        result = At3dPrototypes.At3d_Get_OGL_Snapshot(pixBuff(0), wid, hgt)
        ' On a result below 1 the method leaves before touching the old bitmap, so the picture box
        ' keeps showing the previous snapshot.
        If result < 1 Then Return

        ' lineWidth is 3 bytes per pixel rounded up to a multiple of 4 (wid = 5 gives 16); it is
        ' not used, as the 32-bit bitmap below allocates its own rows.
        lineWidth = ((3 * wid + 3) \ 4) * 4

        ' The previous bitmap is disposed before the new one replaces it; on the first click
        ' OglSnapShot_Bitmap is Nothing and there is nothing to free.
        If OglSnapShot_Bitmap Is Nothing Then
        Else
            OglSnapShot_Bitmap.Dispose()
        End If
        ' The bitmap allocates its own rows of 4 bytes per pixel: a stride with no pixel memory
        ' (dataOfst is zero) corrupted Mono's heap, and Mono shows a 24-bit bitmap as nothing.
        OglSnapShot_Bitmap = New Bitmap(wid, hgt, System.Drawing.Imaging.PixelFormat.Format32bppRgb)
        OglSnapshot_Image.Image = OglSnapShot_Bitmap

        For yIdx = 0 To hgt - 1
            ' Source rows are packed at wid * 4 bytes each; SetPixel places each pixel in the bitmap.
            snapshotIndex = yIdx * wid * 4
            For xIdx = 0 To wid - 1
                red = pixBuff(snapshotIndex)
                grn = pixBuff(snapshotIndex + 1)
                blu = pixBuff(snapshotIndex + 2)
                alf = pixBuff(snapshotIndex + 3)
                snapshotIndex += 4
                ' Source row 0 is written to bitmap row hgt - 1, so the image is flipped
                ' vertically; with hgt = 100 the row at yIdx 10 lands on row 89. Bytes arrive in
                ' red, green, blue, alpha order and Color.FromArgb takes alpha first.
                OglSnapShot_Bitmap.SetPixel(xIdx, hgt - 1 - yIdx, Color.FromArgb(alf, red, grn, blu))
            Next xIdx
        Next yIdx

    End Sub

    Private Sub DisplayOglDebugMsgs_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DisplayOglDebugMsgs.CheckedChanged

        If DisplayOglDebugMsgs.Checked Then
            at3dData.oglDebugMsgFlag = 1
        Else
            at3dData.oglDebugMsgFlag = 0
        End If
        ' Sent at once under 251, in the same way as the background-image flag.
        At3dPrototypes.At3d_WriteFlag(251, at3dData.oglDebugMsgFlag)

    End Sub

    Private Sub ShowStatusbar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ShowStatusbar.Click

        At3dPrototypes.At3d_Show_Statusbar()

    End Sub

    Private Sub HideStatusbar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HideStatusbar.Click

        At3dPrototypes.At3d_Hide_Statusbar()

    End Sub

    Private Sub RevolveCameraStart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RevolveCameraStart.Click

        Dim x As Double
        Dim y As Double
        Dim z As Double
        Dim seconds As Double

        ' Val turns blank boxes into 0; the revolve keeps going until RevolveCameraStop_Click
        ' calls At3d_Revolve_Camera_Stop.
        x = Val(RevolveCameraX.Text)
        y = Val(RevolveCameraY.Text)
        z = Val(RevolveCameraZ.Text)
        seconds = Val(RevolveCameraSeconds.Text)
        At3dPrototypes.At3d_Revolve_Camera_Start(x, y, z, seconds)

    End Sub

    Private Sub RevolveCameraStop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RevolveCameraStop.Click

        At3dPrototypes.At3d_Revolve_Camera_Stop()

    End Sub

    Private Sub ReverseZoomDirection_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ReverseZoomDirection.CheckedChanged

        If ReverseZoomDirection.Checked Then
            at3dData.reverseZoomDirectionFlag = 1
        Else
            at3dData.reverseZoomDirectionFlag = 0
        End If
        ' Sent at once under 252, like the debug-message flag.
        At3dPrototypes.At3d_WriteFlag(252, at3dData.reverseZoomDirectionFlag)

    End Sub

    Private Sub SelectFirstLayer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SelectFirstLayer.Click

        ' Resetting the cursor to 0 makes the shared SelectNextLayer_Click begin at the first
        ' layer, the same start value the bevel-set handlers pass.
        at3dData.layerMinMaxNextLayer = 0
        SelectNextLayer_Click(sender, e)

    End Sub

    Private Sub SelectNextLayer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SelectNextLayer.Click

        ' layerMinMax is a fresh local on each click; the native call receives its
        ' cloudVertexCount and minX fields by reference, and all the fields shown below are read
        ' from it after that call.
        Dim layerMinMax As CAt3dData.Layer_MinMax
        Dim result As Integer

        ' layerMinMaxNextLayer is the cursor kept between clicks; each call moves it one layer on
        ' and fills layerMinMaxName, which the next line uses to fetch that layer's counts and
        ' extents.
        at3dData.layerMinMaxNextLayer = At3dPrototypes.At3d_GetNextLayer(at3dData.layerMinMaxNextLayer, at3dData.layerMinMaxName(0))
        result = At3dPrototypes.At3d_Get_Layer_MinMax(at3dData.layerMinMaxName(0), layerMinMax.cloudVertexCount, layerMinMax.minX)
        ' A zero result returns before any box is updated, so the page keeps the previous layer's
        ' figures even though the cursor has already moved on.
        If result = 0 Then Return

        LayerMinMaxName.Text = AE.GetString(at3dData.layerMinMaxName)
        ' Numbers go into Text through Visual Basic's implicit conversion to String.
        LayerCloudVerts.Text = layerMinMax.cloudVertexCount
        LayerLineVerts.Text = layerMinMax.lineVertexCount
        LayerMeshVerts.Text = layerMinMax.meshVertexCount
        LayerLines.Text = layerMinMax.lineCount
        LayerTriangles.Text = layerMinMax.triangleCount
        LayerMinX.Text = layerMinMax.minX
        LayerMinY.Text = layerMinMax.minY
        LayerMinZ.Text = layerMinMax.minZ
        LayerMaxX.Text = layerMinMax.maxX
        LayerMaxY.Text = layerMinMax.maxY
        LayerMaxZ.Text = layerMinMax.maxZ

    End Sub

    Private Sub GetOglGlobalAmbient_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GetOglGlobalAmbient.Click

        Dim result As Integer

        ' Only the red field is passed, by reference; green, blue and alpha are read from
        ' oglGlobalAmbient after the call. A zero result leaves the boxes as they were.
        result = At3dPrototypes.At3d_Get_OGL_Global_Ambient_Light(at3dData.oglGlobalAmbient.red)
        If result = 0 Then Return

        OglGlobalAmbientRed.Text = at3dData.oglGlobalAmbient.red
        OglGlobalAmbientGreen.Text = at3dData.oglGlobalAmbient.green
        OglGlobalAmbientBlue.Text = at3dData.oglGlobalAmbient.blue
        OglGlobalAmbientAlpha.Text = at3dData.oglGlobalAmbient.alpha

    End Sub

    Private Sub SetOglGlobalAmbient_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SetOglGlobalAmbient.Click

        Dim result As Integer

        ' Only red, green and blue are taken from the form; alpha keeps whatever oglGlobalAmbient
        ' already held, for example from the last Get. A nonzero result leads to a redraw with
        ' At3d_DrawWireframe.
        at3dData.oglGlobalAmbient.red = Val(OglGlobalAmbientRed.Text)
        at3dData.oglGlobalAmbient.green = Val(OglGlobalAmbientGreen.Text)
        at3dData.oglGlobalAmbient.blue = Val(OglGlobalAmbientBlue.Text)
        result = At3dPrototypes.At3d_Set_OGL_Global_Ambient_Light(at3dData.oglGlobalAmbient.red)
        If result Then At3dPrototypes.At3d_DrawWireframe()

    End Sub

    Private Sub OglLight0_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles OglLight0.CheckedChanged

        ' Picks light 0 as the one the lighting page edits and reloads the page from the native
        ' side; the seven handlers below do the same for lights 1 to 7.
        at3dData.oglSelectedLight = 0
        GetOglLight()

    End Sub

    Private Sub OglLight1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles OglLight1.CheckedChanged

        at3dData.oglSelectedLight = 1
        GetOglLight()

    End Sub

    Private Sub OglLight2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles OglLight2.CheckedChanged

        at3dData.oglSelectedLight = 2
        GetOglLight()

    End Sub

    Private Sub OglLight3_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles OglLight3.CheckedChanged

        at3dData.oglSelectedLight = 3
        GetOglLight()

    End Sub

    Private Sub OglLight4_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles OglLight4.CheckedChanged

        at3dData.oglSelectedLight = 4
        GetOglLight()

    End Sub

    Private Sub OglLight5_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles OglLight5.CheckedChanged

        at3dData.oglSelectedLight = 5
        GetOglLight()

    End Sub

    Private Sub OglLight6_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles OglLight6.CheckedChanged

        at3dData.oglSelectedLight = 6
        GetOglLight()

    End Sub

    Private Sub OglLight7_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles OglLight7.CheckedChanged

        at3dData.oglSelectedLight = 7
        GetOglLight()

    End Sub

    Private Sub GetOglLight()

        Dim result As Integer
        ' light is the oglDirectionalLights entry for the selected index, 0 to 7 from the radio
        ' handlers; enabledFlag, the red field of each colour and position.x are passed by
        ' reference, and every other component is read from light after the call.
        Dim light As CAt3dData.OGL_LIGHT = at3dData.oglDirectionalLights(at3dData.oglSelectedLight)

        result = At3dPrototypes.At3d_Get_OGL_Directional_Light(at3dData.oglSelectedLight, light.enabledFlag, light.ambient.red, light.diffuse.red, light.specular.red, light.position.x)
        ' With a zero result the page keeps the values of whichever light was shown before.
        If result = 0 Then Return

        ' Any nonzero enabledFlag counts as enabled.
        If light.enabledFlag Then
            OglLightEnabled.Checked = True
        Else
            OglLightEnabled.Checked = False
        End If
        OglLightAmbientRed.Text = light.ambient.red
        OglLightAmbientGreen.Text = light.ambient.green
        OglLightAmbientBlue.Text = light.ambient.blue
        OglLightAmbientAlpha.Text = light.ambient.alpha
        OglLightDiffuseRed.Text = light.diffuse.red
        OglLightDiffuseGreen.Text = light.diffuse.green
        OglLightDiffuseBlue.Text = light.diffuse.blue
        OglLightDiffuseAlpha.Text = light.diffuse.alpha
        OglLightSpecularRed.Text = light.specular.red
        OglLightSpecularGreen.Text = light.specular.green
        OglLightSpecularBlue.Text = light.specular.blue
        OglLightSpecularAlpha.Text = light.specular.alpha
        OglLightPositionX.Text = light.position.x
        OglLightPositionY.Text = light.position.y
        OglLightPositionZ.Text = light.position.z

    End Sub

    Private Sub SetOglLight_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SetOglLight.Click

        Dim result As Integer
        ' Fills light from the page with the fields GetOglLight shows, except the four alpha
        ' boxes, which are not read here; enabledFlag is stored as 1 or 0.
        Dim light As CAt3dData.OGL_LIGHT = at3dData.oglDirectionalLights(at3dData.oglSelectedLight)

        If OglLightEnabled.Checked Then
            light.enabledFlag = 1
        Else
            light.enabledFlag = 0
        End If
        light.ambient.red = Val(OglLightAmbientRed.Text)
        light.ambient.green = Val(OglLightAmbientGreen.Text)
        light.ambient.blue = Val(OglLightAmbientBlue.Text)
        light.diffuse.red = Val(OglLightDiffuseRed.Text)
        light.diffuse.green = Val(OglLightDiffuseGreen.Text)
        light.diffuse.blue = Val(OglLightDiffuseBlue.Text)
        light.specular.red = Val(OglLightSpecularRed.Text)
        light.specular.green = Val(OglLightSpecularGreen.Text)
        light.specular.blue = Val(OglLightSpecularBlue.Text)
        light.position.x = Val(OglLightPositionX.Text)
        light.position.y = Val(OglLightPositionY.Text)
        light.position.z = Val(OglLightPositionZ.Text)
        ' The index passed is oglSelectedLight, so the values go to whichever light the radio
        ' handlers last selected; a nonzero result redraws the wireframe.
        result = At3dPrototypes.At3d_Set_OGL_Directional_Light(at3dData.oglSelectedLight, light.enabledFlag, light.ambient.red, light.diffuse.red, light.specular.red, light.position.x)
        If result Then At3dPrototypes.At3d_DrawWireframe()

    End Sub

    ''' <summary>
    ''' Stored as 1 or 0 in at3dData only, like the other bitmap-to-3D options.
    ''' </summary>
    Private Sub BitmapTo3D_JoinOutlines_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles BitmapTo3D_JoinOutlines.CheckedChanged

        If BitmapTo3D_JoinOutlines.Checked Then
            at3dData.bitmapTo3D_JoinOutlines_Flag = 1
        Else
            at3dData.bitmapTo3D_JoinOutlines_Flag = 0
        End If

    End Sub

    Private Sub Convert3D_To_2D_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Convert3D_To_2D.Click

        At3dPrototypes.At3d_Convert_3D_To_2D()

    End Sub

    ''' <summary>
    ''' Pushes every KML value from at3dData onto the page. Setting a check box's Checked or a combo
    ''' box's SelectedIndex raises its changed handler when the value differs, and those handlers
    ''' write the state back into at3dData; a flag of 2 shown on an unchecked box comes back as 1.
    ''' </summary>
    Public Sub Update_KML_Page()

        KmlFolderName.Text = at3dData.kmlFolderName
        KmlFolderDescription.Text = at3dData.kmlFolderDescription
        KmlPlacemarkName.Text = at3dData.kmlPlacemarkName
        KmlPlacemarkDescription.Text = at3dData.kmlPlacemarkDescription
        If at3dData.kmlUseModelsFolderFlag Then
            KmlUseModelsFolder.Checked = True
        Else
            KmlUseModelsFolder.Checked = False
        End If
        If at3dData.kmlUseImagesFolderFlag Then
            KmlUseImagesFolder.Checked = True
        Else
            KmlUseImagesFolder.Checked = False
        End If
        KmlModelsFolderName.Text = at3dData.kmlModelsFolderName
        KmlImagesFolderName.Text = at3dData.kmlImagesFolderName

        ' Display LookAt latitude and longitude
        Display_LookAt_Latitude_Longitude()

        ' Display LookAt miscellaneous parameters
        KmlLookAtAltitude.Text = at3dData.kmlLookAt_Altitude
        KmlLookAtHeading.Text = at3dData.kmlLookAt_Heading
        KmlLookAtTilt.Text = at3dData.kmlLookAt_Tilt
        KmlLookAtRange.Text = at3dData.kmlLookAt_Range

        ' Display Model latitude and longitude
        Display_Model_Latitude_Longitude()

        ' Display Model miscellaneous parameters
        KmlModelAltitude.Text = at3dData.kmlModel_Altitude
        KmlModelHeading.Text = at3dData.kmlModel_Heading
        KmlModelTilt.Text = at3dData.kmlModel_Tilt
        KmlModelRoll.Text = at3dData.kmlModel_Roll
        KmlModelScaleX.Text = at3dData.kmlModel_Scale_X
        KmlModelScaleY.Text = at3dData.kmlModel_Scale_Y
        KmlModelScaleZ.Text = at3dData.kmlModel_Scale_Z

        ' Signs are shown after the number boxes; the degree, minute and second fields themselves
        ' carry no sign.
        Display_Latitude_Longitude_Signs()

        ' SelectedIndex must be -1 or a valid item index, so a mode flag outside the combo box's
        ' item range throws ArgumentOutOfRangeException here.
        KmlLookAtAltitudeMode.SelectedIndex = at3dData.kmlLookAt_Altitude_Mode_Flag
        KmlModelAltitudeMode.SelectedIndex = at3dData.kmlModel_Altitude_Mode_Flag

        Return

    End Sub

    Private Sub Display_LookAt_Latitude_Longitude()

        ' Display LookAt latitude and longitude
        KmlLookAtLatitudeDegrees.Text = at3dData.kmlLookAt_Latitude_Degrees
        KmlLookAtLatitudeMinutes.Text = at3dData.kmlLookAt_Latitude_Minutes
        KmlLookAtLatitudeSeconds.Text = at3dData.kmlLookAt_Latitude_Seconds
        KmlLookAtLongitudeDegrees.Text = at3dData.kmlLookAt_Longitude_Degrees
        KmlLookAtLongitudeMinutes.Text = at3dData.kmlLookAt_Longitude_Minutes
        KmlLookAtLongitudeSeconds.Text = at3dData.kmlLookAt_Longitude_Seconds
        Return

    End Sub

    Private Sub Display_Model_Latitude_Longitude()

        ' Display Model latitude and longitude
        KmlModelLatitudeDegrees.Text = at3dData.kmlModel_Latitude_Degrees
        KmlModelLatitudeMinutes.Text = at3dData.kmlModel_Latitude_Minutes
        KmlModelLatitudeSeconds.Text = at3dData.kmlModel_Latitude_Seconds
        KmlModelLongitudeDegrees.Text = at3dData.kmlModel_Longitude_Degrees
        KmlModelLongitudeMinutes.Text = at3dData.kmlModel_Longitude_Minutes
        KmlModelLongitudeSeconds.Text = at3dData.kmlModel_Longitude_Seconds
        Return

    End Sub

    ''' <summary>
    ''' Math.Abs drops any minus sign typed into a box, so "-33" is stored as 33; direction is kept
    ''' only in the separate sign fields set by the sign check boxes.
    ''' </summary>
    Private Sub Get_LookAt_Latitude_Longitude()

        at3dData.kmlLookAt_Latitude_Degrees = Math.Abs(Val(KmlLookAtLatitudeDegrees.Text))
        at3dData.kmlLookAt_Latitude_Minutes = Math.Abs(Val(KmlLookAtLatitudeMinutes.Text))
        at3dData.kmlLookAt_Latitude_Seconds = Math.Abs(Val(KmlLookAtLatitudeSeconds.Text))
        at3dData.kmlLookAt_Longitude_Degrees = Math.Abs(Val(KmlLookAtLongitudeDegrees.Text))
        at3dData.kmlLookAt_Longitude_Minutes = Math.Abs(Val(KmlLookAtLongitudeMinutes.Text))
        at3dData.kmlLookAt_Longitude_Seconds = Math.Abs(Val(KmlLookAtLongitudeSeconds.Text))
        Return

    End Sub

    ''' <summary>
    ''' Same rule as Get_LookAt_Latitude_Longitude, for the model boxes: magnitudes only, signs kept
    ''' apart.
    ''' </summary>
    Private Sub Get_Model_Latitude_Longitude()

        at3dData.kmlModel_Latitude_Degrees = Math.Abs(Val(KmlModelLatitudeDegrees.Text))
        at3dData.kmlModel_Latitude_Minutes = Math.Abs(Val(KmlModelLatitudeMinutes.Text))
        at3dData.kmlModel_Latitude_Seconds = Math.Abs(Val(KmlModelLatitudeSeconds.Text))
        at3dData.kmlModel_Longitude_Degrees = Math.Abs(Val(KmlModelLongitudeDegrees.Text))
        at3dData.kmlModel_Longitude_Minutes = Math.Abs(Val(KmlModelLongitudeMinutes.Text))
        at3dData.kmlModel_Longitude_Seconds = Math.Abs(Val(KmlModelLongitudeSeconds.Text))
        Return

    End Sub

    Private Sub Display_Latitude_Longitude_Signs()

        ' Each sign is shown as checked when nonzero; because the sign handlers write back on
        ' change, showing a sign can turn a stored value such as -1 into 1.
        If at3dData.kmlLookAt_Latitude_Sign Then
            KmlLookAtLatitudeSign.Checked = True
        Else
            KmlLookAtLatitudeSign.Checked = False
        End If
        If at3dData.kmlLookAt_Longitude_Sign Then
            KmlLookAtLongitudeSign.Checked = True
        Else
            KmlLookAtLongitudeSign.Checked = False
        End If
        If at3dData.kmlModel_Latitude_Sign Then
            KmlModelLatitudeSign.Checked = True
        Else
            KmlModelLatitudeSign.Checked = False
        End If
        If at3dData.kmlModel_Longitude_Sign Then
            KmlModelLongitudeSign.Checked = True
        Else
            KmlModelLongitudeSign.Checked = False
        End If
        Return

    End Sub

    Private Sub KmlCopyLatitudeLongitude_Click(ByVal sender As Object, ByVal e As EventArgs) Handles KmlCopyLatitudeLongitude.Click

        ' Reads the model boxes first, so numbers typed but not yet stored are copied too; the
        ' model signs come from at3dData, which the sign check boxes keep up to date. Only the
        ' LookAt latitude, longitude and sign boxes are redrawn; altitude, heading, tilt and range
        ' stay as they were.
        Get_Model_Latitude_Longitude()
        at3dData.kmlLookAt_Latitude_Degrees = at3dData.kmlModel_Latitude_Degrees
        at3dData.kmlLookAt_Latitude_Minutes = at3dData.kmlModel_Latitude_Minutes
        at3dData.kmlLookAt_Latitude_Seconds = at3dData.kmlModel_Latitude_Seconds
        at3dData.kmlLookAt_Latitude_Sign = at3dData.kmlModel_Latitude_Sign
        at3dData.kmlLookAt_Longitude_Degrees = at3dData.kmlModel_Longitude_Degrees
        at3dData.kmlLookAt_Longitude_Minutes = at3dData.kmlModel_Longitude_Minutes
        at3dData.kmlLookAt_Longitude_Seconds = at3dData.kmlModel_Longitude_Seconds
        at3dData.kmlLookAt_Longitude_Sign = at3dData.kmlModel_Longitude_Sign
        Display_LookAt_Latitude_Longitude()
        Display_Latitude_Longitude_Signs()
        Return

    End Sub

    Private Sub KmlLookAtLatitudeSign_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles KmlLookAtLatitudeSign.CheckedChanged

        ' Stores 1 when checked and 0 when not; this handler also runs when
        ' Display_Latitude_Longitude_Signs changes the box, for example after
        ' KmlCopyLatitudeLongitude_Click.
        If KmlLookAtLatitudeSign.Checked Then
            at3dData.kmlLookAt_Latitude_Sign = 1
        Else
            at3dData.kmlLookAt_Latitude_Sign = 0
        End If
        Return

    End Sub

    Private Sub KmlLookAtLongitudeSign_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles KmlLookAtLongitudeSign.CheckedChanged

        If KmlLookAtLongitudeSign.Checked Then
            at3dData.kmlLookAt_Longitude_Sign = 1
        Else
            at3dData.kmlLookAt_Longitude_Sign = 0
        End If
        Return

    End Sub

    Private Sub KmlModelLatitudeSign_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles KmlModelLatitudeSign.CheckedChanged

        If KmlModelLatitudeSign.Checked Then
            at3dData.kmlModel_Latitude_Sign = 1
        Else
            at3dData.kmlModel_Latitude_Sign = 0
        End If
        Return

    End Sub

    Private Sub KmlModelLongitudeSign_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles KmlModelLongitudeSign.CheckedChanged

        If KmlModelLongitudeSign.Checked Then
            at3dData.kmlModel_Longitude_Sign = 1
        Else
            at3dData.kmlModel_Longitude_Sign = 0
        End If
        Return

    End Sub

    Private Sub KmlUseModelsFolder_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles KmlUseModelsFolder.CheckedChanged

        ' Like the sign handlers, this also runs when Update_KML_Page changes the box from
        ' at3dData.
        If KmlUseModelsFolder.Checked Then
            at3dData.kmlUseModelsFolderFlag = 1
        Else
            at3dData.kmlUseModelsFolderFlag = 0
        End If
        Return

    End Sub

    Private Sub KmlUseImagesFolder_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles KmlUseImagesFolder.CheckedChanged

        If KmlUseImagesFolder.Checked Then
            at3dData.kmlUseImagesFolderFlag = 1
        Else
            at3dData.kmlUseImagesFolderFlag = 0
        End If
        Return

    End Sub

    Private Sub KmlLookAtAltitudeMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles KmlLookAtAltitudeMode.SelectedIndexChanged

        ' The selected index itself is stored as the mode flag, so the item order in the combo box
        ' fixes what each flag value means; Update_KML_Page uses the same mapping when it sets
        ' SelectedIndex.
        at3dData.kmlLookAt_Altitude_Mode_Flag = KmlLookAtAltitudeMode.SelectedIndex
        Return

    End Sub

    Private Sub KmlModelAltitudeMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles KmlModelAltitudeMode.SelectedIndexChanged

        ' Same index-as-flag mapping as the LookAt altitude mode, for the model.
        at3dData.kmlModel_Altitude_Mode_Flag = KmlModelAltitudeMode.SelectedIndex
        Return

    End Sub

End Class

' Starts the at3d library and copies the saved settings held in at3dData into the form. Start_DLL
' starts the library, hands it this form's handle, a fixed size and position, ViewPanel as parent
' and a caption, and writes a subset of flags to it through At3d_WriteFlag under numeric ids. It
' then sets the form's check boxes, radio buttons, text boxes and combo lists from the stored
' values, calling SetEditTexture, UpdateKerkytheaDisplay, SetEditRGB and Update_KML_Page along the
' way. Stop_DLL calls At3d_Stop only when Start_DLL stored a nonzero result in at3dData.dllOpen.
' Both methods read the shared at3dData object and return at once when it is Nothing.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Imaging
Imports NorvaNex.At3dPrototypes
Imports NorvaNex.AT_DLL_INTERFACES


Partial Public Class Form1
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in three stages: start the library and give it its window settings, push flags to it,
    ''' then fill the form from at3dData. Each At3d_* result is stored in rc. The combo lists are
    ''' cleared before refilling, so a later call rebuilds them rather than adding to them.
    ''' </summary>
    Private Sub Start_DLL()
        Dim i As Integer
        Dim J As Integer
        Dim rc As Integer
        Dim ByteArray() As Byte

        ' With no settings object there is nothing to start or show, so the library is not started
        ' and the form is left unchanged.
        If at3dData Is Nothing Then Exit Sub
        'Start DLL
        at3dData.dllOpen = At3d_Start()
        ' A start result of 0 stops the method here, before any control is updated. Because
        ' dllOpen stays 0, Stop_DLL will then skip At3d_Stop.
        If (at3dData.dllOpen = 0) Then
            Exit Sub
        End If

        'Now set window parameters for OpenGl screen
        rc = At3d_SetAppHandle(Me.Handle)
        ' The size of 600 by 500 and the position of 2,2 are fixed values, not read from at3dData;
        ' SetParent then gives the library ViewPanel's handle.
        rc = At3d_Size(600, 500)
        rc = At3d_Position(2, 2)
        rc = At3d_SetParent(ViewPanel.Handle)
        ' The caption is encoded to bytes with AE and handed to At3d_SetCaption through the
        ' array's first element, not as a String.
        ByteArray = AE.GetBytes("DLL (at3d)")
        rc = At3d_SetCaption(ByteArray(0))

        'screen updates
        If (at3dData.useOglFlag) Then UseOpenGL.Checked = True
        ' This block follows one pattern: the box is checked only when the stored flag is true,
        ' and then the same stored value is written to the library under its id. A box is never
        ' unchecked in this block, so one that starts out checked stays checked even when the flag
        ' is false.
        rc = At3d_WriteFlag(78, at3dData.useOglFlag)
        If (at3dData.oglDebugMsgFlag) Then DisplayOglDebugMsgs.Checked = True
        rc = At3d_WriteFlag(251, at3dData.oglDebugMsgFlag)
        If (at3dData.pauseAtOglSnapshotFlag) Then PauseAtOglSnapshotMsg.Checked = True
        rc = At3d_WriteFlag(261, at3dData.pauseAtOglSnapshotFlag)

        If (at3dData.twoSidedLightingFlag) Then TwoSidedLighting.Checked = True
        rc = At3d_WriteFlag(88, at3dData.twoSidedLightingFlag)
        If (at3dData.cullBackFacesFlag) Then CullBackFaces.Checked = True
        rc = At3d_WriteFlag(89, at3dData.cullBackFacesFlag)
        If (at3dData.displayTexturesFlag) Then DisplayTextures.Checked = True
        rc = At3d_WriteFlag(82, at3dData.displayTexturesFlag)
        If (at3dData.defaultTextureFlag) Then DefaultTexture.Checked = True
        rc = At3d_WriteFlag(121, at3dData.defaultTextureFlag)
        If (at3dData.oglReplaceFlag) Then OglReplace.Checked = True
        rc = At3d_WriteFlag(84, at3dData.oglReplaceFlag)
        If (at3dData.useWhiteBaseFlag) Then UseWhiteBase.Checked = True
        rc = At3d_WriteFlag(85, at3dData.useWhiteBaseFlag)

        ' textureSearchFlag and relocateTexturesFlag only set their boxes; no WriteFlag call for
        ' them follows.
        If (at3dData.textureSearchFlag) Then TextureSearch.Checked = True
        If (at3dData.textureNameMatchFlag) Then TextureMatch.Checked = True
        rc = At3d_WriteFlag(110, at3dData.textureNameMatchFlag)
        If (at3dData.relocateTexturesFlag) Then RelocateTextures.Checked = True
        If (at3dData.saveTexturePathFlag) Then SaveTexturePath.Checked = True
        rc = At3d_WriteFlag(109, at3dData.saveTexturePathFlag)
        If (at3dData.partialTexturePathFlag) Then PartialTexturePath.Checked = True
        rc = At3d_WriteFlag(158, at3dData.partialTexturePathFlag)
        ' At3d_Show comes after the display and texture flags are written, so the flags written
        ' further down (ids 252, 255, 181 and later) reach the library after it is shown.
        rc = At3d_Show()

        'input
        If (at3dData.removeVerticesFlag) Then RemoveVertices.Checked = True
        If (at3dData.removeFacesFlag) Then RemoveFaces.Checked = True
        ' A three-way choice: 0 selects DxfTextNo, 1 selects DxfTextFlat, and 2 or any other value
        ' selects DxfTextExtruded.
        If (at3dData.useDxfTextFlag = 0) Then
            DxfTextNo.Checked = True
        ElseIf (at3dData.useDxfTextFlag = 1) Then
            DxfTextFlat.Checked = True
        Else
            DxfTextExtruded.Checked = True
        End If
        If (at3dData.showReadMessagesFlag) Then ShowReadMessages.Checked = True

        If (at3dData.vrmlTextFlag = 0) Then
            VrmlTextNo.Checked = True
        ElseIf (at3dData.vrmlTextFlag = 1) Then
            VrmlTextFlat.Checked = True
        Else
            VrmlTextExtruded.Checked = True
        End If

        'output
        If (at3dData.outputAvatarFlag) Then OutputAvatar.Checked = True
        If (at3dData.outputHierarchyFlag) Then OutputHierarchy.Checked = True
        If (at3dData.oneLayerPerFileFlag) Then OneLayerPerFile.Checked = True
        If (at3dData.multiMaterialFlag) Then MultiMaterial.Checked = True
        If (at3dData.quadFlag) Then OutputQuads.Checked = True
        If (at3dData.uvFlag) Then OutputUV.Checked = True
        If (at3dData.vnormFlag) Then OutputVNormals.Checked = True
        If (at3dData.vcolorFlag) Then OutputVColors.Checked = True
        If (at3dData.savePointCloudFlag) Then SavePointClouds.Checked = True
        If (at3dData.save2DFlag) Then Save2DLines.Checked = True
        If (at3dData.autoDivideLayersFlag) Then AutoDivideLayers.Checked = True
        If (at3dData.noIndentFlag) Then NoIndent.Checked = True
        If (at3dData.showSaveMessagesFlag) Then ShowSaveMessages.Checked = True

        ' Only the values 0 to 3 select a button here; any other value, such as 4, leaves all four
        ' buttons as they were.
        If (at3dData.outType3dmf = 0) Then
            Mesh3dmf.Checked = True
        ElseIf (at3dData.outType3dmf = 1) Then
            Triangle3dmf.Checked = True
        ElseIf (at3dData.outType3dmf = 2) Then
            Quad3dmf.Checked = True
        ElseIf (at3dData.outType3dmf = 3) Then
            TriMesh3dmf.Checked = True
        End If

        ' The values 0, 1 and 2 select the 16-, 24- and 32-bit buttons; any other value selects
        ' none.
        If (at3dData.pixelFlag3dmf = 0) Then
            TdmfPixel16.Checked = True
        ElseIf (at3dData.pixelFlag3dmf = 1) Then
            TdmfPixel24.Checked = True
        ElseIf (at3dData.pixelFlag3dmf = 2) Then
            TdmfPixel32.Checked = True
        End If

        'convert
        If (at3dData.demSeaLevelFlag = 0) Then
            DemSeaLevel0.Checked = True
        ElseIf (at3dData.demSeaLevelFlag = 1) Then
            DemSeaLevel1.Checked = True
        Else
            DemSeaLevel1.Checked = True
        End If
        ' CStr formats numbers with the current culture, so a factor of 1.5 appears as "1,5" where
        ' the comma is the decimal separator.
        DemBelowFactor.Text = CStr(at3dData.demBelowFactor)
        DemAboveFactor.Text = CStr(at3dData.demAboveFactor)

        ' 0 and 1 select their own buttons; 2 or any other value selects TransferFromTypeFlag2.
        If (at3dData.transferFromTypeFlag = 0) Then
            TransferFromTypeFlag0.Checked = True
        ElseIf (at3dData.transferFromTypeFlag = 1) Then
            TransferFromTypeFlag1.Checked = True
        Else
            TransferFromTypeFlag2.Checked = True
        End If
        If (at3dData.useAmbient1Flag) Then UseAmbient1.Checked = True
        If (at3dData.useDiffuse1Flag) Then UseDiffuse1.Checked = True
        If (at3dData.useReflection1Flag) Then UseReflection1.Checked = True
        If (at3dData.useSpecular1Flag) Then UseSpecular1.Checked = True
        If (at3dData.useTransparency1Flag) Then UseTransparency1.Checked = True
        If (at3dData.vertexFloatTransferFlag) Then UseVertexFloatTransfer.Checked = True

        'text
        TextFontName.Text = at3dData.textFaceName
        ' The plain and Unicode text are copied as strings with no conversion.
        TextEdit.Text = at3dData.textText
        TextUnicodeEdit.Text = at3dData.textUnicodeText
        ' 0 means one layer; any nonzero value selects TextMultipleLayers.
        If (at3dData.textLayersFlag = 0) Then
            TextOneLayer.Checked = True
        Else
            TextMultipleLayers.Checked = True
        End If
        If (at3dData.textOnCurveFlag) Then TextOnCurve.Checked = True
        If (at3dData.textOrigVertsFlag) Then TextOrigVerts.Checked = True
        If (at3dData.textAllCharsFlag) Then TextAllChars.Checked = True
        If (at3dData.textReverseOutlinesFlag) Then TextReverseOutlines.Checked = True
        If (at3dData.textReduceFlag) Then TextReduceVertices.Checked = True
        If (at3dData.textJoinFlag) Then TextJoin.Checked = True
        If (at3dData.textFaceFlag) Then TextFace.Checked = True
        If (at3dData.textExtrudeFlag) Then TextExtrude.Checked = True
        TextPoints.Text = CStr(at3dData.textPoints)
        TextHeight.Text = CStr(at3dData.textHeight)
        TextDepth.Text = CStr(at3dData.textDepth)
        TextBorder.Text = CStr(at3dData.textBorder)

        'edit
        TriQuadNormalAngle.Text = CStr(at3dData.triQuadNormalAngle)
        TriQuadEdgeAngle.Text = CStr(at3dData.triQuadEdgeAngle)
        EditMoveVertexStep.Text = CStr(at3dData.editMoveVertexStep)

        'camera
        CameraXViewPoint.Text = CStr(at3dData.cameraXViewPoint)
        CameraYViewPoint.Text = CStr(at3dData.cameraYViewPoint)
        CameraZViewPoint.Text = CStr(at3dData.cameraZViewPoint)

        ' The speed is shown as a label rather than a number: 0 shows "R1" and any other value
        ' shows "R2".
        If (at3dData.cameraRotateSpeed = 0) Then
            CameraRotateSpeed.Text = "R1"
        Else
            CameraRotateSpeed.Text = "R2"
        End If

        CameraXAngle.Text = CStr(at3dData.cameraXAngle)
        CameraYAngle.Text = CStr(at3dData.cameraYAngle)
        CameraZAngle.Text = CStr(at3dData.cameraZAngle)
        CameraStepAngle.Text = CStr(at3dData.cameraStepAngle)

        CameraInitialDistance.Text = CStr(at3dData.cameraInitialDistance)
        CameraDistance.Text = CStr(at3dData.cameraDistance)

        ' Zoom speeds 0 to 4 map to "Z1" to "Z5". For example, 3 shows "Z4", while 5, 9 or -1 all
        ' fall to the Else and show "Z6".
        If (at3dData.cameraZoomSpeed = 0) Then
            CameraZoomSpeed.Text = "Z1"
        ElseIf (at3dData.cameraZoomSpeed = 1) Then
            CameraZoomSpeed.Text = "Z2"
        ElseIf (at3dData.cameraZoomSpeed = 2) Then
            CameraZoomSpeed.Text = "Z3"
        ElseIf (at3dData.cameraZoomSpeed = 3) Then
            CameraZoomSpeed.Text = "Z4"
        ElseIf (at3dData.cameraZoomSpeed = 4) Then
            CameraZoomSpeed.Text = "Z5"
        Else
            CameraZoomSpeed.Text = "Z6"
        End If

        If (at3dData.reverseZoomDirectionFlag) Then ReverseZoomDirection.Checked = True
        ' Like the flags above At3d_Show, these camera flags are written with the stored value
        ' whether the box was changed or not.
        rc = At3d_WriteFlag(252, at3dData.reverseZoomDirectionFlag)
        If (at3dData.reversePanDirectionFlag) Then ReversePanDirection.Checked = True
        rc = At3d_WriteFlag(255, at3dData.reversePanDirectionFlag)

        CameraFieldOfView.Text = CStr(at3dData.cameraFieldOfView)
        CameraStepFOV.Text = CStr(at3dData.cameraStepFOV)

        CameraXPan.Text = CStr(at3dData.cameraXPan)
        CameraZPan.Text = CStr(at3dData.cameraZPan)
        CameraStepPan.Text = CStr(at3dData.cameraStepPan)

        If (at3dData.originRotateFlag) Then RotateAboutOrigin.Checked = True
        rc = At3d_WriteFlag(181, at3dData.originRotateFlag)

        If (at3dData.drawObjectAxesFlag) Then DrawObjectAxes.Checked = True
        rc = At3d_WriteFlag(182, at3dData.drawObjectAxesFlag)

        'backgound
        BackgroundRed.Text = CStr(at3dData.backgroundColor.red)
        BackgroundGreen.Text = CStr(at3dData.backgroundColor.green)
        BackgroundBlue.Text = CStr(at3dData.backgroundColor.blue)

        'update combo boxes
        InCombo.BeginUpdate()
        ' BeginUpdate and EndUpdate around the refill hold off redrawing until the list is
        ' complete.
        InCombo.Items.Clear()
        For i = 0 To at3dData.inCount - 1
            InCombo.Items.Add(at3dData.inLabel(i))
        Next i
        ' SelectedIndex must lie between -1 and Count-1, or WinForms throws
        ' ArgumentOutOfRangeException. With inCount 0 the list is empty, and only -1 is accepted.
        InCombo.SelectedIndex = at3dData.inIndex
        InCombo.EndUpdate()

        OutCombo.BeginUpdate()
        OutCombo.Items.Clear()
        For i = 0 To at3dData.outCount - 1
            OutCombo.Items.Add(at3dData.outLabel(i))
        Next i
        ' The same index rule applies to OutCombo and to each combo below: the stored index must
        ' fit the list just built from the matching count.
        OutCombo.SelectedIndex = at3dData.outIndex
        OutCombo.EndUpdate()

        RenderCombo.BeginUpdate()
        RenderCombo.Items.Clear()
        For i = 0 To at3dData.oglRenderCount - 1
            RenderCombo.Items.Add(at3dData.oglRenderLabel(i))
        Next i
        RenderCombo.SelectedIndex = at3dData.oglRenderIndex
        RenderCombo.EndUpdate()

        BackgroundCombo.BeginUpdate()
        BackgroundCombo.Items.Clear()
        For i = 0 To at3dData.backgroundCount - 1
            BackgroundCombo.Items.Add(at3dData.backgroundLabel(i))
        Next i
        BackgroundCombo.SelectedIndex = at3dData.backgroundIndex
        BackgroundCombo.EndUpdate()

        ' SetEditTexture runs before TextureTypeCombo is cleared and refilled.
        SetEditTexture()
        TextureTypeCombo.BeginUpdate()
        TextureTypeCombo.Items.Clear()
        ' The loop runs zero times when textureTypeCount is 0; textureTypeIndex must then be -1.
        For i = 0 To at3dData.textureTypeCount - 1
            TextureTypeCombo.Items.Add(at3dData.textureTypeLabel(i))
        Next i
        TextureTypeCombo.SelectedIndex = at3dData.textureTypeIndex
        TextureTypeCombo.EndUpdate()

        If (at3dData.useFilmstripFlag) Then UseFilmstrip.Checked = True
        rc = At3d_WriteFlag(135, at3dData.useFilmstripFlag)
        If (at3dData.filmstripTimerFlag) Then FilmstripTimer.Checked = True
        rc = At3d_WriteFlag(137, at3dData.filmstripTimerFlag)

        ' 8 and 24 select their own buttons; every other depth, such as 16, selects DemBits32.
        If (at3dData.demBitsPerPixel = 8) Then
            DemBits8.Checked = True
        ElseIf (at3dData.demBitsPerPixel = 24) Then
            DemBits24.Checked = True
        Else
            DemBits32.Checked = True
        End If

        'edit page
        EditRotateXAngle.Text = CStr(at3dData.editRotateXAngle)
        EditRotateYAngle.Text = CStr(at3dData.editRotateYAngle)
        EditRotateZAngle.Text = CStr(at3dData.editRotateZAngle)
        EditRotateStepAngle.Text = CStr(at3dData.editRotateStepAngle)

        EditScaleXFactor.Text = CStr(at3dData.editScaleXFactor)
        EditScaleYFactor.Text = CStr(at3dData.editScaleYFactor)
        EditScaleZFactor.Text = CStr(at3dData.editScaleZFactor)
        EditScaleStepFactor.Text = CStr(at3dData.editScaleStepFactor)

        EditGridSize.Text = CStr(at3dData.editGridSize)
        If (at3dData.editSnapKeepRelativeFlag) Then EditSnapKeepRelative.Checked = True
        rc = At3d_WriteFlag(179, at3dData.editSnapKeepRelativeFlag)
        ' EditLocalAxis is checked on every start; no stored setting is read for it.
        EditLocalAxis.Checked = True

        'Convert 1
        If (at3dData.meshToLandscape.stretchXFlag) Then
            Convert1_FlagStretchX.Checked = True
        End If
        If (at3dData.meshToLandscape.stretchYFlag) Then
            Convert1_FlagStretchY.Checked = True
        End If
        ' 0 keeps the original, 1 selects Landscape, and any other value selects Mesh.
        If (at3dData.meshToLandscape.convertFlag = 0) Then
            Convert1_KeepOriginal.Checked = True
        ElseIf (at3dData.meshToLandscape.convertFlag = 1) Then
            Convert1_Landscape.Checked = True
        Else
            Convert1_Mesh.Checked = True
        End If
        If (at3dData.meshToLandscape.addCloudFlag) Then
            Convert1_AddPointCloud.Checked = True
        End If
        If (at3dData.meshToLandscape.dropFacesFlag) Then
            Convert1_DropFaces.Checked = True
        End If
        If (at3dData.meshToLandscape.addBaseFlag) Then
            Convert1_AddBase.Checked = True
        End If
        If (at3dData.meshToLandscape.addUVFlag) Then
            Convert1_AddUV.Checked = True
        End If
        If (at3dData.meshToLandscape.writeXYZFlag) Then
            Convert1_WriteXYZ.Checked = True
        End If
        ' The spacing, drop elevation and thickness values are shown as text and are not sent to
        ' the library here.
        Convert1_XSpacing.Text = CStr(at3dData.meshToLandscape.xSpacing)
        Convert1_YSpacing.Text = CStr(at3dData.meshToLandscape.ySpacing)
        Convert1_DropElevation.Text = CStr(at3dData.meshToLandscape.dropElevation)
        Convert1_BaseThickness.Text = CStr(at3dData.meshToLandscape.baseThickness)

        'Extrude 2D
        Extrude2D_StepAngle.Text = CStr(at3dData.extrude2D_stepAngle)

        'VRML
        If (at3dData.vrmlByChiefArchitectFlag) Then
            VrmlByChiefArchitect.Checked = True
        Else
            VrmlByChiefArchitect.Checked = False
        End If
        ' Unlike the earlier flags, this one sets the box in both branches, so the box matches the
        ' stored value whether it is true or false.
        rc = At3d_WriteFlag(203, at3dData.vrmlByChiefArchitectFlag)
        If (at3dData.vrmlMiterJointExtrusionFlag) Then
            VrmlMiterJointExtrusion.Checked = True
        Else
            VrmlMiterJointExtrusion.Checked = False
        End If
        rc = At3d_WriteFlag(271, at3dData.vrmlMiterJointExtrusionFlag)

        'Kerkythea
        UpdateKerkytheaDisplay()

        'update xyz_upload page items
        If (at3dData.xyzSkipDlgFlag) Then XyzSkipDlg.Checked = True
        ' Value 2 is checked first: 2 selects the double-Z type, 1 the scan type, and 0 or any
        ' other value the mesh type.
        If (at3dData.xyzScanFlag = 2) Then
            XyzDoubleZType.Checked = True
        ElseIf (at3dData.xyzScanFlag = 1) Then
            XyzScanType.Checked = True
        Else
            XyzMeshType.Checked = True
        End If

        If (at3dData.xyzBinaryFileFlag) Then
            XyzBinaryType.Checked = True
        Else
            XyzAsciiType.Checked = True
        End If

        If (at3dData.xyzMotorolaFlag) Then
            XyzMotorola.Checked = True
        Else
            XyzIntel.Checked = True
        End If

        If (at3dData.xyzDoubleFlag) Then
            XyzDoubleType.Checked = True
        Else
            XyzFloatType.Checked = True
        End If

        XyzRows.Text = CStr(at3dData.xyzRows)
        XyzColumns.Text = CStr(at3dData.xyzColumns)

        ' Each of these pairs is set in both branches, so exactly one button of the pair ends up
        ' selected.
        If (at3dData.xyzByColumnFlag) Then
            XyzByColumn.Checked = True
        Else
            XyzByRow.Checked = True
        End If

        If (at3dData.xyzClipFlag) Then XyzReadClip.Checked = True

        XyzFromRow.Text = CStr(at3dData.xyzFromRow)
        XyzToRow.Text = CStr(at3dData.xyzToRow)
        XyzFromColumn.Text = CStr(at3dData.xyzFromColumn)
        XyzToColumn.Text = CStr(at3dData.xyzToColumn)

        ' 0 and 1 select the first two axis buttons; any other value selects XyzAxis3.
        If (at3dData.xyzAxisFlag = 0) Then
            XyzAxis1.Checked = True
        ElseIf (at3dData.xyzAxisFlag = 1) Then
            XyzAxis2.Checked = True
        Else
            XyzAxis3.Checked = True
        End If

        If (at3dData.xyzScaleZFlag) Then XyzScaleZ.Checked = True

        XyzScaleFactorZ.Text = CStr(at3dData.xyzScaleFactorZ)
        If (at3dData.xyzHasIdFlag) Then XyzHasID.Checked = True
        If (at3dData.xyzUseIdFlag) Then XyzUseID.Checked = True
        If (at3dData.xyzSaveDxfFlag) Then XyzSaveAsDXF.Checked = True

        If (at3dData.xyzNoDataFlag) Then XyzUseNoData.Checked = True
        XyzNoDataValue.Text = CStr(at3dData.xyzNoDataValue)
        ' 0 and 1 select the first two replace modes; any other value selects XyzNoDataReplace3.
        If (at3dData.xyzNoDataReplaceFlag = 0) Then
            XyzNoDataReplace1.Checked = True
        ElseIf (at3dData.xyzNoDataReplaceFlag = 1) Then
            XyzNoDataReplace2.Checked = True
        Else
            XyzNoDataReplace3.Checked = True
        End If
        XyzNoDataReplaceValue.Text = CStr(at3dData.xyzNoDataReplaceValue)

        'stage page
        If (at3dData.stageUseFlag) Then DisplayStage.Checked = True
        If (at3dData.stageOriginFlag) Then StageUseOrigin.Checked = True
        If (at3dData.stageSquaresFlag) Then StageUseSquares.Checked = True
        If (at3dData.stageImageFlag) Then StageUseTexture.Checked = True

        StageGridSpacing.Text = CStr(at3dData.stageSpacing)
        StageWidth.Text = CStr(at3dData.stageWidth)
        StageDepth.Text = CStr(at3dData.stageDepth)
        StageOriginX.Text = CStr(at3dData.stageOriginX)
        StageOriginY.Text = CStr(at3dData.stageOriginY)

        'reduce polygons page
        ReducePolygonsStep.Text = CStr(at3dData.reducePolygonsStep)

        'background image
        If (at3dData.backgroundImageUseFlag) Then DisplayBackgroundImage.Checked = True

        'bitmapTo3D page
        If (at3dData.bitmapTo3D_SkipDlg_Flag) Then BitmapTo3D_SkipDlg.Checked = True
        If (at3dData.bitmapTo3D_Decode0_Flag) Then BitmapTo3D_Decode0.Checked = True

        If (at3dData.bitmapTo3D_SaveOutlines_Flag) Then BitmapTo3D_SaveOutlines.Checked = True
        If (at3dData.bitmapTo3D_JoinOutlines_Flag) Then BitmapTo3D_JoinOutlines.Checked = True
        If (at3dData.bitmapTo3D_AddFaces_Flag) Then BitmapTo3D_AddFaces.Checked = True
        If (at3dData.bitmapTo3D_Extrude_Flag) Then BitmapTo3D_Extrude.Checked = True
        BitmapTo3D_ExtrudeHeight.Text = CStr(at3dData.bitmapTo3D_ExtrudeHeight)

        'bitmapToDem page
        If (at3dData.bitmapToDem_SkipDlg_Flag) Then BitmapToDem_SkipDlg.Checked = True
        If (at3dData.bitmapToDem_SeaLevel_Flag) Then BitmapToDem_SeaLevel.Checked = True
        BitmapToDem_Multiplier1.Text = CStr(at3dData.bitmapToDem_BelowMultiplier)
        BitmapToDem_Multiplier2.Text = CStr(at3dData.bitmapToDem_AboveMultiplier)
        BitmapToDem_MinHeight.Text = CStr(at3dData.bitmapToDem_MinHeight)
        BitmapToDem_Spacing.Text = CStr(at3dData.bitmapToDem_XY_Spacing)

        'modoRevolve page
        If (at3dData.modoCameraSunlightFlag) Then ModoCameraSunlight.Checked = True
        If (at3dData.modoHierarchyFlag) Then ModoHierarchy.Checked = True
        If (at3dData.modoWithJointsFlag) Then ModoWithJoints.Checked = True

        'camera motion page
        RevolveCameraX.Text = CStr(0.0)
        ' The camera-motion fields are filled with fixed numbers on every start, not from
        ' at3dData. The formatting follows the current culture, so 0.05 can appear as "0,05".
        RevolveCameraY.Text = CStr(0.0)
        RevolveCameraZ.Text = CStr(5.0)
        RevolveCameraSeconds.Text = CStr(0.05)

        RotateCameraSimulateX.Text = CStr(2)
        RotateCameraSimulateY.Text = CStr(0)
        RotateCameraSimulateSeconds.Text = CStr(0.025)

        'rgb edit
        redValue = CSng(1.0)
        ' These colour components are not local variables. They are reset to 1.0 on each start
        ' before SetEditRGB runs.
        greenValue = CSng(1.0)
        blueValue = CSng(1.0)
        SetEditRGB()

        ' The stored selected light is reset to 0 and OglLight0 is checked, so the data and the
        ' form both show light 0.
        at3dData.oglSelectedLight = 0
        OglLight0.Checked = True

        'mayaKML
        KmlLookAtAltitudeMode.BeginUpdate()
        KmlLookAtAltitudeMode.Items.Clear()
        ' The loop always reads indexes 0 to 4, so kmlAltitudeModeLabels must hold at least five
        ' entries. Both altitude lists are filled from the same labels, and no selection is set
        ' here.
        For J = 0 To 4
            KmlLookAtAltitudeMode.Items.Add(at3dData.kmlAltitudeModeLabels(J))
        Next J
        KmlLookAtAltitudeMode.EndUpdate()

        KmlModelAltitudeMode.BeginUpdate()
        KmlModelAltitudeMode.Items.Clear()
        For J = 0 To 4
            KmlModelAltitudeMode.Items.Add(at3dData.kmlAltitudeModeLabels(J))
        Next J
        KmlModelAltitudeMode.EndUpdate()

        ' Update_KML_Page runs only after both altitude lists have been filled.
        Update_KML_Page()

        'collada output up axis
        If (at3dData.colladaOutputUpAxisFlag = 0) Then
            ' Only 0, 1 and 2 select an up-axis button; any other value selects none.
            ColladaUpAxisX.Checked = True
        ElseIf (at3dData.colladaOutputUpAxisFlag = 1) Then
            ColladaUpAxisY.Checked = True
        ElseIf (at3dData.colladaOutputUpAxisFlag = 2) Then
            ColladaUpAxisZ.Checked = True
        End If

        If (at3dData.grabKeyboardFocusFlag) Then
            GrabKeyboardFocus.Checked = True
        Else
            GrabKeyboardFocus.Checked = False
        End If
        ' The library flag is written with the stored value, as the other explicit true/false
        ' blocks above do.
        rc = At3d_WriteFlag(256, at3dData.grabKeyboardFocusFlag)

        If (at3dData.alwaysShowCameraCursorFlag) Then
            AlwaysShowCameraCursor.Checked = True
        Else
            AlwaysShowCameraCursor.Checked = False
        End If
        rc = At3d_WriteFlag(257, at3dData.alwaysShowCameraCursorFlag)

        If (at3dData.debugStopMessagesFlag) Then
            ShowDebugStopMessages.Checked = True
        Else
            ShowDebugStopMessages.Checked = False
        End If
        rc = At3d_WriteFlag(258, at3dData.debugStopMessagesFlag)

        ' The three settings from here on set their boxes both ways, but no WriteFlag call follows
        ' them.
        If (at3dData.checkFixTransparenciesFlag) Then
            CheckFixTransparencies.Checked = True
        Else
            CheckFixTransparencies.Checked = False
        End If

        If (at3dData.kmzInputModelFactorsFlag) Then
            KmzInputModelFactors.Checked = True
        Else
            KmzInputModelFactors.Checked = False
        End If

        If (at3dData.alwaysWriteColladaTransparencyFlag) Then
            AlwaysWriteColladaTransparency.Checked = True
        Else
            AlwaysWriteColladaTransparency.Checked = False
        End If

        ' The version and the two prefixes are copied as text. Whether a prefix is used depends
        ' separately on the two use flags below.
        MayaVersion.Text = at3dData.mayaVersion
        DirectxFramePrefix.Text = at3dData.directxFramePrefix
        DirectxMaterialPrefix.Text = at3dData.directxMaterialPrefix

        If (at3dData.useDirectxFramePrefixFlag) Then
            UseDirectxFramePrefix.Checked = True
        Else
            UseDirectxFramePrefix.Checked = False
        End If
        If (at3dData.useDirectxMaterialPrefixFlag) Then
            UseDirectxMaterialPrefix.Checked = True
        Else
            UseDirectxMaterialPrefix.Checked = False
        End If

        ' The new embedded name starts empty on every start; it has no field in at3dData.
        NewEmbeddedName.Text = ""

    End Sub

    ''' <summary>
    ''' Calls At3d_Stop only when at3dData exists and Start_DLL stored a nonzero start result. The
    ''' call is skipped when the start returned 0 or Start_DLL exited before starting the library.
    ''' </summary>
    Private Sub Stop_DLL()
        'shutdown DLL
        If (at3dData Is Nothing) Then Exit Sub
        If (at3dData.dllOpen <> 0) Then
            At3d_Stop()
        End If
    End Sub

End Class

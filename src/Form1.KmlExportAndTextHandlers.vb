' Connects one form's controls to the shared at3dData state and to the At3dPrototypes calls. Most
' handlers turn a checkbox state into a 0 or 1 flag on at3dData. Some also pass that flag at once
' to At3dPrototypes.At3d_WriteFlag under a fixed numeric id, while others only store it for later
' code to read. Text-box handlers store empty text as Nothing and non-empty text as is, and the
' string setters send a byte array from AE.GetBytes, using the literal "null" when the text is
' empty. Numeric boxes are parsed with Val, so blank or non-numeric input becomes 0 instead of
' raising an error. The DirectX prefix checkboxes reuse their matching Set button handlers, so a
' flag change and the current prefix text always reach the DLL together.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub KmlGetDataForDll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KmlGetDataForDll.Click

        ' Each of the six KML strings follows the same rule: an empty box becomes Nothing rather
        ' than an empty string, so later code sees a field that was left blank as unset.
        If KmlFolderName.Text.Length = 0 Then
            at3dData.kmlFolderName = Nothing
        Else
            at3dData.kmlFolderName = KmlFolderName.Text
        End If

        If KmlFolderDescription.Text.Length = 0 Then
            at3dData.kmlFolderDescription = Nothing
        Else
            at3dData.kmlFolderDescription = KmlFolderDescription.Text
        End If

        If KmlPlacemarkName.Text.Length = 0 Then
            at3dData.kmlPlacemarkName = Nothing
        Else
            at3dData.kmlPlacemarkName = KmlPlacemarkName.Text
        End If

        If KmlPlacemarkDescription.Text.Length = 0 Then
            at3dData.kmlPlacemarkDescription = Nothing
        Else
            at3dData.kmlPlacemarkDescription = KmlPlacemarkDescription.Text
        End If

        If KmlModelsFolderName.Text.Length = 0 Then
            at3dData.kmlModelsFolderName = Nothing
        Else
            at3dData.kmlModelsFolderName = KmlModelsFolderName.Text
        End If

        If KmlImagesFolderName.Text.Length = 0 Then
            at3dData.kmlImagesFolderName = Nothing
        Else
            at3dData.kmlImagesFolderName = KmlImagesFolderName.Text
        End If

        ' Latitude and longitude go through a helper, and the other look-at values are parsed with
        ' Val. Blank or non-numeric text gives 0, and leading digits are kept, so "30deg" gives
        ' 30.
        Get_LookAt_Latitude_Longitude()
        at3dData.kmlLookAt_Altitude = Val(KmlLookAtAltitude.Text)
        at3dData.kmlLookAt_Heading = Val(KmlLookAtHeading.Text)
        at3dData.kmlLookAt_Tilt = Val(KmlLookAtTilt.Text)
        at3dData.kmlLookAt_Range = Val(KmlLookAtRange.Text)

        ' The model values get the same treatment. A blank scale box gives a scale of 0, not 1, so
        ' each scale field needs a value before the data is used.
        Get_Model_Latitude_Longitude()
        at3dData.kmlModel_Altitude = Val(KmlModelAltitude.Text)
        at3dData.kmlModel_Heading = Val(KmlModelHeading.Text)
        at3dData.kmlModel_Tilt = Val(KmlModelTilt.Text)
        at3dData.kmlModel_Roll = Val(KmlModelRoll.Text)
        at3dData.kmlModel_Scale_X = Val(KmlModelScaleX.Text)
        at3dData.kmlModel_Scale_Y = Val(KmlModelScaleY.Text)
        at3dData.kmlModel_Scale_Z = Val(KmlModelScaleZ.Text)

    End Sub

    Private Sub ReversePanDirection_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReversePanDirection.CheckedChanged

        ' The flag is stored as an integer (1 or 0) rather than a Boolean and then written under
        ' id 255. The other flag handlers that call At3d_WriteFlag use their own fixed ids.
        If ReversePanDirection.Checked = True Then
            at3dData.reversePanDirectionFlag = 1
        Else
            at3dData.reversePanDirectionFlag = 0
        End If
        At3dPrototypes.At3d_WriteFlag(255, at3dData.reversePanDirectionFlag)
    End Sub

    Private Sub GrabKeyboardFocus_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrabKeyboardFocus.CheckedChanged

        If GrabKeyboardFocus.Checked = True Then
            at3dData.grabKeyboardFocusFlag = 1
        Else
            at3dData.grabKeyboardFocusFlag = 0
        End If
        At3dPrototypes.At3d_WriteFlag(256, at3dData.grabKeyboardFocusFlag)
    End Sub

    Private Sub AlwaysShowCameraCursor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlwaysShowCameraCursor.CheckedChanged

        If AlwaysShowCameraCursor.Checked = True Then
            at3dData.alwaysShowCameraCursorFlag = 1
        Else
            at3dData.alwaysShowCameraCursorFlag = 0
        End If
        At3dPrototypes.At3d_WriteFlag(257, at3dData.alwaysShowCameraCursorFlag)
    End Sub

    Private Sub RotateCameraSimulateStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RotateCameraSimulateStart.Click
        Dim xOffset As Integer
        Dim yOffset As Integer
        Dim seconds As Double
        ' CInt rounds the Val result to the nearest even integer on a tie, so "2.5" gives 2 and
        ' "3.5" gives 4. The seconds value is kept as a Double without rounding.
        xOffset = CInt(Val(RotateCameraSimulateX.Text))
        yOffset = CInt(Val(RotateCameraSimulateY.Text))
        seconds = Val(RotateCameraSimulateSeconds.Text)
        At3dPrototypes.At3d_Rotate_Camera_Simulation_Start(xOffset, yOffset, seconds)
    End Sub

    Private Sub RotateCameraSimulateStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RotateCameraSimulateStop.Click
        ' Stops a simulation started by RotateCameraSimulateStart_Click. It takes no arguments, so
        ' it does not depend on the offsets or seconds entered.
        At3dPrototypes.At3d_Rotate_Camera_Simulation_Stop()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The three buttons differ only in the argument 1, 2 or 3 passed to Transfer_2D_Outlines.
        at3dData.Transfer_2D_Outlines(1)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        at3dData.Transfer_2D_Outlines(2)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        at3dData.Transfer_2D_Outlines(3)
    End Sub

    Private Sub ShowDebugStopMessages_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowDebugStopMessages.CheckedChanged

        ' Works like the other flag handlers: the checkbox sets at3dData.debugStopMessagesFlag and
        ' the value is written at once under id 258.
        If ShowDebugStopMessages.Checked = True Then
            at3dData.debugStopMessagesFlag = 1
        Else
            at3dData.debugStopMessagesFlag = 0
        End If
        At3dPrototypes.At3d_WriteFlag(258, at3dData.debugStopMessagesFlag)

    End Sub

    Private Sub OutputHierarchy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutputHierarchy.CheckedChanged
        ' This flag is only stored on at3dData. No At3d_WriteFlag call follows, so it takes effect
        ' only when other code reads outputHierarchyFlag.
        If OutputHierarchy.Checked = True Then
            at3dData.outputHierarchyFlag = 1
        Else
            at3dData.outputHierarchyFlag = 0
        End If
    End Sub

    Private Sub PauseAtOglSnapshotMsg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PauseAtOglSnapshotMsg.CheckedChanged

        If PauseAtOglSnapshotMsg.Checked = True Then
            at3dData.pauseAtOglSnapshotFlag = 1
        Else
            at3dData.pauseAtOglSnapshotFlag = 0
        End If
        At3dPrototypes.At3d_WriteFlag(261, at3dData.pauseAtOglSnapshotFlag)

    End Sub

    Private Sub KMLGetDataFromDll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KMLGetDataFromDll.Click
        ' The fetch must come before Update_KML_Page so the page redraws from the values just
        ' read, not from stale ones.
        at3dData.Get_KML_Data_From_DLL()
        Update_KML_Page()
    End Sub


    Private Sub SetWhiteForUvLayers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetWhiteForUvLayers.Click
        At3dPrototypes.At3d_Set_White_For_UV_Layers()
    End Sub

    Private Sub ColladaUpAxisX_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColladaUpAxisX.CheckedChanged
        ' The handler does not read Checked, so it runs both when this button is checked and when
        ' it is unchecked. The same holds for the Y and Z handlers, which set 1 and 2.
        at3dData.colladaOutputUpAxisFlag = 0
    End Sub

    Private Sub ColladaUpAxisY_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColladaUpAxisY.CheckedChanged
        at3dData.colladaOutputUpAxisFlag = 1
    End Sub

    Private Sub ColladaUpAxisZ_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColladaUpAxisZ.CheckedChanged
        at3dData.colladaOutputUpAxisFlag = 2
    End Sub

    Private Sub InvertAllLayerTransparencies_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InvertAllLayerTransparencies.Click
        At3dPrototypes.At3d_Invert_All_Layer_Transparencies()
    End Sub

    Private Sub MakeAllLayersOpaque_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MakeAllLayersOpaque.Click
        At3dPrototypes.At3d_Make_All_Layers_Opaque()
    End Sub

    Private Sub CheckFixTransparencies_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckFixTransparencies.CheckedChanged

        ' Like the flags for KMZ factors, Collada transparency, text and VRML below, this value is
        ' only stored on at3dData and is not written to the DLL here.
        If CheckFixTransparencies.Checked = True Then
            at3dData.checkFixTransparenciesFlag = 1
        Else
            at3dData.checkFixTransparenciesFlag = 0
        End If

    End Sub

    Private Sub KmzInputModelFactors_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KmzInputModelFactors.CheckedChanged

        If KmzInputModelFactors.Checked = True Then
            at3dData.kmzInputModelFactorsFlag = 1
        Else
            at3dData.kmzInputModelFactorsFlag = 0
        End If

    End Sub

    Private Sub AlwaysWriteColladaTransparency_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlwaysWriteColladaTransparency.CheckedChanged

        If AlwaysWriteColladaTransparency.Checked = True Then
            at3dData.alwaysWriteColladaTransparencyFlag = 1
        Else
            at3dData.alwaysWriteColladaTransparencyFlag = 0
        End If

    End Sub

    Private Sub XyzDoubleZType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XyzDoubleZType.CheckedChanged

        ' Checked is not tested, so xyzScanFlag becomes 2 whenever this control's checked state
        ' changes, including when it is cleared.
        at3dData.xyzScanFlag = 2

    End Sub

    Private Sub EditPickModeSwitchFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditPickModeSwitchFirst.Click
        ' Mode 5 is set first, then DisplayPickVertexMode refreshes the form, so the display
        ' reflects the mode just set.
        At3dPrototypes.At3d_Edit_Set_Pick_Mode(5)
        DisplayPickVertexMode()
    End Sub

    Private Sub SetMayaVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetMayaVersion.Click

        Dim Bytes() As Byte

        If MayaVersion.Text.Length = 0 Then
            at3dData.mayaVersion = Nothing
        Else
            at3dData.mayaVersion = MayaVersion.Text
        End If

        ' In Visual Basic, comparing a String with = Nothing is also true for "", so empty text
        ' and Nothing both take the "null" branch. The array's first element, Bytes(0), is what
        ' At3d_Set_Maya_Version receives.
        If at3dData.mayaVersion = Nothing Then
            Bytes = AE.GetBytes("null")
        Else
            Bytes = AE.GetBytes(at3dData.mayaVersion)
        End If

        At3dPrototypes.At3d_Set_Maya_Version(Bytes(0))

    End Sub

    Private Sub UseDirectxFramePrefix_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseDirectxFramePrefix.CheckedChanged

        If UseDirectxFramePrefix.Checked = True Then
            at3dData.useDirectxFramePrefixFlag = 1
        Else
            at3dData.useDirectxFramePrefixFlag = 0
        End If

        ' Calling the Set handler directly sends the new flag value with the current prefix text,
        ' so the DLL never holds a flag that is out of date with the prefix box.
        SetDirectxFramePrefix_Click(sender, e)

    End Sub

    Private Sub SetDirectxFramePrefix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetDirectxFramePrefix.Click

        Dim Bytes() As Byte

        If DirectxFramePrefix.Text.Length = 0 Then
            at3dData.directxFramePrefix = Nothing
        Else
            at3dData.directxFramePrefix = DirectxFramePrefix.Text
        End If

        ' Same empty-to-"null" rule as the Maya version. The use flag is passed together with
        ' Bytes(0), so clicking Set alone resends whatever the checkbox last stored.
        If at3dData.directxFramePrefix = Nothing Then
            Bytes = AE.GetBytes("null")
        Else
            Bytes = AE.GetBytes(at3dData.directxFramePrefix)
        End If

        At3dPrototypes.At3d_Set_DirectX_Frame_Prefix(at3dData.useDirectxFramePrefixFlag, Bytes(0))

    End Sub

    Private Sub UseDirectxMaterialPrefix_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseDirectxMaterialPrefix.CheckedChanged

        If UseDirectxMaterialPrefix.Checked = True Then
            at3dData.useDirectxMaterialPrefixFlag = 1
        Else
            at3dData.useDirectxMaterialPrefixFlag = 0
        End If

        ' Mirrors the frame-prefix checkbox: the flag is stored first, then the Set handler sends
        ' the flag and the prefix text together.
        SetDirectxMaterialPrefix_Click(sender, e)

    End Sub

    Private Sub SetDirectxMaterialPrefix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetDirectxMaterialPrefix.Click

        Dim Bytes() As Byte

        If DirectxMaterialPrefix.Text.Length = 0 Then
            at3dData.directxMaterialPrefix = Nothing
        Else
            at3dData.directxMaterialPrefix = DirectxMaterialPrefix.Text
        End If

        ' The flag and the encoded material prefix go to the DLL in one call, so prefix text is
        ' sent even when the flag is 0.
        If at3dData.directxMaterialPrefix = Nothing Then
            Bytes = AE.GetBytes("null")
        Else
            Bytes = AE.GetBytes(at3dData.directxMaterialPrefix)
        End If

        At3dPrototypes.At3d_Set_DirectX_Material_Prefix(at3dData.useDirectxMaterialPrefixFlag, Bytes(0))

    End Sub

    Private Sub TextOnCurve_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextOnCurve.CheckedChanged

        If TextOnCurve.Checked = True Then
            at3dData.textOnCurveFlag = 1
        Else
            at3dData.textOnCurveFlag = 0
        End If

    End Sub

    Private Sub TextOrigVerts_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextOrigVerts.CheckedChanged

        If TextOrigVerts.Checked = True Then
            at3dData.textOrigVertsFlag = 1
        Else
            at3dData.textOrigVertsFlag = 0
        End If

    End Sub

    Private Sub TextAllChars_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextAllChars.CheckedChanged

        If TextAllChars.Checked = True Then
            at3dData.textAllCharsFlag = 1
        Else
            at3dData.textAllCharsFlag = 0
        End If

    End Sub

    Private Sub TextReverseOutlines_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextReverseOutlines.CheckedChanged

        If TextReverseOutlines.Checked = True Then
            at3dData.textReverseOutlinesFlag = 1
        Else
            at3dData.textReverseOutlinesFlag = 0
        End If

    End Sub

    Private Sub TextPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextPaste.Click

        ' Only Unicode text on the clipboard is accepted. GetText with no argument reads that same
        ' Unicode format, and the result goes to both at3dData and the edit box so they match.
        If My.Computer.Clipboard.ContainsText(TextDataFormat.UnicodeText) Then
            at3dData.textUnicodeText = My.Computer.Clipboard.GetText
            TextUnicodeEdit.Text = at3dData.textUnicodeText
        Else
            MsgBox("There is no text on the Clipboard.")
        End If

    End Sub

    Private Sub ConvertUnicodeText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConvertUnicodeText.Click
        ' Passing 1 skips reading TextEdit. The conversion then relies on text already held in
        ' at3dData, which TextPaste_Click fills.
        DoConvertText(1)
    End Sub

    Private Sub DoConvertText(ByVal unicodeFlag As Integer)

        ' Only flag 0 copies TextEdit into at3dData.textText. Height, depth and border are
        ' refreshed for every call and go through Val, so blank boxes give 0.
        If unicodeFlag = 0 Then
            at3dData.textText = TextEdit.Text
        End If
        at3dData.textHeight = Val(TextHeight.Text)
        at3dData.textDepth = Val(TextDepth.Text)
        at3dData.textBorder = Val(TextBorder.Text)
        ' ConvertText runs last so it sees the text and sizes stored by the lines above.
        at3dData.ConvertText(unicodeFlag)

    End Sub

    Private Sub VrmlMiterJointExtrusion_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VrmlMiterJointExtrusion.CheckedChanged

        If VrmlMiterJointExtrusion.Checked = True Then
            at3dData.vrmlMiterJointExtrusionFlag = 1
        Else
            at3dData.vrmlMiterJointExtrusionFlag = 0
        End If

    End Sub

    Private Sub RenameEmbeddedTextures_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RenameEmbeddedTextures.Click
        Dim localNewEmbeddedName As String
        Dim Bytes() As Byte

        ' Unlike the other text setters, the new name is kept in a local variable and never stored
        ' on at3dData, so it is read again from the box on each click.
        If NewEmbeddedName.Text.Length = 0 Then
            localNewEmbeddedName = Nothing
        Else
            localNewEmbeddedName = NewEmbeddedName.Text
        End If

        ' An empty name goes out as the bytes of "null", using the same rule as the prefix
        ' setters.
        If localNewEmbeddedName = Nothing Then
            Bytes = AE.GetBytes("null")
        Else
            Bytes = AE.GetBytes(localNewEmbeddedName)
        End If

        At3dPrototypes.At3d_Rename_Embedded_Textures(Bytes(0))
    End Sub

End Class

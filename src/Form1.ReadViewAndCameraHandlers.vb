' Event handlers for the main form's read, view, camera, object-edit, background, output, align
' and text controls, all sharing state through the at3dData object. Checkbox and combo handlers
' mostly just store a flag or an index in at3dData, and some of them also push the value straight
' into an At3d_ routine through At3d_WriteFlag. Button handlers either call an At3d_ routine with
' fixed arguments or delegate to a method on at3dData such as ReadFile, WriteFile or
' MergeVertices. Camera and object edits follow a set-then-refresh order: they parse text boxes
' with Val into at3dData fields, pass those fields to an At3d_ routine, then call the matching Get
' handler so the text boxes show the values read back after the change. Combo indices stored here
' (inIndex, backgroundIndex, oglRenderIndex) are later used as subscripts into the type-code
' arrays inType, backgroundType and oglRenderType.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stores only the selected position; Read_Click later turns it into a type code through
    ''' at3dData.inType, so the combo order must match that array.
    ''' </summary>
    Private Sub InCombo_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InCombo.SelectedIndexChanged
        at3dData.inIndex = InCombo.SelectedIndex
    End Sub

    Private Sub RemoveFaces_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveFaces.CheckedChanged
        ' Only the flag is stored here, as 1 or 0; no At3d_ call is made when the box changes.
        If RemoveFaces.Checked = True Then
            at3dData.removeFacesFlag% = 1
        Else
            at3dData.removeFacesFlag% = 0
        End If
    End Sub

    Private Sub ShowReadMessages_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowReadMessages.CheckedChanged
        If ShowReadMessages.Checked = True Then
            at3dData.showReadMessagesFlag% = 1
        Else
            at3dData.showReadMessagesFlag% = 0
        End If
    End Sub

    ''' <summary>
    ''' Runs an optional preparation step chosen by the input type code, then always calls ReadFile.
    ''' For example, if inType(inIndex) is 15, the first test fails, doit stays 0 through the 16/14
    ''' tests, becomes 1 at the 15 test, so Get_BitmapToLandscape_Data runs and then ReadFile.
    ''' </summary>
    Private Sub Read_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Read.Click
        ' Type 19 has its own preparation step and does not touch doit, so it cannot fall into
        ' either bitmap branch.
        If at3dData.inType%(at3dData.inIndex%) = 19 Then Get_XYZ_Data()
        ' doit acts as a boolean: If treats any nonzero Integer as True, so 1 means "run the
        ' step".
        Dim doit% = 0
        If at3dData.inType%(at3dData.inIndex%) = 16 Then doit% = 1
        If at3dData.inType%(at3dData.inIndex%) = 14 Then doit% = 1
        If doit% Then Get_BitmapTo3D_Data()
        ' Without this reset, a type of 14 or 16 would leave doit at 1 and the landscape step
        ' would also run.
        doit% = 0
        If at3dData.inType%(at3dData.inIndex%) = 17 Then doit% = 1
        If at3dData.inType%(at3dData.inIndex%) = 15 Then doit% = 1
        If doit% Then Get_BitmapToLandscape_Data()
        ' Called for every input type, including those with no preparation step, and only after
        ' any preparation has finished.
        at3dData.ReadFile()
    End Sub

    Private Sub BufferRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BufferRead.Click
        ' The flag is set before ReadFile so that call sees the buffer request; this handler does
        ' not clear it afterwards.
        at3dData.bufferReadFlag% = 1
        at3dData.ReadFile()
    End Sub

    Private Sub ShowSecurity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowSecurity.Click
        At3d_ShowSecurity()
    End Sub

    Private Sub ParentWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ParentWindow.Click
        ' Passes the window handle of ViewPanel to At3d_SetParent; UnparentWindow_Click makes the
        ' same call with Nothing instead.
        At3d_SetParent(ViewPanel.Handle)
    End Sub

    Private Sub UnparentWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnparentWindow.Click
        At3d_SetParent(Nothing)
    End Sub

    Private Sub ShowWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowWindow.Click
        At3d_Show()
    End Sub

    Private Sub HideWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HideWindow.Click
        At3d_Hide()
    End Sub

    Private Sub SizeWindow1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SizeWindow1.Click
        ' The two size buttons pass fixed dimensions, 600 by 500 here and 350 by 250 in
        ' SizeWindow2_Click.
        At3d_Size(600, 500)
    End Sub

    Private Sub SizeWindow2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SizeWindow2.Click
        At3d_Size(350, 250)
    End Sub

    Private Sub MoveWindow1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveWindow1.Click
        ' Fixed positions: (2, 2) here and (10, 40) in MoveWindow2_Click.
        At3d_Position(2, 2)
    End Sub

    Private Sub MoveWindow2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveWindow2.Click
        At3d_Position(10, 40)
    End Sub

    Private Sub OnTopYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnTopYes.Click
        ' OnTopYes passes 1 and OnTopNo passes 0 to the same routine.
        At3d_FormStyle(1)
    End Sub

    Private Sub OnTopNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnTopNo.Click
        At3d_FormStyle(0)
    End Sub

    Private Sub UseWires_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseWires.Click
        ' UseWires and UseBBox share one routine and differ only in the argument, 1 or 0.
        At3d_UseWireframe(1)
    End Sub

    Private Sub UseBBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseBBox.Click
        At3d_UseWireframe(0)
    End Sub

    Private Sub Parallel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Parallel.Click
        ' Parallel passes 1 and Perspective passes 0 to At3d_ViewType.
        At3d_ViewType(1)
    End Sub

    Private Sub Perspective_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Perspective.Click
        At3d_ViewType(0)
    End Sub

    Private Sub XyzOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XyzOn.Click
        ' Two separate calls carry the same on/off value: At3d_PlaneIndicator and flag slot 123;
        ' XyzOff_Click mirrors both with 0.
        At3d_PlaneIndicator(1)
        At3d_WriteFlag(123, 1)
    End Sub

    Private Sub XyzOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XyzOff.Click
        At3d_PlaneIndicator(0)
        At3d_WriteFlag(123, 0)
    End Sub

    ''' <summary>
    ''' Angles are read from the text boxes and sent first, so At3d_MakeQuads runs only after both
    ''' angle setters have been called.
    ''' </summary>
    Private Sub MakeQuads_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MakeQuads.Click
        ' Val reads the leading number and ignores the rest, so "30x" gives 30 and an empty box
        ' gives 0.
        at3dData.triQuadNormalAngle = Val(TriQuadNormalAngle.Text)
        at3dData.triQuadEdgeAngle = Val(TriQuadEdgeAngle.Text)
        At3d_SetTriQuadAngle(at3dData.triQuadNormalAngle)
        At3d_SetTriQuadEdgeAngle(at3dData.triQuadEdgeAngle)
        At3d_MakeQuads()
    End Sub

    Private Sub DeleteQuads_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteQuads.Click
        At3d_DeleteQuads()
    End Sub

    Private Sub ShowQuads_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowQuads.Click
        ' Flag slot 44 is written before the wireframe is redrawn; HideQuads_Click does the same
        ' with 0.
        At3d_WriteFlag(44, 1)
        At3d_DrawWireframe()
    End Sub

    Private Sub HideQuads_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HideQuads.Click
        At3d_WriteFlag(44, 0)
        At3d_DrawWireframe()
    End Sub

    Private Sub DepthBufferOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DepthBufferOn.Click
        ' Unlike the quad show/hide handlers, the depth-buffer pair only writes flag slot 63 and
        ' does not redraw.
        At3d_WriteFlag(63, 1)
    End Sub

    Private Sub DepthBufferOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DepthBufferOff.Click
        At3d_WriteFlag(63, 0)
    End Sub

    Private Sub MakeSmooth1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MakeSmooth1.Click
        ' The four smoothing buttons delegate to at3dData methods with no arguments and no screen
        ' refresh here.
        at3dData.MakeSmooth1()
    End Sub

    Private Sub EraseSmooth1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EraseSmooth1.Click
        at3dData.EraseSmooth1()
    End Sub

    Private Sub MakeSmooth2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MakeSmooth2.Click
        at3dData.MakeSmooth2()
    End Sub

    Private Sub EraseSmooth2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EraseSmooth2.Click
        at3dData.EraseSmooth2()
    End Sub

    Private Sub UseOpenGL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseOpenGL.CheckedChanged
        ' Stored as 1 or 0, then the same value is written to flag slot 78, keeping
        ' at3dData.useOglFlag and the flag slot in step.
        If UseOpenGL.Checked = True Then
            at3dData.useOglFlag% = 1
        Else
            at3dData.useOglFlag% = 0
        End If
        At3d_WriteFlag(78, at3dData.useOglFlag%)
    End Sub

    Private Sub OglLightsMaterials_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OglLightsMaterials.Click
        At3d_OglLightsMaterials()
    End Sub

    Private Sub TwoSidedLighting_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TwoSidedLighting.CheckedChanged
        ' This group of lighting and texture checkboxes stores -1 for checked, which is the
        ' Integer value of True in Visual Basic, while UseOpenGL and the other checkboxes store 1.
        If TwoSidedLighting.Checked = True Then
            at3dData.twoSidedLightingFlag% = -1
        Else
            at3dData.twoSidedLightingFlag% = 0
        End If
        ' The -1 or 0 value is passed unchanged to flag slot 88; the handlers below do the same
        ' for slots 89, 82, 84 and 85.
        At3d_WriteFlag(88, at3dData.twoSidedLightingFlag%)
    End Sub

    Private Sub CullBackFaces_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CullBackFaces.CheckedChanged
        If CullBackFaces.Checked = True Then
            at3dData.cullBackFacesFlag% = -1
        Else
            at3dData.cullBackFacesFlag% = 0
        End If
        At3d_WriteFlag(89, at3dData.cullBackFacesFlag%)
    End Sub

    Private Sub DisplayTextures_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisplayTextures.CheckedChanged
        If DisplayTextures.Checked = True Then
            at3dData.displayTexturesFlag% = -1
        Else
            at3dData.displayTexturesFlag% = 0
        End If
        At3d_WriteFlag(82, at3dData.displayTexturesFlag%)
    End Sub

    Private Sub OglReplace_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OglReplace.CheckedChanged
        If OglReplace.Checked = True Then
            at3dData.oglReplaceFlag% = -1
        Else
            at3dData.oglReplaceFlag% = 0
        End If
        At3d_WriteFlag(84, at3dData.oglReplaceFlag%)
    End Sub

    Private Sub UseWhiteBase_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseWhiteBase.CheckedChanged
        If UseWhiteBase.Checked = True Then
            at3dData.useWhiteBaseFlag% = -1
        Else
            at3dData.useWhiteBaseFlag% = 0
        End If
        At3d_WriteFlag(85, at3dData.useWhiteBaseFlag%)
    End Sub

    ''' <summary>
    ''' The combo position indexes oglRenderType, and the resulting type code, not the position, is
    ''' written to flag slot 79. For example, choosing the third entry stores 2 and writes
    ''' oglRenderType(2).
    ''' </summary>
    Private Sub RenderCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RenderCombo.SelectedIndexChanged
        at3dData.oglRenderIndex% = RenderCombo.SelectedIndex
        At3d_WriteFlag(79, at3dData.oglRenderType%(at3dData.oglRenderIndex%))
    End Sub

    Private Sub GetCameraAngles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetCameraAngles.Click
        ' The three angle fields are passed as arguments and then copied to the text boxes, so the
        ' boxes show whatever those fields hold after the call.
        At3d_GetCameraAngles(at3dData.cameraXAngle, at3dData.cameraYAngle, at3dData.cameraZAngle)
        ' Assigning a number to Text relies on implicit conversion to String.
        CameraXAngle.Text = at3dData.cameraXAngle
        CameraYAngle.Text = at3dData.cameraYAngle
        CameraZAngle.Text = at3dData.cameraZAngle
    End Sub

    ''' <summary>
    ''' Reads all three angles, rotates with a first argument of 0, then refreshes the boxes through
    ''' GetCameraAngles_Click so they show the camera's reported angles rather than the typed text.
    ''' </summary>
    Private Sub SetCameraAngles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetCameraAngles.Click
        at3dData.cameraXAngle = Val(CameraXAngle.Text)
        at3dData.cameraYAngle = Val(CameraYAngle.Text)
        at3dData.cameraZAngle = Val(CameraZAngle.Text)
        At3d_RotateCamera(0, at3dData.cameraXAngle, at3dData.cameraYAngle, at3dData.cameraZAngle)
        ' Reusing the Get handler keeps the display refresh in one place; the sender and e values
        ' are simply passed through.
        GetCameraAngles_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The six step buttons pass 1 as the first argument and exactly one nonzero angle. The "1"
    ''' buttons negate the step and the "2" buttons use it as is, so with a step box of "15",
    ''' SetCameraXAngle1 passes (-15, 0, 0) and SetCameraXAngle2 passes (15, 0, 0).
    ''' </summary>
    Private Sub SetCameraXAngle1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetCameraXAngle1.Click
        ' The step is re-read from its box on every click, so editing the box takes effect on the
        ' next press without any other action.
        at3dData.cameraStepAngle = Val(CameraStepAngle.Text)
        At3d_RotateCamera(1, -at3dData.cameraStepAngle, 0, 0)
        GetCameraAngles_Click(sender, e)
    End Sub

    Private Sub SetCameraYAngle1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetCameraYAngle1.Click
        at3dData.cameraStepAngle = Val(CameraStepAngle.Text)
        At3d_RotateCamera(1, 0, -at3dData.cameraStepAngle, 0)
        GetCameraAngles_Click(sender, e)
    End Sub

    Private Sub SetCameraZAngle1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetCameraZAngle1.Click
        at3dData.cameraStepAngle = Val(CameraStepAngle.Text)
        At3d_RotateCamera(1, 0, 0, -at3dData.cameraStepAngle)
        GetCameraAngles_Click(sender, e)
    End Sub

    Private Sub SetCameraXAngle2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetCameraXAngle2.Click
        at3dData.cameraStepAngle = Val(CameraStepAngle.Text)
        At3d_RotateCamera(1, at3dData.cameraStepAngle, 0, 0)
        GetCameraAngles_Click(sender, e)
    End Sub

    Private Sub SetCameraYAngle2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetCameraYAngle2.Click
        at3dData.cameraStepAngle = Val(CameraStepAngle.Text)
        At3d_RotateCamera(1, 0, at3dData.cameraStepAngle, 0)
        GetCameraAngles_Click(sender, e)
    End Sub

    Private Sub SetCameraZAngle2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetCameraZAngle2.Click
        at3dData.cameraStepAngle = Val(CameraStepAngle.Text)
        At3d_RotateCamera(1, 0, 0, at3dData.cameraStepAngle)
        GetCameraAngles_Click(sender, e)
    End Sub

    Private Sub GetCameraPan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetCameraPan.Click
        ' Only X and Z pan values are read back; no Y pan is exchanged in these handlers.
        At3d_GetCameraPan(at3dData.cameraXPan, at3dData.cameraZPan)
        CameraXPan.Text = at3dData.cameraXPan
        CameraZPan.Text = at3dData.cameraZPan
    End Sub

    Private Sub SetCameraPan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetCameraPan.Click
        ' cameraXPan is an Integer, so the Double from Val is rounded on assignment using banker's
        ' rounding: "7.5" becomes 8 and "6.5" becomes 6.
        at3dData.cameraXPan% = Val(CameraXPan.Text)
        at3dData.cameraZPan% = Val(CameraZPan.Text)
        ' A first argument of 0 is used with the typed values, matching the convention of
        ' SetCameraAngles_Click.
        At3d_PanCamera(0, at3dData.cameraXPan%, at3dData.cameraZPan%)
        GetCameraPan_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Pan steps follow the angle-step pattern: first argument 1, one nonzero component, negated
    ''' for the "1" buttons. With a step of 5, SetCameraXPan1 passes (-5, 0) and SetCameraZPan2
    ''' passes (0, 5).
    ''' </summary>
    Private Sub SetCameraXPan1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetCameraXPan1.Click
        ' The step is also an Integer, so a fractional entry such as "2.5" becomes 2 before it is
        ' used.
        at3dData.cameraStepPan% = Val(CameraStepPan.Text)
        At3d_PanCamera(1, -at3dData.cameraStepPan%, 0)
        GetCameraPan_Click(sender, e)
    End Sub

    Private Sub SetCameraZPan1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetCameraZPan1.Click
        at3dData.cameraStepPan% = Val(CameraStepPan.Text)
        At3d_PanCamera(1, 0, -at3dData.cameraStepPan%)
        GetCameraPan_Click(sender, e)
    End Sub

    Private Sub SetCameraXPan2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetCameraXPan2.Click
        at3dData.cameraStepPan% = Val(CameraStepPan.Text)
        At3d_PanCamera(1, at3dData.cameraStepPan%, 0)
        GetCameraPan_Click(sender, e)
    End Sub

    Private Sub SetCameraZPan2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetCameraZPan2.Click
        at3dData.cameraStepPan% = Val(CameraStepPan.Text)
        At3d_PanCamera(1, 0, at3dData.cameraStepPan%)
        GetCameraPan_Click(sender, e)
    End Sub

    Private Sub ViewFront_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewFront.Click
        ' The six preset view handlers do not call GetCameraAngles_Click, so the camera text boxes
        ' keep their old values until refreshed.
        At3d_ViewFront()
    End Sub

    Private Sub ViewBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewBack.Click
        At3d_ViewBack()
    End Sub

    Private Sub ViewRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewRight.Click
        At3d_ViewRight()
    End Sub

    Private Sub ViewLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewLeft.Click
        At3d_ViewLeft()
    End Sub

    Private Sub ViewTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewTop.Click
        At3d_ViewTop()
    End Sub

    Private Sub ViewBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewBottom.Click
        At3d_ViewBottom()
    End Sub

    Private Sub ViewSolid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewSolid.Click
        ' The solid, shaded and wireframe buttons each make a single paint call with no flag
        ' changes.
        At3d_PaintSolid()
    End Sub

    Private Sub ViewShaded_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewShaded.Click
        At3d_PaintShaded()
    End Sub

    Private Sub DrawWireframe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DrawWireframe.Click
        At3d_DrawWireframe()
    End Sub

    Private Sub HiddenWireframe_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HiddenWireframe.CheckedChanged
        ' Uses 1 for checked, not -1, before writing flag slot 46 and redrawing so the change is
        ' drawn immediately.
        Dim value% = 0
        If HiddenWireframe.Checked = True Then value% = 1
        At3d_WriteFlag(46, value%)
        At3d_DrawWireframe()
    End Sub

    ''' <summary>
    ''' Only objectMinMax.minX is passed, yet all six fields are then shown; this handler is also
    ''' the shared refresh step called after every object edit below.
    ''' </summary>
    Private Sub GetMinMaxObject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetMinMaxObject.Click
        At3d_GetObjectMinMax(at3dData.objectMinMax.minX)
        MinXObject.Text = at3dData.objectMinMax.minX
        MinYObject.Text = at3dData.objectMinMax.minY
        MinZObject.Text = at3dData.objectMinMax.minZ
        MaxXObject.Text = at3dData.objectMinMax.maxX
        MaxYObject.Text = at3dData.objectMinMax.maxY
        MaxZObject.Text = at3dData.objectMinMax.maxZ
    End Sub

    Private Sub CopyXtoYZObject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyXtoYZObject.Click
        ' Copies the X entry into Y and Z so the next edit that reads the boxes gets three equal
        ' values, for example a uniform scale of 2 on all axes.
        EditYObject.Text = EditXObject.Text
        EditZObject.Text = EditXObject.Text
    End Sub

    ''' <summary>
    ''' Fills the edit boxes from objectCenter only; the object is not moved until
    ''' SetCenterObject_Click reads those boxes back.
    ''' </summary>
    Private Sub CalcCenterObject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalcCenterObject.Click
        At3d_GetObjectCenter(at3dData.objectCenter.x)
        EditXObject.Text = at3dData.objectCenter.x
        EditYObject.Text = at3dData.objectCenter.y
        EditZObject.Text = at3dData.objectCenter.z
    End Sub

    ''' <summary>
    ''' Shared parser for the three edit boxes, so it must run before any call that receives
    ''' objectEdit.x. A blank or non-numeric box gives 0 through Val.
    ''' </summary>
    Private Sub GetEditXYZObject()
        at3dData.objectEdit.x = Val(EditXObject.Text)
        at3dData.objectEdit.y = Val(EditYObject.Text)
        at3dData.objectEdit.z = Val(EditZObject.Text)
    End Sub

    Private Sub SetCenterObject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetCenterObject.Click
        ' The boxes are parsed first, then objectEdit.x is passed, and the bounds are refreshed
        ' last.
        GetEditXYZObject()
        At3d_SetObjectCenter(at3dData.objectEdit.x)
        GetMinMaxObject_Click(sender, e)
    End Sub

    Private Sub SetMin1Object_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetMin1Object.Click
        ' This variant and SetMin3Object take no input from the edit boxes, so GetEditXYZObject is
        ' not called.
        At3d_SetObject_Min000()
        GetMinMaxObject_Click(sender, e)
    End Sub

    Private Sub SetMin2Object_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetMin2Object.Click
        ' Unlike SetMin1Object, this variant reads the edit boxes and passes objectEdit.x.
        GetEditXYZObject()
        At3d_SetObject_MinXYZ(at3dData.objectEdit.x)
        GetMinMaxObject_Click(sender, e)
    End Sub

    Private Sub SetMin3Object_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetMin3Object.Click
        At3d_SetObject_XYCenter_Z0()
        GetMinMaxObject_Click(sender, e)
    End Sub

    Private Sub DoScaleObject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoScaleObject.Click
        ' The scale factors come from the edit boxes; empty boxes give 0 for that axis.
        GetEditXYZObject()
        At3d_ScaleObject(at3dData.objectEdit.x)
        GetMinMaxObject_Click(sender, e)
    End Sub

    Private Sub MirrorXObject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MirrorXObject.Click
        ' Mirror and rotate handlers take no arguments and only differ in which At3d_ routine they
        ' call; each ends with the bounds refresh.
        At3d_MirrorObjectX()
        GetMinMaxObject_Click(sender, e)
    End Sub

    Private Sub MirrorYObject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MirrorYObject.Click
        At3d_MirrorObjectY()
        GetMinMaxObject_Click(sender, e)
    End Sub

    Private Sub MirrorZObject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MirrorZObject.Click
        At3d_MirrorObjectZ()
        GetMinMaxObject_Click(sender, e)
    End Sub

    Private Sub RotateX1Object_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RotateX1Object.Click
        ' Each axis has three fixed rotations, minus 90, plus 90 and 180, matching the 1, 2 and 3
        ' suffixes of the button names.
        At3d_RotateObjectX_90Minus()
        GetMinMaxObject_Click(sender, e)
    End Sub

    Private Sub RotateX2Object_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RotateX2Object.Click
        At3d_RotateObjectX_90Plus()
        GetMinMaxObject_Click(sender, e)
    End Sub

    Private Sub RotateX3Object_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RotateX3Object.Click
        At3d_RotateObjectX_180()
        GetMinMaxObject_Click(sender, e)
    End Sub

    Private Sub RotateY1Object_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RotateY1Object.Click
        At3d_RotateObjectY_90Minus()
        GetMinMaxObject_Click(sender, e)
    End Sub

    Private Sub RotateY2Object_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RotateY2Object.Click
        At3d_RotateObjectY_90Plus()
        GetMinMaxObject_Click(sender, e)
    End Sub

    Private Sub RotateY3Object_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RotateY3Object.Click
        At3d_RotateObjectY_180()
        GetMinMaxObject_Click(sender, e)
    End Sub

    Private Sub RotateZ1Object_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RotateZ1Object.Click
        At3d_RotateObjectZ_90Minus()
        GetMinMaxObject_Click(sender, e)
    End Sub

    Private Sub RotateZ2Object_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RotateZ2Object.Click
        At3d_RotateObjectZ_90Plus()
        GetMinMaxObject_Click(sender, e)
    End Sub

    Private Sub RotateZ3Object_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RotateZ3Object.Click
        At3d_RotateObjectZ_180()
        GetMinMaxObject_Click(sender, e)
    End Sub

    Private Sub RotateXYZObject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RotateXYZObject.Click
        ' No angles are read from the form in this handler; At3d_RotateObjectXYZ is called with no
        ' arguments.
        At3d_RotateObjectXYZ()
        GetMinMaxObject_Click(sender, e)
    End Sub

    Private Sub BackgroundCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackgroundCombo.SelectedIndexChanged
        ' Stores the combo position; the Get and Set buttons below map it to a type code through
        ' backgroundType.
        at3dData.backgroundIndex% = BackgroundCombo.SelectedIndex
    End Sub

    Private Sub BackgroundGet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackgroundGet.Click
        ' Combo position 4 is the one case routed to the Dem colour-map routines; every other
        ' position uses the general ones.
        If at3dData.backgroundIndex% = 4 Then
            ' The type code and the red field are passed; the green and blue fields are then
            ' displayed without being passed themselves.
            At3d_GetDemColorMap(at3dData.backgroundType%(at3dData.backgroundIndex%), at3dData.backgroundColor.red!)
        Else
            At3d_GetColorMap(at3dData.backgroundType%(at3dData.backgroundIndex%), at3dData.backgroundColor.red!)
        End If
        BackgroundRed.Text = at3dData.backgroundColor.red!
        BackgroundGreen.Text = at3dData.backgroundColor.green!
        BackgroundBlue.Text = at3dData.backgroundColor.blue!
    End Sub

    Private Sub BackgroundSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackgroundSet.Click
        ' The three colour components are Singles parsed with Val, so blank boxes give 0 before
        ' the map is written.
        at3dData.backgroundColor.red! = Val(BackgroundRed.Text)
        at3dData.backgroundColor.green! = Val(BackgroundGreen.Text)
        at3dData.backgroundColor.blue! = Val(BackgroundBlue.Text)
        If at3dData.backgroundIndex% = 4 Then
            At3d_SetDemColorMap(at3dData.backgroundType%(at3dData.backgroundIndex%), at3dData.backgroundColor.red!)
        Else
            At3d_SetColorMap(at3dData.backgroundType%(at3dData.backgroundIndex%), at3dData.backgroundColor.red!)
        End If
    End Sub

    Private Sub OutCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutCombo.SelectedIndexChanged
        ' Only the position is stored; nothing is sent to At3d_ until a write happens.
        at3dData.outIndex% = OutCombo.SelectedIndex
    End Sub

    Private Sub OutputQuads_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutputQuads.CheckedChanged
        ' The output checkboxes store 1 or 0 in at3dData and make no At3d_ call when they change.
        If OutputQuads.Checked = True Then
            at3dData.quadFlag% = 1
        Else
            at3dData.quadFlag% = 0
        End If
    End Sub

    Private Sub OutputUV_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutputUV.CheckedChanged
        If OutputUV.Checked = True Then
            at3dData.uvFlag% = 1
        Else
            at3dData.uvFlag% = 0
        End If
    End Sub

    Private Sub OutputVNormals_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutputVNormals.CheckedChanged
        If OutputVNormals.Checked = True Then
            at3dData.vnormFlag% = 1
        Else
            at3dData.vnormFlag% = 0
        End If
    End Sub

    Private Sub Save2DLines_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Save2DLines.CheckedChanged
        If Save2DLines.Checked = True Then
            at3dData.save2DFlag% = 1
        Else
            at3dData.save2DFlag% = 0
        End If
    End Sub

    Private Sub ShowSaveMessages_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowSaveMessages.CheckedChanged
        If ShowSaveMessages.Checked = True Then
            at3dData.showSaveMessagesFlag% = 1
        Else
            at3dData.showSaveMessagesFlag% = 0
        End If
    End Sub

    Private Sub MergeVertices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MergeVertices.Click
        ' MergeVertices goes through an at3dData method, while MergeObjects calls
        ' At3d_MergeObjects directly with a fixed argument of 1.
        at3dData.MergeVertices()
    End Sub

    Private Sub MergeObjects_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MergeObjects.Click
        At3d_MergeObjects(1)
    End Sub

    Private Sub Write_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Write.Click
        ' Write_Click leaves bufferWriteFlag as it is, whereas BufferWrite_Click sets it to 1
        ' before the same WriteFile call and does not reset it afterwards.
        at3dData.WriteFile()
    End Sub

    Private Sub BufferWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BufferWrite.Click
        at3dData.bufferWriteFlag% = 1
        at3dData.WriteFile()
    End Sub

    Private Sub Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clear.Click
        ' Clearing and layer deletion are delegated to at3dData with no refresh of the form's text
        ' boxes here.
        at3dData.Clear_All_Objects()
    End Sub

    Private Sub DeleteLayer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteLayer.Click
        at3dData.DeleteLayer()
    End Sub

    Private Sub AlignActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlignActivate.Click
        ' The label is updated after StartStopAlign so it shows the alignName the call leaves
        ' behind.
        at3dData.StartStopAlign()
        AlignName.Text = at3dData.alignName$
    End Sub

    Private Sub PresetNormals_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PresetNormals.Click
        At3d_AlignPresetNormals()
    End Sub

    Private Sub AlignShowAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlignShowAll.CheckedChanged
        ' The Checked state is not tested, so At3d_AlignShowAll is called on every change,
        ' checking and unchecking alike; AlignFlipOne_CheckedChanged works the same way.
        At3d_AlignShowAll()
    End Sub

    Private Sub AlignFlipOne_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlignFlipOne.CheckedChanged
        At3d_AlignFlipOne()
    End Sub

    Private Sub SetAlignLayer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetAlignLayer.Click
        ' As with AlignActivate, the name label is refreshed after the selection call returns.
        at3dData.SelectAlignLayer()
        AlignName.Text = at3dData.alignName$
    End Sub

    Private Sub TextSelectFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextSelectFont.Click
        ' The font name box is filled from textFaceName after SelectFont returns.
        at3dData.SelectFont()
        TextFontName.Text = at3dData.textFaceName$
    End Sub

    Private Sub TextFontDirectory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextFontDirectory.Click
        at3dData.GetFontDirectory()
    End Sub

    Private Sub TextOneLayer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextOneLayer.CheckedChanged
        ' Checked is not tested here or in TextMultipleLayers_CheckedChanged, so each handler
        ' writes its value whenever its own control changes state, including when it becomes
        ' unchecked.
        at3dData.textLayersFlag% = 0
    End Sub

    Private Sub TextMultipleLayers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextMultipleLayers.CheckedChanged
        at3dData.textLayersFlag% = 1
    End Sub

    Private Sub TextCreateStencil_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextCreateStencil.CheckedChanged
        ' These text-option checkboxes store 1 or 0 only; nothing is sent to At3d_ until the text
        ' is converted.
        If TextCreateStencil.Checked = True Then
            at3dData.textStencilFlag% = 1
        Else
            at3dData.textStencilFlag% = 0
        End If
    End Sub

    Private Sub TextPlusCore_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextPlusCore.CheckedChanged
        If TextPlusCore.Checked = True Then
            at3dData.textPlusCoreFlag% = 1
        Else
            at3dData.textPlusCoreFlag% = 0
        End If
    End Sub

    Private Sub TextPointsDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextPointsDown.Click
        ' textPoints never goes below 3 through this button: from 4 it drops to 3, and at 3
        ' neither the value nor the text box changes.
        If at3dData.textPoints% > 3 Then
            at3dData.textPoints% -= 1
            TextPoints.Text = at3dData.textPoints%
        End If
    End Sub

    Private Sub TextPointsUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextPointsUp.Click
        ' The up button has no limit in this handler, and the box is rewritten on every click.
        at3dData.textPoints% += 1
        TextPoints.Text = at3dData.textPoints%
    End Sub

    Private Sub TextReduceVertices_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextReduceVertices.CheckedChanged
        If TextReduceVertices.Checked = True Then
            at3dData.textReduceFlag% = 1
        Else
            at3dData.textReduceFlag% = 0
        End If
    End Sub

    Private Sub TextJoin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextJoin.CheckedChanged
        If TextJoin.Checked = True Then
            at3dData.textJoinFlag% = 1
        Else
            at3dData.textJoinFlag% = 0
        End If
    End Sub

    Private Sub TextFace_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextFace.CheckedChanged
        If TextFace.Checked = True Then
            at3dData.textFaceFlag% = 1
        Else
            at3dData.textFaceFlag% = 0
        End If
    End Sub

    Private Sub TextExtrude_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextExtrude.CheckedChanged
        If TextExtrude.Checked = True Then
            at3dData.textExtrudeFlag% = 1
        Else
            at3dData.textExtrudeFlag% = 0
        End If
    End Sub

    Private Sub ConvertText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConvertText.Click
        ' Passes a fixed argument of 0 to DoConvertText, which uses the text flags stored by the
        ' handlers above.
        DoConvertText(0)
    End Sub

End Class

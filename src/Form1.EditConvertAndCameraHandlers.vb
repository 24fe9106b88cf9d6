' Connects the form's edit, mesh-to-landscape conversion and camera controls to At3d_ routines.
' Most handlers pass a fixed code, or a 0 or 1 taken from a check box. Values move through the
' shared at3dData object. A Set handler parses its text boxes with Val into at3dData fields and
' passes them to an At3d_ routine. It then calls the matching Get handler, which reads the values
' back into the same fields and writes them to the boxes. Where an At3d_ routine returns an
' Integer, a nonzero result counts as success; on zero the displayed text is left as it was.
' Option Strict Off lets numeric fields be assigned straight to Text properties, and the
' conversion panel is meant to be used in order: get the size, calculate, then convert.
Option Strict Off
Option Explicit On 
Imports System.IO
Imports System.Text
Partial Public Class Form1
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The three flip handlers pass no arguments, so which vertices are mirrored is decided inside
    ''' the At3d_ routine; the handlers keep no state of their own.
    ''' </summary>
    Private Sub EditFlipX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditFlipX.Click
        Call At3d_Edit_Mirror_Image_Flip_X()
    End Sub

    Private Sub EditFlipY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditFlipY.Click
        Call At3d_Edit_Mirror_Image_Flip_Y()
    End Sub

    Private Sub EditFlipZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditFlipZ.Click
        Call At3d_Edit_Mirror_Image_Flip_Z()
    End Sub

    Private Sub EditMoveBevelZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditMoveBevelZero.Click
        Call At3d_Edit_Move_Bevel_Zero()
    End Sub

    Private Sub EditSwitch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditSwitch.Click
        Call At3d_Edit_Switch_Bevels_Outlines()
    End Sub

    ''' <summary>
    ''' Open and close outline are separate argument-free routines, unlike the pick handlers below,
    ''' which share one routine and select the variant with a 0 or 1 code.
    ''' </summary>
    Private Sub EditOpenOutline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditOpenOutline.Click
        Call At3d_Edit_Open_Outline()
    End Sub

    Private Sub EditCloseOutline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditCloseOutline.Click
        Call At3d_Edit_Close_Outline()
    End Sub

    ''' <summary>
    ''' Solid and wire share At3d_Edit_Pick_Solid_Wire: 0 for the solid button, 1 for the wire
    ''' button. The Other handlers below use the same two codes with their own routine.
    ''' </summary>
    Private Sub EditPickSolid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditPickSolid.Click
        Call At3d_Edit_Pick_Solid_Wire(0)
    End Sub

    Private Sub EditPickWire_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditPickWire.Click
        Call At3d_Edit_Pick_Solid_Wire(1)
    End Sub

    Private Sub EditOtherSolid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditOtherSolid.Click
        Call At3d_Edit_Other_Solid_Wire(0)
    End Sub

    Private Sub EditOtherWire_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditOtherWire.Click
        Call At3d_Edit_Other_Solid_Wire(1)
    End Sub

    ''' <summary>
    ''' Starts a group rotation and then refreshes the three angle boxes, so they show the angles
    ''' the At3d_ side reports at the start rather than whatever was typed last.
    ''' </summary>
    Private Sub EditRotateGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditRotateGroup.Click
        Call At3d_Edit_Rotate_Group()
        Call GetEditRotateAngles_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Reads the rotation angles into the editRotate fields of at3dData and copies them to the text
    ''' boxes. The display code after the call relies on the call writing all three fields. Option
    ''' Strict Off converts each number to text implicitly.
    ''' </summary>
    Private Sub GetEditRotateAngles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetEditRotateAngles.Click
        Call At3d_Edit_GetRotateAngles(at3dData.editRotateXAngle, at3dData.editRotateYAngle, at3dData.editRotateZAngle)
        EditRotateXAngle.Text = at3dData.editRotateXAngle
        EditRotateYAngle.Text = at3dData.editRotateYAngle
        EditRotateZAngle.Text = at3dData.editRotateZAngle
    End Sub

    ''' <summary>
    ''' Passes code 0 with all three typed angles, unlike the step buttons, which pass code 1 with a
    ''' single-axis step. Val reads the leading number of each box and gives 0 for empty or
    ''' non-numeric text, so "30deg" becomes 30 and "abc" becomes 0.
    ''' </summary>
    Private Sub SetEditRotateAngles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetEditRotateAngles.Click
        at3dData.editRotateXAngle = Val(EditRotateXAngle.Text)
        at3dData.editRotateYAngle = Val(EditRotateYAngle.Text)
        at3dData.editRotateZAngle = Val(EditRotateZAngle.Text)
        Call At3d_Edit_SetRotateAngles(0, at3dData.editRotateXAngle, at3dData.editRotateYAngle, at3dData.editRotateZAngle)
        ' Refreshing from the At3d_ side makes the boxes show the angles it holds after the set,
        ' not just the typed text.
        Call GetEditRotateAngles_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Re-reads the step box on every step press, so an edit to it takes effect on the next press
    ''' with no separate apply; an empty box gives a step of 0.
    ''' </summary>
    Private Sub GetEditRotateStepAngle()
        at3dData.editRotateStepAngle = Val(EditRotateStepAngle.Text)
    End Sub

    ''' <summary>
    ''' The six step buttons form one pair per axis. Button 1 passes the negated step and button 2
    ''' the step itself, with code 1 and zeros for the other two axes. With a step of 15, X1 sends
    ''' (-15, 0, 0) and X2 sends (15, 0, 0); a negative number typed as the step swaps the two
    ''' buttons' effect.
    ''' </summary>
    Private Sub SetEditRotateXAngle1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetEditRotateXAngle1.Click
        Call GetEditRotateStepAngle()
        Call At3d_Edit_SetRotateAngles(1, -at3dData.editRotateStepAngle, 0, 0)
        ' Refreshing after every step keeps the angle boxes current, so a later Set press sends
        ' the displayed values rather than stale ones.
        Call GetEditRotateAngles_Click(sender, e)
    End Sub

    Private Sub SetEditRotateXAngle2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetEditRotateXAngle2.Click
        Call GetEditRotateStepAngle()
        Call At3d_Edit_SetRotateAngles(1, at3dData.editRotateStepAngle, 0, 0)
        Call GetEditRotateAngles_Click(sender, e)
    End Sub

    Private Sub SetEditRotateYAngle1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetEditRotateYAngle1.Click
        Call GetEditRotateStepAngle()
        Call At3d_Edit_SetRotateAngles(1, 0, -at3dData.editRotateStepAngle, 0)
        Call GetEditRotateAngles_Click(sender, e)
    End Sub

    Private Sub SetEditRotateYAngle2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetEditRotateYAngle2.Click
        Call GetEditRotateStepAngle()
        Call At3d_Edit_SetRotateAngles(1, 0, at3dData.editRotateStepAngle, 0)
        Call GetEditRotateAngles_Click(sender, e)
    End Sub

    Private Sub SetEditRotateZAngle1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetEditRotateZAngle1.Click
        Call GetEditRotateStepAngle()
        Call At3d_Edit_SetRotateAngles(1, 0, 0, -at3dData.editRotateStepAngle)
        Call GetEditRotateAngles_Click(sender, e)
    End Sub

    Private Sub SetEditRotateZAngle2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetEditRotateZAngle2.Click
        Call GetEditRotateStepAngle()
        Call At3d_Edit_SetRotateAngles(1, 0, 0, at3dData.editRotateStepAngle)
        Call GetEditRotateAngles_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Okay and Cancel end the rotation begun by EditRotateGroup. Neither refreshes the angle
    ''' boxes, so they keep the last values read.
    ''' </summary>
    Private Sub EditRotateOkay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditRotateOkay.Click
        Call At3d_Edit_Rotate_Okay()
    End Sub

    Private Sub EditRotateCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditRotateCancel.Click
        Call At3d_Edit_Rotate_Cancel()
    End Sub

    ''' <summary>
    ''' Scaling follows the same pattern as rotation: start the group scale, then show the factors
    ''' the At3d_ side reports.
    ''' </summary>
    Private Sub EditScaleGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditScaleGroup.Click
        Call At3d_Edit_Scale_Group()
        Call GetEditScaleFactors_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Reads the three scale factors into at3dData and shows them; the display relies on the call
    ''' writing all three fields.
    ''' </summary>
    Private Sub GetEditScaleFactors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetEditScaleFactors.Click
        Call At3d_Edit_GetScaleFactors(at3dData.editScaleXFactor, at3dData.editScaleYFactor, at3dData.editScaleZFactor)
        EditScaleXFactor.Text = at3dData.editScaleXFactor
        EditScaleYFactor.Text = at3dData.editScaleYFactor
        EditScaleZFactor.Text = at3dData.editScaleZFactor
    End Sub

    ''' <summary>
    ''' Passes code 0 with all three typed factors. Because Val gives 0 for an empty box, clearing
    ''' one box and pressing Set sends a factor of 0 for that axis.
    ''' </summary>
    Private Sub SetEditScaleFactors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetEditScaleFactors.Click
        at3dData.editScaleXFactor = Val(EditScaleXFactor.Text)
        at3dData.editScaleYFactor = Val(EditScaleYFactor.Text)
        at3dData.editScaleZFactor = Val(EditScaleZFactor.Text)
        Call At3d_Edit_SetScaleFactors(0, at3dData.editScaleXFactor, at3dData.editScaleYFactor, at3dData.editScaleZFactor)
        Call GetEditScaleFactors_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Read afresh on every step press, like the rotation step; empty text gives 0.
    ''' </summary>
    Private Sub GetEditScaleStepFactor()
        at3dData.editScaleStepFactor = Val(EditScaleStepFactor.Text)
    End Sub

    ''' <summary>
    ''' Per-axis pairs as for rotation. With a step of 0.1, X1 sends (-0.1, 0, 0) and X2 sends (0.1,
    ''' 0, 0), both with code 1.
    ''' </summary>
    Private Sub SetEditScaleXFactor1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetEditScaleXFactor1.Click
        Call GetEditScaleStepFactor()
        Call At3d_Edit_SetScaleFactors(1, -at3dData.editScaleStepFactor, 0, 0)
        Call GetEditScaleFactors_Click(sender, e)
    End Sub

    Private Sub SetEditScaleXFactor2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetEditScaleXFactor2.Click
        Call GetEditScaleStepFactor()
        Call At3d_Edit_SetScaleFactors(1, at3dData.editScaleStepFactor, 0, 0)
        Call GetEditScaleFactors_Click(sender, e)
    End Sub

    Private Sub SetEditScaleYFactor1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetEditScaleYFactor1.Click
        Call GetEditScaleStepFactor()
        Call At3d_Edit_SetScaleFactors(1, 0, -at3dData.editScaleStepFactor, 0)
        Call GetEditScaleFactors_Click(sender, e)
    End Sub

    Private Sub SetEditScaleYFactor2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetEditScaleYFactor2.Click
        Call GetEditScaleStepFactor()
        Call At3d_Edit_SetScaleFactors(1, 0, at3dData.editScaleStepFactor, 0)
        Call GetEditScaleFactors_Click(sender, e)
    End Sub

    Private Sub SetEditScaleZFactor1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetEditScaleZFactor1.Click
        Call GetEditScaleStepFactor()
        Call At3d_Edit_SetScaleFactors(1, 0, 0, -at3dData.editScaleStepFactor)
        Call GetEditScaleFactors_Click(sender, e)
    End Sub

    Private Sub SetEditScaleZFactor2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetEditScaleZFactor2.Click
        Call GetEditScaleStepFactor()
        Call At3d_Edit_SetScaleFactors(1, 0, 0, at3dData.editScaleStepFactor)
        Call GetEditScaleFactors_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The XYZ pair sends the same signed step on all three axes in one call. With a step of 0.1,
    ''' XYZFactor1 sends (-0.1, -0.1, -0.1) and XYZFactor2 sends (0.1, 0.1, 0.1).
    ''' </summary>
    Private Sub SetEditScaleXYZFactor1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetEditScaleXYZFactor1.Click
        Call GetEditScaleStepFactor()
        Call At3d_Edit_SetScaleFactors(1, -at3dData.editScaleStepFactor, -at3dData.editScaleStepFactor, -at3dData.editScaleStepFactor)
        Call GetEditScaleFactors_Click(sender, e)
    End Sub

    Private Sub SetEditScaleXYZFactor2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetEditScaleXYZFactor2.Click
        Call GetEditScaleStepFactor()
        Call At3d_Edit_SetScaleFactors(1, at3dData.editScaleStepFactor, at3dData.editScaleStepFactor, at3dData.editScaleStepFactor)
        Call GetEditScaleFactors_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Okay and Cancel end the scale begun by EditScaleGroup and leave the factor boxes as they
    ''' are.
    ''' </summary>
    Private Sub EditScaleOkay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditScaleOkay.Click
        Call At3d_Edit_Scale_Okay()
    End Sub

    Private Sub EditScaleCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditScaleCancel.Click
        Call At3d_Edit_Scale_Cancel()
    End Sub

    Private Sub EditReduceVertices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditReduceVertices.Click
        Call At3d_Edit_Reduce_Vertices()
    End Sub

    ''' <summary>
    ''' Picking a ghost outline has its own Okay and Cancel. Whether the ghost is used is a separate
    ''' setting, passed as 1 by the On handler and 0 by the Off handler.
    ''' </summary>
    Private Sub EditPickGhost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditPickGhost.Click
        Call At3d_Edit_Pick_Ghost_Outline()
    End Sub

    Private Sub EditGhostOkay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditGhostOkay.Click
        Call At3d_Edit_Pick_Ghost_Okay()
    End Sub

    Private Sub EditGhostCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditGhostCancel.Click
        Call At3d_Edit_Pick_Ghost_Cancel()
    End Sub

    Private Sub EditGhostOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditGhostOn.Click
        Call At3d_Edit_Use_Ghost_Outline(1)
    End Sub

    Private Sub EditGhostOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditGhostOff.Click
        Call At3d_Edit_Use_Ghost_Outline(0)
    End Sub

    ''' <summary>
    ''' Local passes 0 and World passes 1. CheckedChanged fires both when an option becomes checked
    ''' and when it becomes unchecked, so switching between the two runs both handlers, each sending
    ''' its own fixed code regardless of the Checked state.
    ''' </summary>
    Private Sub EditLocalAxis_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditLocalAxis.CheckedChanged
        Call At3d_Edit_Local_World_Axis_Switch(0)
    End Sub

    Private Sub EditWorldAxis_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditWorldAxis.CheckedChanged
        Call At3d_Edit_Local_World_Axis_Switch(1)
    End Sub

    ''' <summary>
    ''' Snap start, show, okay and cancel each call one argument-free routine; no snapping state is
    ''' kept in these handlers.
    ''' </summary>
    Private Sub EditVertexSnapStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditVertexSnapStart.Click
        Call At3d_Edit_Vertex_Snap()
    End Sub

    Private Sub EditVertexSnapShowAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditVertexSnapShowAll.Click
        Call At3d_Edit_Snap_Show_Other()
    End Sub

    Private Sub EditVertexSnapOkay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditVertexSnapOkay.Click
        Call At3d_Edit_Snap_Okay()
    End Sub

    Private Sub EditVertexSnapCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditVertexSnapCancel.Click
        Call At3d_Edit_Snap_Cancel()
    End Sub

    ''' <summary>
    ''' The four extrude check boxes share At3d_Edit_Set_Extrude_Flag and are told apart by index: 0
    ''' upper faces, 1 upper bevels, 2 lower faces, 3 lower bevels. Each sends 1 when checked and 0
    ''' when unchecked.
    ''' </summary>
    Private Sub EditUpperFaces_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditUpperFaces.CheckedChanged
        Dim yesNo As Integer

        If (EditUpperFaces.Checked = True) Then
            yesNo = 1
        Else
            yesNo = 0
        End If
        Call At3d_Edit_Set_Extrude_Flag(0, yesNo)
    End Sub

    Private Sub EditUpperBevels_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditUpperBevels.CheckedChanged
        Dim yesNo As Integer

        If (EditUpperBevels.Checked = True) Then
            yesNo = 1
        Else
            yesNo = 0
        End If
        Call At3d_Edit_Set_Extrude_Flag(1, yesNo)
    End Sub

    Private Sub EditLowerFaces_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditLowerFaces.CheckedChanged
        Dim yesNo As Integer

        If (EditLowerFaces.Checked = True) Then
            yesNo = 1
        Else
            yesNo = 0
        End If
        Call At3d_Edit_Set_Extrude_Flag(2, yesNo)
    End Sub

    Private Sub EditLowerBevels_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditLowerBevels.CheckedChanged
        Dim yesNo As Integer

        If (EditLowerBevels.Checked = True) Then
            yesNo = 1
        Else
            yesNo = 0
        End If
        Call At3d_Edit_Set_Extrude_Flag(3, yesNo)
    End Sub

    ''' <summary>
    ''' Upper and lower switching share one routine, 0 for upper and 1 for lower.
    ''' </summary>
    Private Sub EditSwitchUpper_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditSwitchUpper.Click
        Call At3d_Edit_Upper_Lower_Switch(0)
    End Sub

    Private Sub EditSwitchLower_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditSwitchLower.Click
        Call At3d_Edit_Upper_Lower_Switch(1)
    End Sub

    ''' <summary>
    ''' The grid size box is read only when this check box changes, and its value is sent with the
    ''' on/off state. A size edited while the grid is shown takes effect only after the box is
    ''' toggled; empty text gives size 0.
    ''' </summary>
    Private Sub EditDisplayGrid_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditDisplayGrid.CheckedChanged
        Dim yesNo As Integer

        If (EditDisplayGrid.Checked = True) Then
            yesNo = 1
        Else
            yesNo = 0
        End If
        at3dData.editGridSize = Val(EditGridSize.Text)
        Call At3d_Edit_Display_Grid(yesNo, at3dData.editGridSize)
    End Sub

    ''' <summary>
    ''' Sends 1 or 0 on every change of the check box; the grid size is not involved here.
    ''' </summary>
    Private Sub EditSnapToGrid_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditSnapToGrid.CheckedChanged
        Dim yesNo As Integer

        If (EditSnapToGrid.Checked = True) Then
            yesNo = 1
        Else
            yesNo = 0
        End If
        Call At3d_Edit_Snap_To_Grid(yesNo)
    End Sub

    ''' <summary>
    ''' The three undo handlers differ only in scope (selected vertices, current layer, all layers)
    ''' and take no arguments.
    ''' </summary>
    Private Sub EditUndoSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditUndoSelected.Click
        Call At3d_Edit_Undo_Vertices_Selected()
    End Sub

    Private Sub EditUndoLayer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditUndoLayer.Click
        Call At3d_Edit_Undo_Vertices_Layer()
    End Sub

    Private Sub EditUndoAllLayers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditUndoAllLayers.Click
        Call At3d_Edit_Undo_Vertices_All_Layers()
    End Sub

    ''' <summary>
    ''' Getting and setting bevels go through methods of at3dData, while clearing calls
    ''' At3d_Edit_Clear_Bevels directly with 0 for upper and 1 for lower.
    ''' </summary>
    Private Sub EditGetUpper_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditGetUpper.Click
        Call at3dData.EditGetUpperBevels()
    End Sub

    Private Sub EditClearUpper_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditClearUpper.Click
        Call At3d_Edit_Clear_Bevels(0)
    End Sub

    Private Sub EditSetUpper_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditSetUpper.Click
        Call at3dData.EditSetUpperBevels()
    End Sub

    Private Sub EditGetLower_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditGetLower.Click
        Call at3dData.EditGetLowerBevels()
    End Sub

    Private Sub EditClearLower_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditClearLower.Click
        Call At3d_Edit_Clear_Bevels(1)
    End Sub

    Private Sub EditSetLower_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditSetLower.Click
        Call at3dData.EditSetLowerBevels()
    End Sub

    ''' <summary>
    ''' The three apply buttons each map to their own at3dData method with no arguments.
    ''' </summary>
    Private Sub ApplyBevels1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyBevels1.Click
        Call at3dData.ApplyBevels1()
    End Sub

    Private Sub ApplyBevels2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyBevels2.Click
        Call at3dData.ApplyBevels2()
    End Sub

    Private Sub ApplyBevels3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyBevels3.Click
        Call at3dData.ApplyBevels3()
    End Sub

    ''' <summary>
    ''' Sends 1 when checked and 0 when unchecked, on every change of the box.
    ''' </summary>
    Private Sub EditDivide_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditDivide.CheckedChanged
        Dim yesNo As Integer

        If (EditDivide.Checked = True) Then
            yesNo = 1
        Else
            yesNo = 0
        End If
        Call At3d_Edit_Set_Divide_Flag(yesNo)
    End Sub

    ''' <summary>
    ''' Reads the mesh bounds into at3dData.meshToLandscape. Only minX is passed, yet on success the
    ''' code shows nine fields from minX to sizeZ, so it relies on the call writing the whole group.
    ''' On failure the boxes keep their old values.
    ''' </summary>
    Private Sub Convert1_GetSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Convert1_GetSize.Click
        Dim success As Integer

        success = At3d_Get_Mesh_To_Landscape_Size(at3dData.meshToLandscape.minX)
        If (success <> 0) Then
            Convert1_MinX.Text = at3dData.meshToLandscape.minX
            Convert1_MinY.Text = at3dData.meshToLandscape.minY
            Convert1_MinZ.Text = at3dData.meshToLandscape.minZ
            Convert1_MaxX.Text = at3dData.meshToLandscape.maxX
            Convert1_MaxY.Text = at3dData.meshToLandscape.maxY
            Convert1_MaxZ.Text = at3dData.meshToLandscape.maxZ
            Convert1_SizeX.Text = at3dData.meshToLandscape.sizeX
            Convert1_SizeY.Text = at3dData.meshToLandscape.sizeY
            Convert1_SizeZ.Text = at3dData.meshToLandscape.sizeZ
        End If
    End Sub

    ''' <summary>
    ''' Reads both spacings and writes the stretch flags as flags 170 and 171 before calculating, so
    ''' the calculation sees the current check box states. An empty spacing box gives 0.
    ''' </summary>
    Private Sub Convert1_Calculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Convert1_Calculate.Click
        Dim success As Integer

        at3dData.meshToLandscape.xSpacing = Val(Convert1_XSpacing.Text)
        at3dData.meshToLandscape.ySpacing = Val(Convert1_YSpacing.Text)
        Call At3d_WriteFlag(170, at3dData.meshToLandscape.stretchXFlag)
        Call At3d_WriteFlag(171, at3dData.meshToLandscape.stretchYFlag)
        ' Only xCount and newSizeX are passed, but on success nine fields are shown, with
        ' vertCount appearing in two boxes; the display relies on the call filling them.
        success = At3d_Calculate_Mesh_To_Landscape(at3dData.meshToLandscape.xSpacing, at3dData.meshToLandscape.ySpacing, at3dData.meshToLandscape.xCount, at3dData.meshToLandscape.newSizeX)
        If (success <> 0) Then
            Convert1_XCount.Text = at3dData.meshToLandscape.xCount
            Convert1_YCount.Text = at3dData.meshToLandscape.yCount
            Convert1_VertCount.Text = at3dData.meshToLandscape.vertCount
            Convert1_MeshVertices.Text = at3dData.meshToLandscape.vertCount
            Convert1_MeshEdges.Text = at3dData.meshToLandscape.edgeCount
            Convert1_MeshTriangles.Text = at3dData.meshToLandscape.triangleCount
            Convert1_NewSizeX.Text = at3dData.meshToLandscape.newSizeX
            Convert1_NewSizeY.Text = at3dData.meshToLandscape.newSizeY
            ' The stretch boxes are filled from lastXSpacing and lastYSpacing, not from the
            ' xSpacing and ySpacing values read above.
            Convert1_EditStretchX.Text = at3dData.meshToLandscape.lastXSpacing
            Convert1_EditStretchY.Text = at3dData.meshToLandscape.lastYSpacing
        End If
    End Sub

    ''' <summary>
    ''' Toggling a stretch box stores its state and recalculates at once, using whatever spacings
    ''' are typed at that moment. CheckedChanged also fires when Checked is set from code, so
    ''' changing it programmatically runs the calculation as well.
    ''' </summary>
    Private Sub Convert1_FlagStretchX_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Convert1_FlagStretchX.CheckedChanged
        Dim yesNo As Integer

        If (Convert1_FlagStretchX.Checked = True) Then
            yesNo = 1
        Else
            yesNo = 0
        End If
        at3dData.meshToLandscape.stretchXFlag = yesNo
        Call Convert1_Calculate_Click(sender, e)
    End Sub

    Private Sub Convert1_FlagStretchY_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Convert1_FlagStretchY.CheckedChanged
        Dim yesNo As Integer

        If (Convert1_FlagStretchY.Checked = True) Then
            yesNo = 1
        Else
            yesNo = 0
        End If
        at3dData.meshToLandscape.stretchYFlag = yesNo
        Call Convert1_Calculate_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Sets convertFlag to 0 whenever this option's checked state changes. The Landscape and Mesh
    ''' options write 1 and 2, and the value reaches the At3d_ side as flag 172 only when the
    ''' conversion runs.
    ''' </summary>
    Private Sub Convert1_KeepOriginal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Convert1_KeepOriginal.CheckedChanged
        at3dData.meshToLandscape.convertFlag = 0
    End Sub

    Private Sub Convert1_Landscape_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Convert1_Landscape.CheckedChanged
        at3dData.meshToLandscape.convertFlag = 1
    End Sub

    Private Sub Convert1_Mesh_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Convert1_Mesh.CheckedChanged
        at3dData.meshToLandscape.convertFlag = 2
    End Sub

    ''' <summary>
    ''' These option boxes only store a 0 or 1 in meshToLandscape. Nothing is sent until
    ''' Convert1_MeshToLandscape_Click writes them as flags 173 to 177.
    ''' </summary>
    Private Sub Convert1_AddPointCloud_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Convert1_AddPointCloud.CheckedChanged
        Dim yesNo As Integer

        If (Convert1_AddPointCloud.Checked = True) Then
            yesNo = 1
        Else
            yesNo = 0
        End If
        at3dData.meshToLandscape.addCloudFlag = yesNo
    End Sub

    Private Sub Convert1_DropFaces_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Convert1_DropFaces.CheckedChanged
        Dim yesNo As Integer

        If (Convert1_DropFaces.Checked = True) Then
            yesNo = 1
        Else
            yesNo = 0
        End If
        at3dData.meshToLandscape.dropFacesFlag = yesNo
    End Sub

    Private Sub Convert1_AddBase_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Convert1_AddBase.CheckedChanged
        Dim yesNo As Integer

        If (Convert1_AddBase.Checked = True) Then
            yesNo = 1
        Else
            yesNo = 0
        End If
        at3dData.meshToLandscape.addBaseFlag = yesNo
    End Sub

    Private Sub Convert1_AddUV_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Convert1_AddUV.CheckedChanged
        Dim yesNo As Integer

        If (Convert1_AddUV.Checked = True) Then
            yesNo = 1
        Else
            yesNo = 0
        End If
        at3dData.meshToLandscape.addUVFlag = yesNo
    End Sub

    Private Sub Convert1_WriteXYZ_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Convert1_WriteXYZ.CheckedChanged
        Dim yesNo As Integer

        If (Convert1_WriteXYZ.Checked = True) Then
            yesNo = 1
        Else
            yesNo = 0
        End If
        at3dData.meshToLandscape.writeXYZFlag = yesNo
    End Sub

    ''' <summary>
    ''' Sends every stored conversion option to the At3d_ side as flags 172 to 177 before
    ''' converting. The check boxes only updated at3dData, so without this step the conversion would
    ''' not see their current states.
    ''' </summary>
    Private Sub Convert1_MeshToLandscape_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Convert1_MeshToLandscape.Click
        Dim byteArray() As Byte = Nothing
        Dim nameString As String

        ' Drop elevation and base thickness are read here, not when their boxes change; empty text
        ' gives 0.
        at3dData.meshToLandscape.dropElevation = Val(Convert1_DropElevation.Text)
        at3dData.meshToLandscape.baseThickness = Val(Convert1_BaseThickness.Text)
        Call At3d_WriteFlag(172, at3dData.meshToLandscape.convertFlag)
        Call At3d_WriteFlag(173, at3dData.meshToLandscape.addCloudFlag)
        Call At3d_WriteFlag(174, at3dData.meshToLandscape.dropFacesFlag)
        Call At3d_WriteFlag(175, at3dData.meshToLandscape.addBaseFlag)
        Call At3d_WriteFlag(176, at3dData.meshToLandscape.addUVFlag)
        Call At3d_WriteFlag(177, at3dData.meshToLandscape.writeXYZFlag)
        ' When XYZ writing is on, flags 162, 165, 167, 168 and 169 are cleared before the
        ' conversion; when it is off they are left untouched.
        If (at3dData.meshToLandscape.writeXYZFlag <> 0) Then
            Call At3d_WriteFlag(162, 0)
            Call At3d_WriteFlag(165, 0)
            Call At3d_WriteFlag(167, 0)
            Call At3d_WriteFlag(168, 0)
            Call At3d_WriteFlag(169, 0)
        End If
        ' Comparing with vbNullString is true for both Nothing and an empty string, so in either
        ' case 0 is passed in place of a file name.
        If (at3dData.inName = vbNullString) Then
            Call At3d_Convert_Mesh_To_Landscape(0, at3dData.meshToLandscape.dropElevation, at3dData.meshToLandscape.baseThickness)
        Else
            ' Otherwise the input name gets an .xyz extension: model.obj becomes model.xyz, and a
            ' name with no extension has .xyz appended. The name is encoded with a trailing
            ' vbNullChar so the bytes end in a zero byte, and the first element is passed to the
            ' conversion.
            nameString = Path.ChangeExtension(at3dData.inName, ".xyz")
            byteArray = AE.GetBytes(nameString & vbNullChar)
            Call At3d_Convert_Mesh_To_Landscape(byteArray(0), at3dData.meshToLandscape.dropElevation, at3dData.meshToLandscape.baseThickness)
        End If
    End Sub

    Private Sub ViewCenterX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewCenterX.Click
        Call At3d_CenterX()
    End Sub

    Private Sub ViewCenterZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewCenterZ.Click
        Call At3d_CenterZ()
    End Sub

    Private Sub ZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomIn.Click
        Call At3d_ZoomIn()
    End Sub

    Private Sub ZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomOut.Click
        Call At3d_ZoomOut()
    End Sub

    ''' <summary>
    ''' After resetting the zoom, the view point, angle, distance and field of view displays are all
    ''' refreshed, so each one shows what the At3d_ side reports after the reset.
    ''' </summary>
    Private Sub ZoomReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomReset.Click
        Call At3d_ZoomReset()
        Call GetCameraViewPoint_Click(sender, e)
        Call GetCameraAngles_Click(sender, e)
        Call GetCameraDistance_Click(sender, e)
        Call GetCameraFieldOfView_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Shows the view point only when the read succeeds. On a zero result the boxes keep their old
    ''' text, even though the three fields were passed to the call.
    ''' </summary>
    Private Sub GetCameraViewPoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetCameraViewPoint.Click
        Dim success As Integer

        success = At3d_GetCameraViewPoint(at3dData.cameraXViewPoint, at3dData.cameraYViewPoint, at3dData.cameraZViewPoint)
        If (success <> 0) Then
            CameraXViewPoint.Text = at3dData.cameraXViewPoint
            CameraYViewPoint.Text = at3dData.cameraYViewPoint
            CameraZViewPoint.Text = at3dData.cameraZViewPoint
        End If
    End Sub

    ''' <summary>
    ''' The result of the set call is not checked, but the Get that follows checks its own result
    ''' before changing the boxes.
    ''' </summary>
    Private Sub SetCameraViewPoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetCameraViewPoint.Click
        at3dData.cameraXViewPoint = Val(CameraXViewPoint.Text)
        at3dData.cameraYViewPoint = Val(CameraYViewPoint.Text)
        at3dData.cameraZViewPoint = Val(CameraZViewPoint.Text)
        Call At3d_SetCameraViewPoint(at3dData.cameraXViewPoint, at3dData.cameraYViewPoint, at3dData.cameraZViewPoint)
        Call GetCameraViewPoint_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Public, so other code can refresh the label. A speed of 0 shows "R1" and any other value
    ''' shows "R2", matching the 0 and 1 passed by the two set buttons.
    ''' </summary>
    Public Sub GetCameraRotateSpeed()
        Dim success As Integer

        success = At3d_GetCameraRotateSpeed(at3dData.cameraRotateSpeed)
        If (success <> 0) Then
            If (at3dData.cameraRotateSpeed = 0) Then
                CameraRotateSpeed.Text = "R1"
            Else
                CameraRotateSpeed.Text = "R2"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets speed 0 and re-reads it only on success; a failed set leaves the label as it was.
    ''' </summary>
    Private Sub SetCameraRotateSpeed1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetCameraRotateSpeed1.Click
        Dim success As Integer

        success = At3d_SetCameraRotateSpeed(0)
        If (success <> 0) Then
            Call GetCameraRotateSpeed()
        End If
    End Sub

    ''' <summary>
    ''' Same as the first speed button but passes 1, which the label then shows as "R2".
    ''' </summary>
    Private Sub SetCameraRotateSpeed2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetCameraRotateSpeed2.Click
        Dim success As Integer

        success = At3d_SetCameraRotateSpeed(1)
        If (success <> 0) Then
            Call GetCameraRotateSpeed()
        End If
    End Sub

    ''' <summary>
    ''' Shows the initial distance only on success; otherwise the box keeps its text.
    ''' </summary>
    Private Sub GetCameraInitialDistance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetCameraInitialDistance.Click
        Dim success As Integer

        success = At3d_GetCameraInitialDistance(at3dData.cameraInitialDistance)
        If (success <> 0) Then
            CameraInitialDistance.Text = at3dData.cameraInitialDistance
        End If
    End Sub

    ''' <summary>
    ''' The parsed value is stored before the call, so on failure cameraInitialDistance already
    ''' holds it while the box keeps the typed text. Only on success is the value read back and
    ''' redisplayed.
    ''' </summary>
    Private Sub SetCameraInitialDistance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetCameraInitialDistance.Click
        Dim success As Integer

        at3dData.cameraInitialDistance = Val(CameraInitialDistance.Text)
        success = At3d_SetCameraInitialDistance(at3dData.cameraInitialDistance)
        If (success <> 0) Then
            Call GetCameraInitialDistance_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Shows the current distance only when the read succeeds; it is also refreshed after a zoom
    ''' reset.
    ''' </summary>
    Private Sub GetCameraDistance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetCameraDistance.Click
        Dim success As Integer

        success = At3d_GetCameraDistance(at3dData.cameraDistance)
        If (success <> 0) Then
            CameraDistance.Text = at3dData.cameraDistance
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the initial distance: store the Val of the box, send it, and redisplay only
    ''' on success. Empty text sends a distance of 0.
    ''' </summary>
    Private Sub SetCameraDistance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetCameraDistance.Click
        Dim success As Integer

        at3dData.cameraDistance = Val(CameraDistance.Text)
        success = At3d_SetCameraDistance(at3dData.cameraDistance)
        If (success <> 0) Then
            Call GetCameraDistance_Click(sender, e)
        End If
    End Sub

End Class

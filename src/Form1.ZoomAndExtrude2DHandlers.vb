Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Runtime.InteropServices
Partial Public Class Form1
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Reads the speed into at3dData.cameraZoomSpeed. A nonzero status means success. On failure
	''' the label keeps its old text.
	''' </summary>
	Private Sub GetCameraZoomSpeed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetCameraZoomSpeed.Click

		Dim statusOk As Integer


		'get the camera zoom speed
		statusOk = At3dPrototypes.At3d_GetCameraZoomSpeed(at3dData.cameraZoomSpeed)

		'did we get it?
		If statusOk <> 0 Then

			'yes, which one is it?
			If at3dData.cameraZoomSpeed = 0 Then
				' Library speeds 0 to 4 show as Z1 to Z5. Any other value, including 5 or an
				' out-of-range number, shows as Z6.
				CameraZoomSpeed.Text = "Z1"
			ElseIf at3dData.cameraZoomSpeed = 1 Then 
				CameraZoomSpeed.Text = "Z2"
			ElseIf at3dData.cameraZoomSpeed = 2 Then 
				CameraZoomSpeed.Text = "Z3"
			ElseIf at3dData.cameraZoomSpeed = 3 Then 
				CameraZoomSpeed.Text = "Z4"
			ElseIf at3dData.cameraZoomSpeed = 4 Then 
				CameraZoomSpeed.Text = "Z5"
			Else 
				CameraZoomSpeed.Text = "Z6"
			End If

		End If

	End Sub

	''' <summary>
	''' The six set buttons pass speeds 0 to 5, which are shown as Z1 to Z6. On success the getter
	''' handler is called directly, so the label shows what the library reports rather than what was
	''' requested.
	''' </summary>
	Private Sub SetCameraZoomSpeed1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetCameraZoomSpeed1.Click

		Dim statusOk As Integer


		'set the zoom speed to internal speed one
		statusOk = At3dPrototypes.At3d_SetCameraZoomSpeed(0)

		'did it set?
		If statusOk <> 0 Then

			'yes, get the current zoom speed
			GetCameraZoomSpeed_Click(sender, e)

		End If

	End Sub
	Private Sub SetCameraZoomSpeed2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetCameraZoomSpeed2.Click

		Dim statusOk As Integer


		'set the zoom speed to internal speed two
		statusOk = At3dPrototypes.At3d_SetCameraZoomSpeed(1)

		'did it set?
		If statusOk <> 0 Then

			'yes, get the current zoom speed
			GetCameraZoomSpeed_Click(sender, e)

		End If

	End Sub
	Private Sub SetCameraZoomSpeed3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetCameraZoomSpeed3.Click

		Dim statusOk As Integer


		'set the zoom speed to internal speed three
		statusOk = At3dPrototypes.At3d_SetCameraZoomSpeed(2)

		'did it set?
		If statusOk <> 0 Then

			'yes, get the current zoom speed
			GetCameraZoomSpeed_Click(sender, e)

		End If

	End Sub
	Private Sub SetCameraZoomSpeed4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetCameraZoomSpeed4.Click

		Dim statusOk As Integer


		'set the zoom speed to internal speed four
		statusOk = At3dPrototypes.At3d_SetCameraZoomSpeed(3)

		'did it set?
		If statusOk <> 0 Then

			'yes, get the current zoom speed
			GetCameraZoomSpeed_Click(sender, e)

		End If

	End Sub
	Private Sub SetCameraZoomSpeed5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetCameraZoomSpeed5.Click

		Dim statusOk As Integer


		'set the zoom speed to internal speed five
		statusOk = At3dPrototypes.At3d_SetCameraZoomSpeed(4)

		'did it set?
		If statusOk <> 0 Then

			'yes, get the current zoom speed
			GetCameraZoomSpeed_Click(sender, e)

		End If

	End Sub
	Private Sub SetCameraZoomSpeed6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetCameraZoomSpeed6.Click

		Dim statusOk As Integer


		'set the zoom speed to internal speed six
		statusOk = At3dPrototypes.At3d_SetCameraZoomSpeed(5)

		'did it set?
		If statusOk <> 0 Then

			'yes, get the current zoom speed
			GetCameraZoomSpeed_Click(sender, e)

		End If

	End Sub
	Private Sub GetCameraFieldOfView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetCameraFieldOfView.Click

		Dim statusOk As Integer


		'get the camera field of view
		statusOk = At3dPrototypes.At3d_GetCameraFieldOfView(at3dData.cameraFieldOfView)

		'did we get it?
		If statusOk <> 0 Then

			'yes, set it into the text field
			CameraFieldOfView.Text = at3dData.cameraFieldOfView

		End If

	End Sub

	''' <summary>
	''' Val takes the leading number of the text and gives 0 for empty or non-numeric text, so
	''' "45deg" sends 45 and "" sends 0. The first argument is 0 here; the step buttons pass 1 with
	''' a signed step instead of a value.
	''' </summary>
	Private Sub SetCameraFieldOfView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetCameraFieldOfView.Click

		Dim statusOk As Integer


		'get the field of view from the text field
		at3dData.cameraFieldOfView = Val(CameraFieldOfView.Text)

		'set the camera field of view
		statusOk = At3dPrototypes.At3d_SetCameraFieldOfView(0, at3dData.cameraFieldOfView)

		'did we set it?
		If statusOk <> 0 Then

			'yes, get it
			GetCameraFieldOfView_Click(sender, e)

		End If

	End Sub
	''' <summary>
	''' An empty or non-numeric step box gives a step of 0, so the step buttons then send a zero
	''' step.
	''' </summary>
	Private Sub GetCameraStepFOV()

		'get the field of view step
		at3dData.cameraStepFOV = Val(CameraStepFOV.Text)

	End Sub

	Private Sub SetCameraFOV1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetCameraFOV1.Click

		'step the camera field of view
		GetCameraStepFOV()
		' This button sends the step negated and the other sends it as is. With a step of 5, this
		' one passes -5 and the other passes 5. The status is ignored and the field is always read
		' back.
		At3dPrototypes.At3d_SetCameraFieldOfView(1, -at3dData.cameraStepFOV)
		GetCameraFieldOfView_Click(sender, e)

	End Sub

	Private Sub SetCameraFOV2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetCameraFOV2.Click

		'step the camera field of view
		GetCameraStepFOV()
		At3dPrototypes.At3d_SetCameraFieldOfView(1, at3dData.cameraStepFOV)
		GetCameraFieldOfView_Click(sender, e)

	End Sub
	''' <summary>
	''' The flag is kept in at3dData and also written to the library under id &amp;HB3s. The "s"
	''' suffix makes the literal a Short.
	''' </summary>
	Private Sub EditSnapKeepRelative_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditSnapKeepRelative.CheckedChanged

		Dim fl As Integer


		'get flag
		If EditSnapKeepRelative.Checked Then
			fl = 1
		Else
			fl = 0
		End If

		'set flag
		at3dData.editSnapKeepRelativeFlag = fl

		'set flag
		At3dPrototypes.At3d_WriteFlag(&HB3s, at3dData.editSnapKeepRelativeFlag)

	End Sub

	''' <summary>
	''' The value returned by Start also serves as the open flag, so a second click while open does
	''' nothing. The layer pointer is reset to 0 so the first GetNextLayer call is made with 0.
	''' </summary>
	Private Sub Extrude2D_Start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Extrude2D_Start.Click

		'start extrude pseudo 2d if not already started
		If at3dData.extrude2D_open = 0 Then

			'Start extrude pseudo 2d
			at3dData.extrude2D_open = At3dPrototypes.At3d_ExtrudePseudo2D_Start()

			'did we start?
			If at3dData.extrude2D_open <> 0 Then

				'yes, get first layer
				at3dData.extrude2D_layerPtr = 0
				' Loading the first layer also selects it and fills in its settings, so the panel
				' is populated as soon as the session opens.
				Extrude2D_GetNextLayer_Click(sender, e)

			End If

		End If

	End Sub
	''' <summary>
	''' Walks the layers one per click. The pointer returned by the last call is passed back in. The
	''' name is written into extrude2D_layerName, which is passed by its first element.
	''' </summary>
	Private Sub Extrude2D_GetNextLayer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Extrude2D_GetNextLayer.Click

		Dim statusOk As Integer


		'is extrude pseudo 2d open?
		If at3dData.extrude2D_open <> 0 Then

			'yes, get next layer
			at3dData.extrude2D_layerPtr = At3dPrototypes.At3d_GetNextLayer(at3dData.extrude2D_layerPtr, at3dData.extrude2D_layerName(0))

			'is there a next layer?
			If at3dData.extrude2D_layerPtr <> 0 Then

				'yes, get the layer name
				Extrude2D_LayerName.Text = AE.GetString(at3dData.extrude2D_layerName)

				'set the current layer
				statusOk = At3dPrototypes.At3d_ExtrudePseudo2D_SetLayer(at3dData.extrude2D_layerName(0))

				'is the layer valid
				If statusOk <> 0 Then

					'yes, display rotations
					Extrude2D_Display_Layer_Settings()

				End If

			End If

		End If

	End Sub
	''' <summary>
	''' Refreshes mesh size, rotations, type, thickness and adjust location from the library for the
	''' layer just set. These values replace whatever was typed into the boxes.
	''' </summary>
	Private Sub Extrude2D_Display_Layer_Settings()

		'is extrude pseudo 2d open?
		If at3dData.extrude2D_open <> 0 Then

			'yes, display rotations
			Extrude2D_Display_Mesh_Size()
			Extrude2D_Display_Rotations()
			at3dData.extrude2D_typeFlag = At3dPrototypes.At3d_ExtrudePseudo2D_GetTypeFlag()
			' Type 0 checks Normal, 1 checks FlatTop, and any other value checks FlatBottom.
			' Checking a radio raises its CheckedChanged handler, which writes the same number
			' back into extrude2D_typeFlag.
			If at3dData.extrude2D_typeFlag = 0 Then
				Extrude2D_Normal.Checked = True
			ElseIf at3dData.extrude2D_typeFlag = 1 Then 
				Extrude2D_FlatTop.Checked = True
			Else 
				Extrude2D_FlatBottom.Checked = True
			End If
			at3dData.extrude2D_thickness = At3dPrototypes.At3d_ExtrudePseudo2D_GetThickness()
			at3dData.extrude2D_adjustLocation = At3dPrototypes.At3d_ExtrudePseudo2D_GetAdjustLocation()
			' With Option Strict Off, the numbers are converted to text in the current culture's
			' format.
			Extrude2D_Thickness.Text = at3dData.extrude2D_thickness
			Extrude2D_AdjustLocation.Text = at3dData.extrude2D_adjustLocation

		End If

	End Sub
	''' <summary>
	''' The library fills six values starting at element 0: min X, Y, Z, then max X, Y, Z. The array
	''' must hold at least six elements.
	''' </summary>
	Private Sub Extrude2D_Display_Mesh_Size()

		'is extrude pseudo 2d open?
		If at3dData.extrude2D_open <> 0 Then

			'yes, get mesh size
			At3dPrototypes.At3d_ExtrudePseudo2D_Get_Mesh_Size(at3dData.extrude2D_minMax(0))
			' Indexes 0 to 2 are the minimum corner and 3 to 5 the maximum corner, matching the
			' order filled above.
			Extrude2D_MinX.Text = at3dData.extrude2D_minMax(0)
			Extrude2D_MinY.Text = at3dData.extrude2D_minMax(1)
			Extrude2D_MinZ.Text = at3dData.extrude2D_minMax(2)
			Extrude2D_MaxX.Text = at3dData.extrude2D_minMax(3)
			Extrude2D_MaxY.Text = at3dData.extrude2D_minMax(4)
			Extrude2D_MaxZ.Text = at3dData.extrude2D_minMax(5)

		End If

	End Sub
	Private Sub Extrude2D_Display_Rotations()

		'is extrude pseudo 2d open?
		If at3dData.extrude2D_open <> 0 Then

			'yes, get rotations
			At3dPrototypes.At3d_ExtrudePseudo2D_GetRotateAngles(at3dData.extrude2D_xRotation, at3dData.extrude2D_yRotation, at3dData.extrude2D_zRotation)
			Extrude2D_XRotation.Text = at3dData.extrude2D_xRotation
			Extrude2D_YRotation.Text = at3dData.extrude2D_yRotation
			Extrude2D_ZRotation.Text = at3dData.extrude2D_zRotation

		End If

	End Sub
	''' <summary>
	''' The three type radios store 0, 1 or 2. This value is what Extrude and Redo send to the
	''' library.
	''' </summary>
	Private Sub Extrude2D_Normal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Extrude2D_Normal.CheckedChanged

		'set extrude pseudo 2d type
		at3dData.extrude2D_typeFlag = 0

	End Sub
	Private Sub Extrude2D_FlatTop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Extrude2D_FlatTop.CheckedChanged

		'set extrude pseudo 2d type
		at3dData.extrude2D_typeFlag = 1

	End Sub
	Private Sub Extrude2D_FlatBottom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Extrude2D_FlatBottom.CheckedChanged

		'set extrude pseudo 2d type
		at3dData.extrude2D_typeFlag = 2

	End Sub
	''' <summary>
	''' After marking, the rotations are read back so the boxes show the library's current angles.
	''' </summary>
	Private Sub Extrude2D_MarkRotations_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Extrude2D_MarkRotations.Click

		'is extrude pseudo 2d open?
		If at3dData.extrude2D_open <> 0 Then

			'yes, mark
			At3dPrototypes.At3d_ExtrudePseudo2D_Mark()

			'get rotations
			Extrude2D_Display_Rotations()

		End If

	End Sub
	''' <summary>
	''' An empty or non-numeric step angle box gives 0, so the rotate buttons then send a zero
	''' angle.
	''' </summary>
	Public Sub Extrude2D_GetStepAngle()

		'get step angle
		at3dData.extrude2D_stepAngle = Val(Extrude2D_StepAngle.Text)

	End Sub
	Private Sub Extrude2D_XRotate1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Extrude2D_XRotate1.Click

		'is extrude pseudo 2d open?
		If at3dData.extrude2D_open <> 0 Then

			'yes, xrotate;  get step angle
			Extrude2D_GetStepAngle()
			' The 1 is followed by a signed angle on one axis and 0 on the other two. With a step
			' of 15, X1 passes -15, 0, 0 and X2 passes 15, 0, 0.
			At3dPrototypes.At3d_ExtrudePseudo2D_SetRotateAngles(1, -at3dData.extrude2D_stepAngle, 0.0, 0.0)

			'get rotations
			Extrude2D_Display_Rotations()

		End If

	End Sub
	Private Sub Extrude2D_XRotate2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Extrude2D_XRotate2.Click

		'is extrude pseudo 2d open?
		If at3dData.extrude2D_open <> 0 Then

			'yes, xrotate;  get step angle
			Extrude2D_GetStepAngle()
			At3dPrototypes.At3d_ExtrudePseudo2D_SetRotateAngles(1, at3dData.extrude2D_stepAngle, 0.0, 0.0)

			'get rotations
			Extrude2D_Display_Rotations()

		End If

	End Sub
	Private Sub Extrude2D_YRotate1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Extrude2D_YRotate1.Click

		'is extrude pseudo 2d open?
		If at3dData.extrude2D_open <> 0 Then

			'yes, yrotate;  get step angle
			Extrude2D_GetStepAngle()
			' The same pattern on the Y axis: only the second angle is nonzero.
			At3dPrototypes.At3d_ExtrudePseudo2D_SetRotateAngles(1, 0.0, -at3dData.extrude2D_stepAngle, 0.0)

			'get rotations
			Extrude2D_Display_Rotations()

		End If

	End Sub
	Private Sub Extrude2D_YRotate2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Extrude2D_YRotate2.Click

		'is extrude pseudo 2d open?
		If at3dData.extrude2D_open <> 0 Then

			'yes, yrotate;  get step angle
			Extrude2D_GetStepAngle()
			At3dPrototypes.At3d_ExtrudePseudo2D_SetRotateAngles(1, 0.0, at3dData.extrude2D_stepAngle, 0.0)

			'get rotations
			Extrude2D_Display_Rotations()

		End If

	End Sub
	Private Sub Extrude2D_ZRotate1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Extrude2D_ZRotate1.Click

		'is extrude pseudo 2d open?
		If at3dData.extrude2D_open <> 0 Then

			'yes, zrotate;  get step angle
			Extrude2D_GetStepAngle()
			' The same pattern on the Z axis: only the third angle is nonzero.
			At3dPrototypes.At3d_ExtrudePseudo2D_SetRotateAngles(1, 0.0, 0.0, -at3dData.extrude2D_stepAngle)

			'get rotations
			Extrude2D_Display_Rotations()

		End If

	End Sub
	Private Sub Extrude2D_ZRotate2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Extrude2D_ZRotate2.Click

		'is extrude pseudo 2d open?
		If at3dData.extrude2D_open <> 0 Then

			'yes, zrotate;  get step angle
			Extrude2D_GetStepAngle()
			At3dPrototypes.At3d_ExtrudePseudo2D_SetRotateAngles(1, 0.0, 0.0, at3dData.extrude2D_stepAngle)

			'get rotations
			Extrude2D_Display_Rotations()

		End If

	End Sub
	''' <summary>
	''' After clearing, the rotations are read back rather than the boxes being zeroed here.
	''' </summary>
	Private Sub Extrude2D_ClearRotations_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Extrude2D_ClearRotations.Click

		'is extrude pseudo 2d open?
		If at3dData.extrude2D_open <> 0 Then

			'yes, clear rotations
			At3dPrototypes.At3d_ExtrudePseudo2D_Clear()

			'get rotations
			Extrude2D_Display_Rotations()

		End If

	End Sub
	''' <summary>
	''' Both values come from the text boxes at click time, so edits since the last layer change are
	''' used. Empty text gives 0.
	''' </summary>
	Private Sub Extrude2D_Get_Thickness_Adjust()

		'get thickness and adjust location
		at3dData.extrude2D_thickness = Val(Extrude2D_Thickness.Text)
		at3dData.extrude2D_adjustLocation = Val(Extrude2D_AdjustLocation.Text)

	End Sub
	''' <summary>
	''' Sends the radio-selected type with the typed thickness and adjust location. Only the mesh
	''' size is refreshed afterwards; the rotation boxes are not re-read.
	''' </summary>
	Private Sub Extrude2D_Extrude_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Extrude2D_Extrude.Click

		'is extrude pseudo 2d open?
		If at3dData.extrude2D_open <> 0 Then

			'get thickness and adjust location
			Extrude2D_Get_Thickness_Adjust()
			At3dPrototypes.At3d_ExtrudePseudo2D_Extrude(at3dData.extrude2D_typeFlag, at3dData.extrude2D_thickness, at3dData.extrude2D_adjustLocation)

			'get mesh size
			Extrude2D_Display_Mesh_Size()

		End If

	End Sub
	''' <summary>
	''' Redo re-reads the boxes, so it runs with the current type, thickness and adjust location,
	''' not necessarily those of the earlier extrude.
	''' </summary>
	Private Sub Extrude2D_Redo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Extrude2D_Redo.Click

		'is extrude pseudo 2d open?
		If at3dData.extrude2D_open <> 0 Then

			'yes, redo
			Extrude2D_Get_Thickness_Adjust()
			At3dPrototypes.At3d_ExtrudePseudo2D_Redo(at3dData.extrude2D_typeFlag, at3dData.extrude2D_thickness, at3dData.extrude2D_adjustLocation)

			'get mesh size
			Extrude2D_Display_Mesh_Size()

		End If

	End Sub
	''' <summary>
	''' Undo takes no parameters. The mesh size is read back to show the result.
	''' </summary>
	Private Sub Extrude2D_Undo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Extrude2D_Undo.Click

		'is extrude pseudo 2d open?
		If at3dData.extrude2D_open <> 0 Then

			'yes, undo
			At3dPrototypes.At3d_ExtrudePseudo2D_Undo()

			'get mesh size
			Extrude2D_Display_Mesh_Size()

		End If

	End Sub
	''' <summary>
	''' The open flag is cleared only when Stop reports success. Otherwise the session stays open
	''' and the other extrude buttons keep working.
	''' </summary>
	Private Sub Extrude2D_Stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Extrude2D_Stop.Click

		Dim statusOk As Integer


		'is extrude pseudo 2d open?
		If at3dData.extrude2D_open <> 0 Then

			'stop extrude pseudo 2d
			statusOk = At3dPrototypes.At3d_ExtrudePseudo2D_Stop()

			'did we close it?
			If statusOk <> 0 Then

				'yes, flag it as closed
				at3dData.extrude2D_open = 0

			End If

		End If

	End Sub
	''' <summary>
	''' This flag is only stored in at3dData; no library call is made here.
	''' </summary>
	Private Sub OneLayerPerFile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OneLayerPerFile.CheckedChanged

		'flag one layer or multiple layers per file flag
		If OneLayerPerFile.Checked Then
			at3dData.oneLayerPerFileFlag = 1
		Else
			at3dData.oneLayerPerFileFlag = 0
		End If

	End Sub
	Private Sub RotateAboutOrigin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RotateAboutOrigin.CheckedChanged

		'flag rotate about origin
		If RotateAboutOrigin.Checked Then
			at3dData.originRotateFlag = 1
		Else
			at3dData.originRotateFlag = 0
		End If
		' Unlike the import and export options, this flag is sent to the library at once, under id
		' &HB5s.
		At3dPrototypes.At3d_WriteFlag(&HB5s, at3dData.originRotateFlag)

	End Sub
	Private Sub DrawObjectAxes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DrawObjectAxes.CheckedChanged

		'flag draw objects axes
		If DrawObjectAxes.Checked Then
			at3dData.drawObjectAxesFlag = 1
		Else
			at3dData.drawObjectAxesFlag = 0
		End If
		' Sent to the library at once under id &HB6s, as well as kept in at3dData.
		At3dPrototypes.At3d_WriteFlag(&HB6s, at3dData.drawObjectAxesFlag)

	End Sub
	''' <summary>
	''' Each click advances to the next layer, using editNextLayer as the position and writing the
	''' name into editName.
	''' </summary>
	Private Sub EditSelectName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditSelectName.Click

		Dim statusOk As Integer


		'get next layer
		at3dData.editNextLayer = At3dPrototypes.At3d_GetNextLayer(at3dData.editNextLayer, at3dData.editName(0))

		'select the layer
		statusOk = At3dPrototypes.At3d_Edit_Select_Layer(at3dData.editName(0))

		'is the layer valid?
		If statusOk <> 0 Then

			'yes, display the name and current pick type
			EditName.Text = AE.GetString(at3dData.editName)
			' The name and pick mode are updated only when the library accepts the layer.
			DisplayPickVertexMode()

			'are we in extrude/bevel mode?
			If (at3dData.extrudeModeFlag And at3dData.bevelSetsFlag) <> 0 Then

				'yes, the bevel sets button is checked
				'set the current bevel set into extrude/bevel mode
				At3dPrototypes.At3d_Edit_Select_Bevel_Set(at3dData.editName(0))

				'get the bevel flags
				DisplayExtrudeBevelFlags()

			End If

		End If

	End Sub
	Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

		'has view tab been selected?
		If TabControl1.SelectedTab Is TabPageView Then

		End If

	End Sub
	''' <summary>
	''' Reads the picked vertex into at3dData and shows it. Also used after every set or move to
	''' show the library's result.
	''' </summary>
	Private Sub GetMoveVertex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetMoveVertex.Click

		At3dPrototypes.At3d_Edit_Get_Vertex(at3dData.editMoveVertexX, at3dData.editMoveVertexY, at3dData.editMoveVertexZ)
		EditMoveVertexX.Text = at3dData.editMoveVertexX
		EditMoveVertexY.Text = at3dData.editMoveVertexY
		EditMoveVertexZ.Text = at3dData.editMoveVertexZ

	End Sub
	''' <summary>
	''' Each box goes through Val, so an empty box sends 0 for that axis. The vertex is read back
	''' afterwards to show where it really is.
	''' </summary>
	Private Sub SetEditMoveVertex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetEditMoveVertex.Click

		' set move vertex
		at3dData.editMoveVertexX = Val(EditMoveVertexX.Text)
		at3dData.editMoveVertexY = Val(EditMoveVertexY.Text)
		at3dData.editMoveVertexZ = Val(EditMoveVertexZ.Text)
		At3dPrototypes.At3d_Edit_Set_Vertex(at3dData.editMoveVertexX, at3dData.editMoveVertexY, at3dData.editMoveVertexZ)

		' get move vertex
		GetMoveVertex_Click(sender, e)

	End Sub
	''' <summary>
	''' An empty or non-numeric step box gives 0, so the move buttons then send a zero move.
	''' </summary>
	Public Sub GetEditMoveVertexStep()

		'get step
		at3dData.editMoveVertexStep = Val(EditMoveVertexStep.Text)

	End Sub
	Private Sub EditMoveVertexX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditMoveVertexX1.Click

		' move vertex
		GetEditMoveVertexStep()
		' Moves by a signed step on one axis. With a step of 0.5, X1 passes -0.5, 0, 0 and X2
		' passes 0.5, 0, 0.
		At3dPrototypes.At3d_Edit_Move_Vertex(-at3dData.editMoveVertexStep, 0.0, 0.0)

		' get move vertex
		GetMoveVertex_Click(sender, e)

	End Sub
	Private Sub EditMoveVertexX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditMoveVertexX2.Click

		' move vertex
		GetEditMoveVertexStep()
		At3dPrototypes.At3d_Edit_Move_Vertex(at3dData.editMoveVertexStep, 0.0, 0.0)

		' get move vertex
		GetMoveVertex_Click(sender, e)

	End Sub
	Private Sub EditMoveVertexY1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditMoveVertexY1.Click

		' move vertex
		GetEditMoveVertexStep()
		At3dPrototypes.At3d_Edit_Move_Vertex(0.0, -at3dData.editMoveVertexStep, 0.0)

		' get move vertex
		GetMoveVertex_Click(sender, e)

	End Sub
	Private Sub EditMoveVertexY2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditMoveVertexY2.Click

		' move vertex
		GetEditMoveVertexStep()
		At3dPrototypes.At3d_Edit_Move_Vertex(0.0, at3dData.editMoveVertexStep, 0.0)

		' get move vertex
		GetMoveVertex_Click(sender, e)

	End Sub
	Private Sub EditMoveVertexZ1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditMoveVertexZ1.Click

		' move vertex
		GetEditMoveVertexStep()
		At3dPrototypes.At3d_Edit_Move_Vertex(0.0, 0.0, -at3dData.editMoveVertexStep)

		' get move vertex
		GetMoveVertex_Click(sender, e)

	End Sub
	Private Sub EditMoveVertexZ2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditMoveVertexZ2.Click

		' move vertex
		GetEditMoveVertexStep()
		At3dPrototypes.At3d_Edit_Move_Vertex(0.0, 0.0, at3dData.editMoveVertexStep)

		' get move vertex
		GetMoveVertex_Click(sender, e)

	End Sub
	''' <summary>
	''' The grid import options below are only stored in at3dData. No library call is made when they
	''' change.
	''' </summary>
	Private Sub XyzSkipDlg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XyzSkipDlg.CheckedChanged

		'set or clear skip flag
		If XyzSkipDlg.Checked Then
			at3dData.xyzSkipDlgFlag = 1
		Else
			at3dData.xyzSkipDlgFlag = 0
		End If

	End Sub
	Private Sub XyzMeshType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XyzMeshType.CheckedChanged

		'set flag
		at3dData.xyzScanFlag = 0

	End Sub
	Private Sub XyzScanType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XyzScanType.CheckedChanged

		'set flag
		at3dData.xyzScanFlag = 1

	End Sub
	Private Sub XyzAsciiType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XyzAsciiType.CheckedChanged

		'set flag
		at3dData.xyzBinaryFileFlag = 0

	End Sub
	Private Sub XyzBinaryType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XyzBinaryType.CheckedChanged

		'set flag
		at3dData.xyzBinaryFileFlag = 1

	End Sub
	''' <summary>
	''' 0 is stored for the Intel radio and 1 for the Motorola radio.
	''' </summary>
	Private Sub XyzIntel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XyzIntel.CheckedChanged

		'set flag
		at3dData.xyzMotorolaFlag = 0

	End Sub
	Private Sub XyzMotorola_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XyzMotorola.CheckedChanged

		'set flag
		at3dData.xyzMotorolaFlag = 1

	End Sub
	Private Sub XyzFloatType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XyzFloatType.CheckedChanged

		'set flag
		at3dData.xyzDoubleFlag = 0

	End Sub
	Private Sub XyzDoubleType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XyzDoubleType.CheckedChanged

		'set flag
		at3dData.xyzDoubleFlag = 1

	End Sub
	Private Sub XyzByRow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XyzByRow.CheckedChanged

		'set flag
		at3dData.xyzByColumnFlag = 0

	End Sub
	Private Sub XyzByColumn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XyzByColumn.CheckedChanged

		'set flag
		at3dData.xyzByColumnFlag = 1

	End Sub
	Private Sub XyzReadClip_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XyzReadClip.CheckedChanged

		'set or clear read clip flag
		If XyzReadClip.Checked Then
			at3dData.xyzClipFlag = 1
		Else
			at3dData.xyzClipFlag = 0
		End If

	End Sub
	''' <summary>
	''' The three axis radios store 0, 1 and 2.
	''' </summary>
	Private Sub XyzAxis1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XyzAxis1.CheckedChanged

		'set flag
		at3dData.xyzAxisFlag = 0

	End Sub
	Private Sub XyzAxis2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XyzAxis2.CheckedChanged

		'set flag
		at3dData.xyzAxisFlag = 1

	End Sub
	Private Sub XyzAxis3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XyzAxis3.CheckedChanged

		'set flag
		at3dData.xyzAxisFlag = 2

	End Sub
	Private Sub XyzScaleZ_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XyzScaleZ.CheckedChanged

		'set scale z flag
		If XyzScaleZ.Checked Then
			at3dData.xyzScaleZFlag = 1
		Else
			at3dData.xyzScaleZFlag = 0
		End If

	End Sub
	Private Sub XyzHasID_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XyzHasID.CheckedChanged

		'set has id flag
		If XyzHasID.Checked Then
			at3dData.xyzHasIdFlag = 1
		Else
			at3dData.xyzHasIdFlag = 0
		End If

	End Sub
	Private Sub XyzUseID_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XyzUseID.CheckedChanged

		'set use id flag
		If XyzUseID.Checked Then
			at3dData.xyzUseIdFlag = 1
		Else
			at3dData.xyzUseIdFlag = 0
		End If

	End Sub
	Private Sub XyzSaveAsDXF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XyzSaveAsDXF.CheckedChanged

		'dxf file should be saved?
		If XyzSaveAsDXF.Checked Then
			at3dData.xyzSaveDxfFlag = 1
		Else
			at3dData.xyzSaveDxfFlag = 0
		End If

	End Sub
	Private Sub XyzUseNoData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XyzUseNoData.CheckedChanged

		'set no data flag
		If XyzUseNoData.Checked Then
			at3dData.xyzNoDataFlag = 1
		Else
			at3dData.xyzNoDataFlag = 0
		End If

	End Sub
	''' <summary>
	''' The three replace radios store 0, 1 and 2 in xyzNoDataReplaceFlag.
	''' </summary>
	Private Sub XyzNoDataReplace1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XyzNoDataReplace1.CheckedChanged

		at3dData.xyzNoDataReplaceFlag = 0

	End Sub
	Private Sub XyzNoDataReplace2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XyzNoDataReplace2.CheckedChanged

		at3dData.xyzNoDataReplaceFlag = 1

	End Sub
	Private Sub XyzNoDataReplace3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XyzNoDataReplace3.CheckedChanged

		at3dData.xyzNoDataReplaceFlag = 2

	End Sub
	''' <summary>
	''' Val gives a Double, and CInt rounds it half to even, so "2.5" becomes 2 and "3.5" becomes 4.
	''' A value outside the Integer range makes CInt throw an OverflowException. The scale and
	''' no-data values stay Doubles.
	''' </summary>
	Public Sub Get_XYZ_Data()

		'get the data
		at3dData.xyzRows = CInt(Val(XyzRows.Text))
		at3dData.xyzColumns = CInt(Val(XyzColumns.Text))
		at3dData.xyzFromRow = CInt(Val(XyzFromRow.Text))
		at3dData.xyzToRow = CInt(Val(XyzToRow.Text))
		at3dData.xyzFromColumn = CInt(Val(XyzFromColumn.Text))
		at3dData.xyzToColumn = CInt(Val(XyzToColumn.Text))
		at3dData.xyzScaleFactorZ = Val(XyzScaleFactorZ.Text)
		at3dData.xyzNoDataValue = Val(XyzNoDataValue.Text)
		at3dData.xyzNoDataReplaceValue = Val(XyzNoDataReplaceValue.Text)

	End Sub
	''' <summary>
	''' The export options below are only stored in at3dData. Nothing is sent to the library when
	''' they change.
	''' </summary>
	Private Sub KerkytheaUseRadiance_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KerkytheaUseRadiance.CheckedChanged

		'set or clear
		If KerkytheaUseRadiance.Checked Then
			at3dData.kerkytheaUseRadianceFlag = 1
		Else
			at3dData.kerkytheaUseRadianceFlag = 0
		End If

	End Sub
	Private Sub KerkytheaRadianceAsEmitter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KerkytheaRadianceAsEmitter.CheckedChanged

		'set or clear
		If KerkytheaRadianceAsEmitter.Checked Then
			at3dData.kerkytheaRadianceEmitterFlag = 1
		Else
			at3dData.kerkytheaRadianceEmitterFlag = 0
		End If

	End Sub
	''' <summary>
	''' kerkytheaDirectionalAsSpotFlag takes 0 for Omni, 1 for Sun and 2 for Spot, despite its name.
	''' </summary>
	Private Sub KerkytheaDirectionalAsOmni_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KerkytheaDirectionalAsOmni.CheckedChanged

		at3dData.kerkytheaDirectionalAsSpotFlag = 0

	End Sub
	Private Sub KerkytheaDirectionalAsSun_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KerkytheaDirectionalAsSun.CheckedChanged

		at3dData.kerkytheaDirectionalAsSpotFlag = 1

	End Sub
	Private Sub KerkytheaDirectionalAsSpot_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KerkytheaDirectionalAsSpot.CheckedChanged

		at3dData.kerkytheaDirectionalAsSpotFlag = 2

	End Sub
	''' <summary>
	''' The directional, point and spot attenuation radios each store 0, 1 or 2 in their own flag.
	''' </summary>
	Private Sub KerkytheaDirectionalAttenuation1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KerkytheaDirectionalAttenuation1.CheckedChanged

		at3dData.kerkytheaDirectionalAttenuationFlag = 0

	End Sub
	Private Sub KerkytheaDirectionalAttenuation2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KerkytheaDirectionalAttenuation2.CheckedChanged

		at3dData.kerkytheaDirectionalAttenuationFlag = 1

	End Sub
	Private Sub KerkytheaDirectionalAttenuation3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KerkytheaDirectionalAttenuation3.CheckedChanged

		at3dData.kerkytheaDirectionalAttenuationFlag = 2

	End Sub
	Private Sub KerkytheaPointUp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KerkytheaPointUp.CheckedChanged

		'set or clear
		If KerkytheaPointUp.Checked Then
			at3dData.kerkytheaPointUpFlag = 1
		Else
			at3dData.kerkytheaPointUpFlag = 0
		End If

	End Sub
	Private Sub KerkytheaPointAsSpot_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KerkytheaPointAsSpot.CheckedChanged

		'set or clear
		If KerkytheaPointAsSpot.Checked Then
			at3dData.kerkytheaPointAsSpotFlag = 1
		Else
			at3dData.kerkytheaPointAsSpotFlag = 0
		End If

	End Sub
	Private Sub KerkytheaPointAttenuation1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KerkytheaPointAttenuation1.CheckedChanged

		at3dData.kerkytheaPointAttenuationFlag = 0

	End Sub
	Private Sub KerkytheaPointAttenuation2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KerkytheaPointAttenuation2.CheckedChanged

		at3dData.kerkytheaPointAttenuationFlag = 1

	End Sub
	Private Sub KerkytheaPointAttenuation3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KerkytheaPointAttenuation3.CheckedChanged

		at3dData.kerkytheaPointAttenuationFlag = 2

	End Sub
	Private Sub KerkytheaSpotAttenuation1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KerkytheaSpotAttenuation1.CheckedChanged

		at3dData.kerkytheaSpotAttenuationFlag = 0

	End Sub
	Private Sub KerkytheaSpotAttenuation2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KerkytheaSpotAttenuation2.CheckedChanged

		at3dData.kerkytheaSpotAttenuationFlag = 1

	End Sub
	Private Sub KerkytheaSpotAttenuation3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KerkytheaSpotAttenuation3.CheckedChanged

		at3dData.kerkytheaSpotAttenuationFlag = 2

	End Sub
	Private Sub KerkytheaUseHotFraction_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KerkytheaUseHotFraction.CheckedChanged

		'set or clear
		If KerkytheaUseHotFraction.Checked Then
			at3dData.kerkytheaSpotUseHotFractionFlag = 1
		Else
			at3dData.kerkytheaSpotUseHotFractionFlag = 0
		End If

	End Sub
	Private Sub KerkytheaSpotReplace_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KerkytheaSpotReplace.CheckedChanged

		'set or clear
		If KerkytheaSpotReplace.Checked Then
			at3dData.kerkytheaSpotReplaceFlag = 1
		Else
			at3dData.kerkytheaSpotReplaceFlag = 0
		End If

	End Sub
End Class

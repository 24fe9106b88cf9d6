Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
        Me.EditPickSolid.Size = New System.Drawing.Size(64, 23)
        Me.EditPickSolid.TabIndex = 37
        Me.EditPickSolid.Text = "Pick Solid"
        Me.EditCloseOutline.Location = New System.Drawing.Point(8, 520)
        Me.EditCloseOutline.Name = "EditCloseOutline"
        Me.EditCloseOutline.Size = New System.Drawing.Size(80, 23)
        Me.EditCloseOutline.TabIndex = 36
        Me.EditCloseOutline.Text = "Close Outline"
        Me.EditOpenOutline.Location = New System.Drawing.Point(8, 488)
        Me.EditOpenOutline.Name = "EditOpenOutline"
        Me.EditOpenOutline.Size = New System.Drawing.Size(80, 23)
        Me.EditOpenOutline.TabIndex = 35
        Me.EditOpenOutline.Text = "Open Outline"
        Me.EditSwitch.Location = New System.Drawing.Point(128, 456)
        Me.EditSwitch.Name = "EditSwitch"
        Me.EditSwitch.Size = New System.Drawing.Size(128, 23)
        Me.EditSwitch.TabIndex = 34
        Me.EditSwitch.Text = "Switch Bevels Outlines"
        Me.EditMoveBevelZero.Location = New System.Drawing.Point(8, 456)
        Me.EditMoveBevelZero.Name = "EditMoveBevelZero"
        Me.EditMoveBevelZero.Size = New System.Drawing.Size(112, 23)
        Me.EditMoveBevelZero.TabIndex = 33
        Me.EditMoveBevelZero.Text = "Move Bevel Zero"
        Me.EditSwitchLower.Location = New System.Drawing.Point(72, 424)
        Me.EditSwitchLower.Name = "EditSwitchLower"
        Me.EditSwitchLower.Size = New System.Drawing.Size(72, 23)
        Me.EditSwitchLower.TabIndex = 32
        Me.EditSwitchLower.Text = "Switch Low"
        Me.EditSwitchUpper.Location = New System.Drawing.Point(8, 424)
        Me.EditSwitchUpper.Name = "EditSwitchUpper"
        Me.EditSwitchUpper.Size = New System.Drawing.Size(64, 23)
        Me.EditSwitchUpper.TabIndex = 31
        Me.EditSwitchUpper.Text = "Switch Up"
        Me.GroupBox33.Controls.Add(Me.EditLocalAxis)
        Me.GroupBox33.Controls.Add(Me.EditWorldAxis)
        Me.GroupBox33.Location = New System.Drawing.Point(280, 536)
        Me.GroupBox33.Name = "GroupBox33"
        Me.GroupBox33.Size = New System.Drawing.Size(104, 56)
        Me.GroupBox33.TabIndex = 30
        Me.GroupBox33.TabStop = False
        Me.EditLocalAxis.Location = New System.Drawing.Point(8, 8)
        Me.EditLocalAxis.Name = "EditLocalAxis"
        Me.EditLocalAxis.Size = New System.Drawing.Size(80, 20)
        Me.EditLocalAxis.TabIndex = 2
        Me.EditLocalAxis.Text = "Local Axis"
        Me.EditWorldAxis.Location = New System.Drawing.Point(8, 32)
        Me.EditWorldAxis.Name = "EditWorldAxis"
        Me.EditWorldAxis.Size = New System.Drawing.Size(80, 20)
        Me.EditWorldAxis.TabIndex = 1
        Me.EditWorldAxis.Text = "World Axis"
        Me.EditGhostOff.Location = New System.Drawing.Point(320, 504)
        Me.EditGhostOff.Name = "EditGhostOff"
        Me.EditGhostOff.Size = New System.Drawing.Size(64, 23)
        Me.EditGhostOff.TabIndex = 29
        Me.EditGhostOff.Text = "Ghost Off"
        Me.EditGhostOn.Location = New System.Drawing.Point(256, 504)
        Me.EditGhostOn.Name = "EditGhostOn"
        Me.EditGhostOn.Size = New System.Drawing.Size(64, 23)
        Me.EditGhostOn.TabIndex = 28
        Me.EditGhostOn.Text = "Ghost On"
        Me.GroupBox32.Controls.Add(Me.EditGhostCancel)
        Me.GroupBox32.Controls.Add(Me.EditGhostOkay)
        Me.GroupBox32.Controls.Add(Me.EditPickGhost)
        Me.GroupBox32.Location = New System.Drawing.Point(264, 424)
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Size = New System.Drawing.Size(112, 72)
        Me.GroupBox32.TabIndex = 27
        Me.GroupBox32.TabStop = False
        Me.EditGhostCancel.Location = New System.Drawing.Point(56, 40)
        Me.EditGhostCancel.Name = "EditGhostCancel"
        Me.EditGhostCancel.Size = New System.Drawing.Size(48, 23)
        Me.EditGhostCancel.TabIndex = 2
        Me.EditGhostCancel.Text = "Cancel"
        Me.EditGhostOkay.Location = New System.Drawing.Point(8, 40)
        Me.EditGhostOkay.Name = "EditGhostOkay"
        Me.EditGhostOkay.Size = New System.Drawing.Size(40, 23)
        Me.EditGhostOkay.TabIndex = 1
        Me.EditGhostOkay.Text = "Okay"
        Me.EditPickGhost.Location = New System.Drawing.Point(16, 8)
        Me.EditPickGhost.Name = "EditPickGhost"
        Me.EditPickGhost.Size = New System.Drawing.Size(75, 23)
        Me.EditPickGhost.TabIndex = 0
        Me.EditPickGhost.Text = "Pick Ghost"
        Me.EditReduceVertices.Location = New System.Drawing.Point(152, 424)
        Me.EditReduceVertices.Name = "EditReduceVertices"
        Me.EditReduceVertices.Size = New System.Drawing.Size(88, 23)
        Me.EditReduceVertices.TabIndex = 26
        Me.EditReduceVertices.Text = "Reduce Verts"
        Me.EditLowerBevels.Location = New System.Drawing.Point(136, 392)
        Me.EditLowerBevels.Name = "EditLowerBevels"
        Me.EditLowerBevels.Size = New System.Drawing.Size(120, 24)
        Me.EditLowerBevels.TabIndex = 25
        Me.EditLowerBevels.Text = "Use Lower Bevels"
        Me.EditLowerFaces.Location = New System.Drawing.Point(136, 368)
        Me.EditLowerFaces.Name = "EditLowerFaces"
        Me.EditLowerFaces.Size = New System.Drawing.Size(112, 24)
        Me.EditLowerFaces.TabIndex = 24
        Me.EditLowerFaces.Text = "Use Lower Faces"
        Me.EditUpperBevels.Location = New System.Drawing.Point(8, 392)
        Me.EditUpperBevels.Name = "EditUpperBevels"
        Me.EditUpperBevels.Size = New System.Drawing.Size(120, 24)
        Me.EditUpperBevels.TabIndex = 23
        Me.EditUpperBevels.Text = "Use Upper Bevels"
        Me.EditUpperFaces.Location = New System.Drawing.Point(8, 368)
        Me.EditUpperFaces.Name = "EditUpperFaces"
        Me.EditUpperFaces.Size = New System.Drawing.Size(112, 24)
        Me.EditUpperFaces.TabIndex = 22
        Me.EditUpperFaces.Text = "Use Upper Faces"
        Me.EditFlipZ.Location = New System.Drawing.Point(120, 336)
        Me.EditFlipZ.Name = "EditFlipZ"
        Me.EditFlipZ.Size = New System.Drawing.Size(40, 23)
        Me.EditFlipZ.TabIndex = 21
        Me.EditFlipZ.Text = "Flip Z"
        Me.EditFlipY.Location = New System.Drawing.Point(64, 336)
        Me.EditFlipY.Name = "EditFlipY"
        Me.EditFlipY.Size = New System.Drawing.Size(48, 23)
        Me.EditFlipY.TabIndex = 20
        Me.EditFlipY.Text = "Flip Y"
        Me.EditFlipX.Location = New System.Drawing.Point(8, 336)
        Me.EditFlipX.Name = "EditFlipX"
        Me.EditFlipX.Size = New System.Drawing.Size(48, 23)
        Me.EditFlipX.TabIndex = 19
        Me.EditFlipX.Text = "Flip X"
        Me.GroupBox31.Controls.Add(Me.EditSnapKeepRelative)
        Me.GroupBox31.Controls.Add(Me.EditVertexSnapCancel)
        Me.GroupBox31.Controls.Add(Me.EditVertexSnapOkay)
        Me.GroupBox31.Controls.Add(Me.EditVertexSnapShowAll)
        Me.GroupBox31.Controls.Add(Me.EditVertexSnapStart)
        Me.GroupBox31.Location = New System.Drawing.Point(272, 72)
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Size = New System.Drawing.Size(120, 104)
        Me.GroupBox31.TabIndex = 18
        Me.GroupBox31.TabStop = False
        Me.GroupBox31.Text = "Vertex Snap"
        Me.EditSnapKeepRelative.Location = New System.Drawing.Point(8, 48)
        Me.EditSnapKeepRelative.Name = "EditSnapKeepRelative"
        Me.EditSnapKeepRelative.Size = New System.Drawing.Size(104, 24)
        Me.EditSnapKeepRelative.TabIndex = 4
        Me.EditSnapKeepRelative.Text = "Keep Relative"
        Me.EditVertexSnapCancel.Location = New System.Drawing.Point(56, 72)
        Me.EditVertexSnapCancel.Name = "EditVertexSnapCancel"
        Me.EditVertexSnapCancel.Size = New System.Drawing.Size(48, 20)
        Me.EditVertexSnapCancel.TabIndex = 3
        Me.EditVertexSnapCancel.Text = "Cancel"
        Me.EditVertexSnapOkay.Location = New System.Drawing.Point(8, 72)
        Me.EditVertexSnapOkay.Name = "EditVertexSnapOkay"
        Me.EditVertexSnapOkay.Size = New System.Drawing.Size(40, 20)
        Me.EditVertexSnapOkay.TabIndex = 2
        Me.EditVertexSnapOkay.Text = "Okay"
        Me.EditVertexSnapShowAll.Location = New System.Drawing.Point(56, 16)
        Me.EditVertexSnapShowAll.Name = "EditVertexSnapShowAll"
        Me.EditVertexSnapShowAll.Size = New System.Drawing.Size(56, 20)
        Me.EditVertexSnapShowAll.TabIndex = 1
        Me.EditVertexSnapShowAll.Text = "Show All"
        Me.EditVertexSnapStart.Location = New System.Drawing.Point(8, 16)
        Me.EditVertexSnapStart.Name = "EditVertexSnapStart"
        Me.EditVertexSnapStart.Size = New System.Drawing.Size(40, 20)
        Me.EditVertexSnapStart.TabIndex = 0
        Me.EditVertexSnapStart.Text = "Start"
        Me.EditSnapToGrid.Location = New System.Drawing.Point(160, 312)
        Me.EditSnapToGrid.Name = "EditSnapToGrid"
        Me.EditSnapToGrid.Size = New System.Drawing.Size(96, 24)
        Me.EditSnapToGrid.TabIndex = 17
        Me.EditSnapToGrid.Text = "Snap To Grid"
        Me.EditGridSize.Location = New System.Drawing.Point(96, 312)
        Me.EditGridSize.Name = "EditGridSize"
        Me.EditGridSize.Size = New System.Drawing.Size(56, 20)
        Me.EditGridSize.TabIndex = 16
        Me.EditDisplayGrid.Location = New System.Drawing.Point(8, 312)
        Me.EditDisplayGrid.Name = "EditDisplayGrid"
        Me.EditDisplayGrid.Size = New System.Drawing.Size(88, 24)
        Me.EditDisplayGrid.TabIndex = 15
        Me.EditDisplayGrid.Text = "Display Grid"
        Me.GroupBox30.Controls.Add(Me.SetEditScaleXYZFactor1)
        Me.GroupBox30.Controls.Add(Me.SetEditScaleXYZFactor2)
        Me.GroupBox30.Controls.Add(Me.EditScaleStepFactor)
        Me.GroupBox30.Controls.Add(Me.SetEditScaleZFactor2)
        Me.GroupBox30.Controls.Add(Me.SetEditScaleYFactor2)
        Me.GroupBox30.Controls.Add(Me.SetEditScaleXFactor2)
        Me.GroupBox30.Controls.Add(Me.SetEditScaleZFactor1)
        Me.GroupBox30.Controls.Add(Me.SetEditScaleYFactor1)
        Me.GroupBox30.Controls.Add(Me.SetEditScaleXFactor1)
        Me.GroupBox30.Controls.Add(Me.EditScaleZFactor)
        Me.GroupBox30.Controls.Add(Me.EditScaleYFactor)
        Me.GroupBox30.Controls.Add(Me.EditScaleXFactor)
        Me.GroupBox30.Controls.Add(Me.SetEditScaleFactors)
        Me.GroupBox30.Controls.Add(Me.GetEditScaleFactors)
        Me.GroupBox30.Controls.Add(Me.EditScaleCancel)
        Me.GroupBox30.Controls.Add(Me.EditScaleOkay)
        Me.GroupBox30.Controls.Add(Me.EditScaleGroup)
        Me.GroupBox30.Location = New System.Drawing.Point(176, 208)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Size = New System.Drawing.Size(200, 88)
        Me.GroupBox30.TabIndex = 14
        Me.GroupBox30.TabStop = False
        Me.GroupBox30.Text = "Scale Group"
        Me.SetEditScaleXYZFactor1.Location = New System.Drawing.Point(80, 64)
        Me.SetEditScaleXYZFactor1.Name = "SetEditScaleXYZFactor1"
        Me.SetEditScaleXYZFactor1.Size = New System.Drawing.Size(40, 20)
        Me.SetEditScaleXYZFactor1.TabIndex = 25
        Me.SetEditScaleXYZFactor1.Text = "-XYZ"
        Me.SetEditScaleXYZFactor2.Location = New System.Drawing.Point(144, 40)
        Me.SetEditScaleXYZFactor2.Name = "SetEditScaleXYZFactor2"
        Me.SetEditScaleXYZFactor2.Size = New System.Drawing.Size(48, 20)
        Me.SetEditScaleXYZFactor2.TabIndex = 24
        Me.SetEditScaleXYZFactor2.Text = "+XYZ"
        Me.EditScaleStepFactor.Location = New System.Drawing.Point(120, 64)
        Me.EditScaleStepFactor.Name = "EditScaleStepFactor"
        Me.EditScaleStepFactor.Size = New System.Drawing.Size(24, 20)
        Me.EditScaleStepFactor.TabIndex = 23
        Me.SetEditScaleZFactor2.Location = New System.Drawing.Point(176, 64)
        Me.SetEditScaleZFactor2.Name = "SetEditScaleZFactor2"
        Me.SetEditScaleZFactor2.Size = New System.Drawing.Size(16, 20)
        Me.SetEditScaleZFactor2.TabIndex = 22
        Me.SetEditScaleZFactor2.Text = "Z"
        Me.SetEditScaleYFactor2.Location = New System.Drawing.Point(160, 64)
        Me.SetEditScaleYFactor2.Name = "SetEditScaleYFactor2"
        Me.SetEditScaleYFactor2.Size = New System.Drawing.Size(16, 20)
        Me.SetEditScaleYFactor2.TabIndex = 21
        Me.SetEditScaleYFactor2.Text = "Y"
        Me.SetEditScaleXFactor2.Location = New System.Drawing.Point(144, 64)
        Me.SetEditScaleXFactor2.Name = "SetEditScaleXFactor2"
        Me.SetEditScaleXFactor2.Size = New System.Drawing.Size(16, 20)
        Me.SetEditScaleXFactor2.TabIndex = 20
        Me.SetEditScaleXFactor2.Text = "X"
        Me.SetEditScaleZFactor1.Location = New System.Drawing.Point(56, 64)
        Me.SetEditScaleZFactor1.Name = "SetEditScaleZFactor1"
        Me.SetEditScaleZFactor1.Size = New System.Drawing.Size(24, 20)
        Me.SetEditScaleZFactor1.TabIndex = 19
        Me.SetEditScaleZFactor1.Text = "-Z"
        Me.SetEditScaleYFactor1.Location = New System.Drawing.Point(32, 64)
        Me.SetEditScaleYFactor1.Name = "SetEditScaleYFactor1"
        Me.SetEditScaleYFactor1.Size = New System.Drawing.Size(24, 20)
        Me.SetEditScaleYFactor1.TabIndex = 18
        Me.SetEditScaleYFactor1.Text = "-Y"
        Me.SetEditScaleXFactor1.Location = New System.Drawing.Point(8, 64)
        Me.SetEditScaleXFactor1.Name = "SetEditScaleXFactor1"
        Me.SetEditScaleXFactor1.Size = New System.Drawing.Size(24, 20)
        Me.SetEditScaleXFactor1.TabIndex = 17
        Me.SetEditScaleXFactor1.Text = "-X"
        Me.EditScaleZFactor.Location = New System.Drawing.Point(88, 40)
        Me.EditScaleZFactor.Name = "EditScaleZFactor"
        Me.EditScaleZFactor.Size = New System.Drawing.Size(24, 20)
        Me.EditScaleZFactor.TabIndex = 16
        Me.EditScaleYFactor.Location = New System.Drawing.Point(64, 40)
        Me.EditScaleYFactor.Name = "EditScaleYFactor"
        Me.EditScaleYFactor.Size = New System.Drawing.Size(24, 20)
        Me.EditScaleYFactor.TabIndex = 15
        Me.EditScaleXFactor.Location = New System.Drawing.Point(40, 40)
        Me.EditScaleXFactor.Name = "EditScaleXFactor"
        Me.EditScaleXFactor.Size = New System.Drawing.Size(24, 20)
        Me.EditScaleXFactor.TabIndex = 14
        Me.SetEditScaleFactors.Location = New System.Drawing.Point(112, 40)
        Me.SetEditScaleFactors.Name = "SetEditScaleFactors"
        Me.SetEditScaleFactors.Size = New System.Drawing.Size(32, 20)
        Me.SetEditScaleFactors.TabIndex = 13
        Me.SetEditScaleFactors.Text = "Set"
        Me.GetEditScaleFactors.Location = New System.Drawing.Point(8, 40)
        Me.GetEditScaleFactors.Name = "GetEditScaleFactors"
        Me.GetEditScaleFactors.Size = New System.Drawing.Size(32, 20)
        Me.GetEditScaleFactors.TabIndex = 12
        Me.GetEditScaleFactors.Text = "Get"
        Me.EditScaleCancel.Location = New System.Drawing.Point(104, 16)
        Me.EditScaleCancel.Name = "EditScaleCancel"
        Me.EditScaleCancel.Size = New System.Drawing.Size(48, 23)
        Me.EditScaleCancel.TabIndex = 2
        Me.EditScaleCancel.Text = "Cancel"
        Me.EditScaleOkay.Location = New System.Drawing.Point(56, 16)
        Me.EditScaleOkay.Name = "EditScaleOkay"
        Me.EditScaleOkay.Size = New System.Drawing.Size(40, 23)
        Me.EditScaleOkay.TabIndex = 1
        Me.EditScaleOkay.Text = "Okay"
        Me.EditScaleGroup.Location = New System.Drawing.Point(8, 16)
        Me.EditScaleGroup.Name = "EditScaleGroup"
        Me.EditScaleGroup.Size = New System.Drawing.Size(40, 23)
        Me.EditScaleGroup.TabIndex = 0
        Me.EditScaleGroup.Text = "Start"
        Me.GroupBox29.Controls.Add(Me.EditRotateStepAngle)
        Me.GroupBox29.Controls.Add(Me.SetEditRotateZAngle2)
        Me.GroupBox29.Controls.Add(Me.SetEditRotateYAngle2)
        Me.GroupBox29.Controls.Add(Me.SetEditRotateXAngle2)
        Me.GroupBox29.Controls.Add(Me.SetEditRotateZAngle1)
        Me.GroupBox29.Controls.Add(Me.SetEditRotateYAngle1)
        Me.GroupBox29.Controls.Add(Me.SetEditRotateXAngle1)
        Me.GroupBox29.Controls.Add(Me.EditRotateZAngle)
        Me.GroupBox29.Controls.Add(Me.EditRotateYAngle)
        Me.GroupBox29.Controls.Add(Me.EditRotateXAngle)
        Me.GroupBox29.Controls.Add(Me.SetEditRotateAngles)
        Me.GroupBox29.Controls.Add(Me.GetEditRotateAngles)
        Me.GroupBox29.Controls.Add(Me.EditRotateCancel)
        Me.GroupBox29.Controls.Add(Me.EditRotateOkay)
        Me.GroupBox29.Controls.Add(Me.EditRotateGroup)
        Me.GroupBox29.Location = New System.Drawing.Point(8, 208)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Size = New System.Drawing.Size(160, 88)
        Me.GroupBox29.TabIndex = 13
        Me.GroupBox29.TabStop = False
        Me.GroupBox29.Text = "Rotate Group"
        Me.EditRotateStepAngle.Location = New System.Drawing.Point(80, 64)
        Me.EditRotateStepAngle.Name = "EditRotateStepAngle"
        Me.EditRotateStepAngle.Size = New System.Drawing.Size(24, 20)
        Me.EditRotateStepAngle.TabIndex = 23
        Me.SetEditRotateZAngle2.Location = New System.Drawing.Point(136, 64)
        Me.SetEditRotateZAngle2.Name = "SetEditRotateZAngle2"
        Me.SetEditRotateZAngle2.Size = New System.Drawing.Size(16, 20)
        Me.SetEditRotateZAngle2.TabIndex = 22
        Me.SetEditRotateZAngle2.Text = "Z"
        Me.SetEditRotateYAngle2.Location = New System.Drawing.Point(120, 64)
        Me.SetEditRotateYAngle2.Name = "SetEditRotateYAngle2"
        Me.SetEditRotateYAngle2.Size = New System.Drawing.Size(16, 20)
        Me.SetEditRotateYAngle2.TabIndex = 21
        Me.SetEditRotateYAngle2.Text = "Y"
        Me.SetEditRotateXAngle2.Location = New System.Drawing.Point(104, 64)
        Me.SetEditRotateXAngle2.Name = "SetEditRotateXAngle2"
        Me.SetEditRotateXAngle2.Size = New System.Drawing.Size(16, 20)
        Me.SetEditRotateXAngle2.TabIndex = 20
        Me.SetEditRotateXAngle2.Text = "X"
        Me.SetEditRotateZAngle1.Location = New System.Drawing.Point(56, 64)
        Me.SetEditRotateZAngle1.Name = "SetEditRotateZAngle1"
        Me.SetEditRotateZAngle1.Size = New System.Drawing.Size(24, 20)
        Me.SetEditRotateZAngle1.TabIndex = 19
        Me.SetEditRotateZAngle1.Text = "-Z"
        Me.SetEditRotateYAngle1.Location = New System.Drawing.Point(32, 64)
        Me.SetEditRotateYAngle1.Name = "SetEditRotateYAngle1"
        Me.SetEditRotateYAngle1.Size = New System.Drawing.Size(24, 20)
        Me.SetEditRotateYAngle1.TabIndex = 18
        Me.SetEditRotateYAngle1.Text = "-Y"
        Me.SetEditRotateXAngle1.Location = New System.Drawing.Point(8, 64)
        Me.SetEditRotateXAngle1.Name = "SetEditRotateXAngle1"
        Me.SetEditRotateXAngle1.Size = New System.Drawing.Size(24, 20)
        Me.SetEditRotateXAngle1.TabIndex = 17
        Me.SetEditRotateXAngle1.Text = "-X"
        Me.EditRotateZAngle.Location = New System.Drawing.Point(88, 40)
        Me.EditRotateZAngle.Name = "EditRotateZAngle"
        Me.EditRotateZAngle.Size = New System.Drawing.Size(24, 20)
        Me.EditRotateZAngle.TabIndex = 16
        Me.EditRotateYAngle.Location = New System.Drawing.Point(64, 40)
        Me.EditRotateYAngle.Name = "EditRotateYAngle"
        Me.EditRotateYAngle.Size = New System.Drawing.Size(24, 20)
        Me.EditRotateYAngle.TabIndex = 15
        Me.EditRotateXAngle.Location = New System.Drawing.Point(40, 40)
        Me.EditRotateXAngle.Name = "EditRotateXAngle"
        Me.EditRotateXAngle.Size = New System.Drawing.Size(24, 20)
        Me.EditRotateXAngle.TabIndex = 14
        Me.SetEditRotateAngles.Location = New System.Drawing.Point(112, 40)
        Me.SetEditRotateAngles.Name = "SetEditRotateAngles"
        Me.SetEditRotateAngles.Size = New System.Drawing.Size(32, 20)
        Me.SetEditRotateAngles.TabIndex = 13
        Me.SetEditRotateAngles.Text = "Set"
        Me.GetEditRotateAngles.Location = New System.Drawing.Point(8, 40)
        Me.GetEditRotateAngles.Name = "GetEditRotateAngles"
        Me.GetEditRotateAngles.Size = New System.Drawing.Size(32, 20)
        Me.GetEditRotateAngles.TabIndex = 12
        Me.GetEditRotateAngles.Text = "Get"
        Me.EditRotateCancel.Location = New System.Drawing.Point(104, 16)
        Me.EditRotateCancel.Name = "EditRotateCancel"
        Me.EditRotateCancel.Size = New System.Drawing.Size(48, 23)
        Me.EditRotateCancel.TabIndex = 2
        Me.EditRotateCancel.Text = "Cancel"
        Me.EditRotateOkay.Location = New System.Drawing.Point(56, 16)
        Me.EditRotateOkay.Name = "EditRotateOkay"
        Me.EditRotateOkay.Size = New System.Drawing.Size(40, 23)
        Me.EditRotateOkay.TabIndex = 1
        Me.EditRotateOkay.Text = "Okay"
        Me.EditRotateGroup.Location = New System.Drawing.Point(8, 16)
        Me.EditRotateGroup.Name = "EditRotateGroup"
        Me.EditRotateGroup.Size = New System.Drawing.Size(40, 23)
        Me.EditRotateGroup.TabIndex = 0
        Me.EditRotateGroup.Text = "Start"
        Me.EditDivideEdge.Location = New System.Drawing.Point(160, 176)
        Me.EditDivideEdge.Name = "EditDivideEdge"
        Me.EditDivideEdge.Size = New System.Drawing.Size(75, 23)
        Me.EditDivideEdge.TabIndex = 12
        Me.EditDivideEdge.Text = "Divide Edge"
        Me.EditDeleteVertex.Location = New System.Drawing.Point(152, 144)
        Me.EditDeleteVertex.Name = "EditDeleteVertex"
        Me.EditDeleteVertex.Size = New System.Drawing.Size(88, 23)
        Me.EditDeleteVertex.TabIndex = 11
        Me.EditDeleteVertex.Text = "Delete Vertex"
        Me.EditNewEdge.Location = New System.Drawing.Point(80, 144)
        Me.EditNewEdge.Name = "EditNewEdge"
        Me.EditNewEdge.Size = New System.Drawing.Size(64, 23)
        Me.EditNewEdge.TabIndex = 10
        Me.EditNewEdge.Text = "New Edge"
        Me.EditPickEdge.Location = New System.Drawing.Point(8, 144)
        Me.EditPickEdge.Name = "EditPickEdge"
        Me.EditPickEdge.Size = New System.Drawing.Size(64, 23)
        Me.EditPickEdge.TabIndex = 9
        Me.EditPickEdge.Text = "Pick Edge"
        Me.GroupBox28.Controls.Add(Me.EditPickModeSwitchFirst)
        Me.GroupBox28.Controls.Add(Me.EditPickModeLabel)
        Me.GroupBox28.Controls.Add(Me.EditPickModeDeleteAll)
        Me.GroupBox28.Controls.Add(Me.EditPickModeErase)
        Me.GroupBox28.Controls.Add(Me.EditPickModeAnywhere)
        Me.GroupBox28.Controls.Add(Me.EditPickModeConnected)
        Me.GroupBox28.Controls.Add(Me.EditPickModeFirst)
        Me.GroupBox28.Location = New System.Drawing.Point(8, 72)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(256, 64)
        Me.GroupBox28.TabIndex = 8
        Me.GroupBox28.TabStop = False
        Me.GroupBox28.Text = "Pick Vertex Mode"
        Me.EditPickModeSwitchFirst.Location = New System.Drawing.Point(190, 16)
        Me.EditPickModeSwitchFirst.Name = "EditPickModeSwitchFirst"
        Me.EditPickModeSwitchFirst.Size = New System.Drawing.Size(58, 23)
        Me.EditPickModeSwitchFirst.TabIndex = 6
        Me.EditPickModeSwitchFirst.Text = "Switch"
        Me.EditPickModeSwitchFirst.UseVisualStyleBackColor = True
        Me.EditPickModeLabel.Location = New System.Drawing.Point(8, 40)
        Me.EditPickModeLabel.Name = "EditPickModeLabel"
        Me.EditPickModeLabel.Size = New System.Drawing.Size(122, 16)
        Me.EditPickModeLabel.TabIndex = 5
        Me.EditPickModeLabel.Text = "Pick Mode"
        Me.EditPickModeDeleteAll.Location = New System.Drawing.Point(184, 40)
        Me.EditPickModeDeleteAll.Name = "EditPickModeDeleteAll"
        Me.EditPickModeDeleteAll.Size = New System.Drawing.Size(64, 23)
        Me.EditPickModeDeleteAll.TabIndex = 4
        Me.EditPickModeDeleteAll.Text = "Delete All"
        Me.EditPickModeErase.Location = New System.Drawing.Point(136, 40)
        Me.EditPickModeErase.Name = "EditPickModeErase"
        Me.EditPickModeErase.Size = New System.Drawing.Size(48, 23)
        Me.EditPickModeErase.TabIndex = 3
        Me.EditPickModeErase.Text = "Erase"
        Me.EditPickModeAnywhere.Location = New System.Drawing.Point(120, 16)
        Me.EditPickModeAnywhere.Name = "EditPickModeAnywhere"
        Me.EditPickModeAnywhere.Size = New System.Drawing.Size(64, 23)
        Me.EditPickModeAnywhere.TabIndex = 2
        Me.EditPickModeAnywhere.Text = "Anywhere"
        Me.EditPickModeConnected.Location = New System.Drawing.Point(48, 16)
        Me.EditPickModeConnected.Name = "EditPickModeConnected"
        Me.EditPickModeConnected.Size = New System.Drawing.Size(72, 23)
        Me.EditPickModeConnected.TabIndex = 1
        Me.EditPickModeConnected.Text = "Connected"
        Me.EditPickModeFirst.Location = New System.Drawing.Point(8, 16)
        Me.EditPickModeFirst.Name = "EditPickModeFirst"
        Me.EditPickModeFirst.Size = New System.Drawing.Size(40, 23)
        Me.EditPickModeFirst.TabIndex = 0
        Me.EditPickModeFirst.Text = "First"
        Me.EditDragVertex.Location = New System.Drawing.Point(280, 40)
        Me.EditDragVertex.Name = "EditDragVertex"
        Me.EditDragVertex.Size = New System.Drawing.Size(75, 23)
        Me.EditDragVertex.TabIndex = 7
        Me.EditDragVertex.Text = "Drag Vertex"
        Me.EditPickAllVertices.Location = New System.Drawing.Point(168, 40)
        Me.EditPickAllVertices.Name = "EditPickAllVertices"
        Me.EditPickAllVertices.Size = New System.Drawing.Size(104, 23)
        Me.EditPickAllVertices.TabIndex = 6
        Me.EditPickAllVertices.Text = "Pick All Vertices"
        Me.EditPickVertex.Location = New System.Drawing.Point(88, 40)
        Me.EditPickVertex.Name = "EditPickVertex"
        Me.EditPickVertex.Size = New System.Drawing.Size(75, 23)
        Me.EditPickVertex.TabIndex = 5
        Me.EditPickVertex.Text = "Pick Vertex"
        Me.EditDragBox.Location = New System.Drawing.Point(8, 40)
        Me.EditDragBox.Name = "EditDragBox"
        Me.EditDragBox.Size = New System.Drawing.Size(75, 23)
        Me.EditDragBox.TabIndex = 4
        Me.EditDragBox.Text = "Drag Box"
        Me.EditExtrudeNow.Location = New System.Drawing.Point(304, 8)
        Me.EditExtrudeNow.Name = "EditExtrudeNow"
        Me.EditExtrudeNow.Size = New System.Drawing.Size(88, 23)
        Me.EditExtrudeNow.TabIndex = 3
        Me.EditExtrudeNow.Text = "Extrude Now"
        Me.EditExtrudeStart.Location = New System.Drawing.Point(216, 8)
        Me.EditExtrudeStart.Name = "EditExtrudeStart"
        Me.EditExtrudeStart.Size = New System.Drawing.Size(88, 23)
        Me.EditExtrudeStart.TabIndex = 2
        Me.EditExtrudeStart.Text = "Extrude Start"
        Me.StopEditVertices.Location = New System.Drawing.Point(112, 8)
        Me.StopEditVertices.Name = "StopEditVertices"
        Me.StopEditVertices.Size = New System.Drawing.Size(104, 23)
        Me.StopEditVertices.TabIndex = 1
        Me.StopEditVertices.Text = "Stop Edit Vertices"
        Me.StartEditVertices.Location = New System.Drawing.Point(8, 8)
        Me.StartEditVertices.Name = "StartEditVertices"
        Me.StartEditVertices.Size = New System.Drawing.Size(104, 23)
        Me.StartEditVertices.TabIndex = 0
        Me.StartEditVertices.Text = "Start Edit Vertices"
        Me.GroupBox34.Controls.Add(Me.EditSetLower)
        Me.GroupBox34.Controls.Add(Me.EditClearLower)
        Me.GroupBox34.Controls.Add(Me.EditGetLower)
        Me.GroupBox34.Controls.Add(Me.EditSetUpper)
        Me.GroupBox34.Controls.Add(Me.EditClearUpper)
        Me.GroupBox34.Controls.Add(Me.EditGetUpper)
        Me.GroupBox34.Location = New System.Drawing.Point(256, 304)
        Me.GroupBox34.Name = "GroupBox34"
        Me.GroupBox34.Size = New System.Drawing.Size(144, 112)
        Me.GroupBox34.TabIndex = 44
        Me.GroupBox34.TabStop = False
        Me.EditSetLower.Location = New System.Drawing.Point(72, 80)
        Me.EditSetLower.Name = "EditSetLower"
        Me.EditSetLower.Size = New System.Drawing.Size(64, 23)
        Me.EditSetLower.TabIndex = 5
        Me.EditSetLower.Text = "Set Low"
        Me.EditClearLower.Location = New System.Drawing.Point(72, 48)
        Me.EditClearLower.Name = "EditClearLower"
        Me.EditClearLower.Size = New System.Drawing.Size(64, 23)
        Me.EditClearLower.TabIndex = 4
        Me.EditClearLower.Text = "Clear Low"
        Me.EditGetLower.Location = New System.Drawing.Point(72, 16)
        Me.EditGetLower.Name = "EditGetLower"
        Me.EditGetLower.Size = New System.Drawing.Size(64, 23)
        Me.EditGetLower.TabIndex = 3
        Me.EditGetLower.Text = "Get Low"
        Me.EditSetUpper.Location = New System.Drawing.Point(8, 80)
        Me.EditSetUpper.Name = "EditSetUpper"
        Me.EditSetUpper.Size = New System.Drawing.Size(64, 23)
        Me.EditSetUpper.TabIndex = 2
        Me.EditSetUpper.Text = "Set Up"
        Me.EditClearUpper.Location = New System.Drawing.Point(8, 48)
        Me.EditClearUpper.Name = "EditClearUpper"
        Me.EditClearUpper.Size = New System.Drawing.Size(64, 23)
        Me.EditClearUpper.TabIndex = 1
        Me.EditClearUpper.Text = "Clear Up"
        Me.EditGetUpper.Location = New System.Drawing.Point(8, 16)
        Me.EditGetUpper.Name = "EditGetUpper"
        Me.EditGetUpper.Size = New System.Drawing.Size(64, 23)
        Me.EditGetUpper.TabIndex = 0
        Me.EditGetUpper.Text = "Get Up"
        Me.TabPageKerkythea.Controls.Add(Me.KerkytheaUsePngAlphaMasks)
        Me.TabPageKerkythea.Controls.Add(Me.GroupBox67)
        Me.TabPageKerkythea.Controls.Add(Me.GroupBox66)
        Me.TabPageKerkythea.Controls.Add(Me.GroupBox65)
        Me.TabPageKerkythea.Controls.Add(Me.KerkytheaSetData)
        Me.TabPageKerkythea.Controls.Add(Me.KerkytheaGetData)
        Me.TabPageKerkythea.Controls.Add(Me.KerkytheaRadianceAsEmitter)
        Me.TabPageKerkythea.Controls.Add(Me.KerkytheaUseRadiance)
        Me.TabPageKerkythea.Location = New System.Drawing.Point(4, 40)
        Me.TabPageKerkythea.Name = "TabPageKerkythea"
        Me.TabPageKerkythea.Size = New System.Drawing.Size(408, 824)
        Me.TabPageKerkythea.TabIndex = 13
        Me.TabPageKerkythea.Text = "Kerkythea"
        Me.KerkytheaUsePngAlphaMasks.Location = New System.Drawing.Point(168, 32)
        Me.KerkytheaUsePngAlphaMasks.Name = "KerkytheaUsePngAlphaMasks"
        Me.KerkytheaUsePngAlphaMasks.Size = New System.Drawing.Size(144, 24)
        Me.KerkytheaUsePngAlphaMasks.TabIndex = 7
        Me.KerkytheaUsePngAlphaMasks.Text = "Use PNG Alpha Masks"
        Me.GroupBox67.Controls.Add(Me.KerkytheaSpotRadius)
        Me.GroupBox67.Controls.Add(Me.Label104)
        Me.GroupBox67.Controls.Add(Me.KerkytheaSpotCausticPhotons)
        Me.GroupBox67.Controls.Add(Me.KerkytheaSpotGlobalPhotons)
        Me.GroupBox67.Controls.Add(Me.KerkytheaSpotNegative)
        Me.GroupBox67.Controls.Add(Me.KerkytheaSpotSoftShadow)
        Me.GroupBox67.Controls.Add(Me.KerkytheaSpotShadow)
        Me.GroupBox67.Controls.Add(Me.KerkytheaSpotHotFraction)
        Me.GroupBox67.Controls.Add(Me.Label103)
        Me.GroupBox67.Controls.Add(Me.KerkytheaUseHotFraction)
        Me.GroupBox67.Controls.Add(Me.KerkytheaSpotMultiplier)
        Me.GroupBox67.Controls.Add(Me.Label102)
        Me.GroupBox67.Controls.Add(Me.GroupBox74)
        Me.GroupBox67.Controls.Add(Me.GroupBox71)
        Me.GroupBox67.Location = New System.Drawing.Point(8, 440)
        Me.GroupBox67.Name = "GroupBox67"
        Me.GroupBox67.Size = New System.Drawing.Size(392, 208)
        Me.GroupBox67.TabIndex = 6
        Me.GroupBox67.TabStop = False
        Me.GroupBox67.Text = "Spot Lights"
        Me.KerkytheaSpotRadius.Location = New System.Drawing.Point(184, 120)
        Me.KerkytheaSpotRadius.Name = "KerkytheaSpotRadius"
        Me.KerkytheaSpotRadius.Size = New System.Drawing.Size(56, 20)
        Me.KerkytheaSpotRadius.TabIndex = 16
        Me.KerkytheaSpotRadius.Text = "TextBox1"
        Me.Label104.Location = New System.Drawing.Point(136, 120)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(40, 23)
        Me.Label104.TabIndex = 15
        Me.Label104.Text = "Radius"
        Me.KerkytheaSpotCausticPhotons.Location = New System.Drawing.Point(280, 144)
        Me.KerkytheaSpotCausticPhotons.Name = "KerkytheaSpotCausticPhotons"
        Me.KerkytheaSpotCausticPhotons.Size = New System.Drawing.Size(112, 24)
        Me.KerkytheaSpotCausticPhotons.TabIndex = 14
        Me.KerkytheaSpotCausticPhotons.Text = "Caustic Photons"
        Me.KerkytheaSpotGlobalPhotons.Location = New System.Drawing.Point(280, 120)
        Me.KerkytheaSpotGlobalPhotons.Name = "KerkytheaSpotGlobalPhotons"
        Me.KerkytheaSpotGlobalPhotons.Size = New System.Drawing.Size(104, 24)
        Me.KerkytheaSpotGlobalPhotons.TabIndex = 13
        Me.KerkytheaSpotGlobalPhotons.Text = "Global Photons"
        Me.KerkytheaSpotNegative.Location = New System.Drawing.Point(296, 88)
        Me.KerkytheaSpotNegative.Name = "KerkytheaSpotNegative"
        Me.KerkytheaSpotNegative.Size = New System.Drawing.Size(72, 24)
        Me.KerkytheaSpotNegative.TabIndex = 12
        Me.KerkytheaSpotNegative.Text = "Negative"
        Me.KerkytheaSpotSoftShadow.Location = New System.Drawing.Point(296, 56)
        Me.KerkytheaSpotSoftShadow.Name = "KerkytheaSpotSoftShadow"
        Me.KerkytheaSpotSoftShadow.Size = New System.Drawing.Size(88, 24)
        Me.KerkytheaSpotSoftShadow.TabIndex = 11
        Me.KerkytheaSpotSoftShadow.Text = "Soft Shadow"
        Me.KerkytheaSpotShadow.Location = New System.Drawing.Point(296, 24)
        Me.KerkytheaSpotShadow.Name = "KerkytheaSpotShadow"
        Me.KerkytheaSpotShadow.Size = New System.Drawing.Size(64, 24)
        Me.KerkytheaSpotShadow.TabIndex = 10
        Me.KerkytheaSpotShadow.Text = "Shadow"
        Me.KerkytheaSpotHotFraction.Location = New System.Drawing.Point(104, 176)
        Me.KerkytheaSpotHotFraction.Name = "KerkytheaSpotHotFraction"
        Me.KerkytheaSpotHotFraction.Size = New System.Drawing.Size(56, 20)
        Me.KerkytheaSpotHotFraction.TabIndex = 9
        Me.KerkytheaSpotHotFraction.Text = "TextBox10"
        Me.Label103.Location = New System.Drawing.Point(8, 176)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(96, 23)
        Me.Label103.TabIndex = 8
        Me.Label103.Text = "Hot Spot Fraction"
        Me.KerkytheaUseHotFraction.Location = New System.Drawing.Point(8, 144)
        Me.KerkytheaUseHotFraction.Name = "KerkytheaUseHotFraction"
        Me.KerkytheaUseHotFraction.Size = New System.Drawing.Size(136, 24)
        Me.KerkytheaUseHotFraction.TabIndex = 7
        Me.KerkytheaUseHotFraction.Text = "Use Hot Spot Fraction"
        Me.KerkytheaSpotMultiplier.Location = New System.Drawing.Point(64, 16)
        Me.KerkytheaSpotMultiplier.Name = "KerkytheaSpotMultiplier"
        Me.KerkytheaSpotMultiplier.Size = New System.Drawing.Size(56, 20)
        Me.KerkytheaSpotMultiplier.TabIndex = 6
        Me.KerkytheaSpotMultiplier.Text = "TextBox9"
        Me.Label102.Location = New System.Drawing.Point(8, 16)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(56, 23)
        Me.Label102.TabIndex = 5
        Me.Label102.Text = "Multiplier"
        Me.GroupBox74.Controls.Add(Me.KerkytheaSpotReplace)
        Me.GroupBox74.Controls.Add(Me.KerkytheaSpotHotSpot)
        Me.GroupBox74.Controls.Add(Me.KerkytheaSpotFallOff)
        Me.GroupBox74.Controls.Add(Me.Label98)
        Me.GroupBox74.Controls.Add(Me.Label99)
        Me.GroupBox74.Location = New System.Drawing.Point(136, 16)
        Me.GroupBox74.Name = "GroupBox74"
        Me.GroupBox74.Size = New System.Drawing.Size(152, 96)
        Me.GroupBox74.TabIndex = 3
        Me.GroupBox74.TabStop = False
        Me.KerkytheaSpotReplace.Location = New System.Drawing.Point(8, 8)
        Me.KerkytheaSpotReplace.Name = "KerkytheaSpotReplace"
        Me.KerkytheaSpotReplace.Size = New System.Drawing.Size(136, 24)
        Me.KerkytheaSpotReplace.TabIndex = 4
        Me.KerkytheaSpotReplace.Text = "Replace existing with"
        Me.KerkytheaSpotHotSpot.Location = New System.Drawing.Point(64, 64)
        Me.KerkytheaSpotHotSpot.Name = "KerkytheaSpotHotSpot"
        Me.KerkytheaSpotHotSpot.Size = New System.Drawing.Size(56, 20)
        Me.KerkytheaSpotHotSpot.TabIndex = 3
        Me.KerkytheaSpotHotSpot.Text = "TextBox2"
        Me.KerkytheaSpotFallOff.Location = New System.Drawing.Point(64, 40)
        Me.KerkytheaSpotFallOff.Name = "KerkytheaSpotFallOff"
        Me.KerkytheaSpotFallOff.Size = New System.Drawing.Size(56, 20)
        Me.KerkytheaSpotFallOff.TabIndex = 2
        Me.KerkytheaSpotFallOff.Text = "TextBox1"
        Me.Label98.Location = New System.Drawing.Point(8, 64)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(56, 23)
        Me.Label98.TabIndex = 1
        Me.Label98.Text = "Hot Spot"
        Me.Label99.Location = New System.Drawing.Point(8, 40)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(48, 23)
        Me.Label99.TabIndex = 0
        Me.Label99.Text = "Fall Off"
        Me.GroupBox71.Controls.Add(Me.KerkytheaSpotAttenuation3)
        Me.GroupBox71.Controls.Add(Me.KerkytheaSpotAttenuation2)
        Me.GroupBox71.Controls.Add(Me.KerkytheaSpotAttenuation1)
        Me.GroupBox71.Location = New System.Drawing.Point(8, 40)
        Me.GroupBox71.Name = "GroupBox71"
        Me.GroupBox71.Size = New System.Drawing.Size(120, 96)
        Me.GroupBox71.TabIndex = 2
        Me.GroupBox71.TabStop = False
        Me.GroupBox71.Text = "Attenuation"
        Me.KerkytheaSpotAttenuation3.Location = New System.Drawing.Point(8, 64)
        Me.KerkytheaSpotAttenuation3.Name = "KerkytheaSpotAttenuation3"
        Me.KerkytheaSpotAttenuation3.Size = New System.Drawing.Size(104, 24)
        Me.KerkytheaSpotAttenuation3.TabIndex = 2
        Me.KerkytheaSpotAttenuation3.Text = "Inverse Square"
        Me.KerkytheaSpotAttenuation2.Location = New System.Drawing.Point(8, 40)
        Me.KerkytheaSpotAttenuation2.Name = "KerkytheaSpotAttenuation2"
        Me.KerkytheaSpotAttenuation2.Size = New System.Drawing.Size(64, 24)
        Me.KerkytheaSpotAttenuation2.TabIndex = 1
        Me.KerkytheaSpotAttenuation2.Text = "Inverse"
        Me.KerkytheaSpotAttenuation1.Location = New System.Drawing.Point(8, 16)
        Me.KerkytheaSpotAttenuation1.Name = "KerkytheaSpotAttenuation1"
        Me.KerkytheaSpotAttenuation1.Size = New System.Drawing.Size(56, 24)
        Me.KerkytheaSpotAttenuation1.TabIndex = 0
        Me.KerkytheaSpotAttenuation1.Text = "None"
        Me.GroupBox66.Controls.Add(Me.KerkytheaPointCausticPhotons)
        Me.GroupBox66.Controls.Add(Me.KerkytheaPointGlobalPhotons)
        Me.GroupBox66.Controls.Add(Me.KerkytheaPointNegative)
        Me.GroupBox66.Controls.Add(Me.KerkytheaPointSoftShadow)
        Me.GroupBox66.Controls.Add(Me.KerkytheaPointShadow)
        Me.GroupBox66.Controls.Add(Me.KerkytheaPointRadius)
        Me.GroupBox66.Controls.Add(Me.Label105)
        Me.GroupBox66.Controls.Add(Me.KerkytheaPointMultiplier)
        Me.GroupBox66.Controls.Add(Me.Label101)
        Me.GroupBox66.Controls.Add(Me.KerkytheaPointUp)
        Me.GroupBox66.Controls.Add(Me.GroupBox73)
        Me.GroupBox66.Controls.Add(Me.GroupBox70)
        Me.GroupBox66.Location = New System.Drawing.Point(8, 240)
        Me.GroupBox66.Name = "GroupBox66"
        Me.GroupBox66.Size = New System.Drawing.Size(392, 192)
        Me.GroupBox66.TabIndex = 5
        Me.GroupBox66.TabStop = False
        Me.GroupBox66.Text = "Point Lights"
        Me.KerkytheaPointCausticPhotons.Location = New System.Drawing.Point(264, 160)
        Me.KerkytheaPointCausticPhotons.Name = "KerkytheaPointCausticPhotons"
        Me.KerkytheaPointCausticPhotons.Size = New System.Drawing.Size(112, 24)
        Me.KerkytheaPointCausticPhotons.TabIndex = 23
        Me.KerkytheaPointCausticPhotons.Text = "Caustic Photons"
        Me.KerkytheaPointGlobalPhotons.Location = New System.Drawing.Point(264, 136)
        Me.KerkytheaPointGlobalPhotons.Name = "KerkytheaPointGlobalPhotons"
        Me.KerkytheaPointGlobalPhotons.Size = New System.Drawing.Size(104, 24)
        Me.KerkytheaPointGlobalPhotons.TabIndex = 22
        Me.KerkytheaPointGlobalPhotons.Text = "Global Photons"
        Me.KerkytheaPointNegative.Location = New System.Drawing.Point(296, 104)
        Me.KerkytheaPointNegative.Name = "KerkytheaPointNegative"
        Me.KerkytheaPointNegative.Size = New System.Drawing.Size(72, 24)
        Me.KerkytheaPointNegative.TabIndex = 21
        Me.KerkytheaPointNegative.Text = "Negative"
        Me.KerkytheaPointSoftShadow.Location = New System.Drawing.Point(296, 72)
        Me.KerkytheaPointSoftShadow.Name = "KerkytheaPointSoftShadow"
        Me.KerkytheaPointSoftShadow.Size = New System.Drawing.Size(88, 24)
        Me.KerkytheaPointSoftShadow.TabIndex = 20
        Me.KerkytheaPointSoftShadow.Text = "Soft Shadow"
        Me.KerkytheaPointShadow.Location = New System.Drawing.Point(296, 40)
        Me.KerkytheaPointShadow.Name = "KerkytheaPointShadow"
        Me.KerkytheaPointShadow.Size = New System.Drawing.Size(64, 24)
        Me.KerkytheaPointShadow.TabIndex = 19
        Me.KerkytheaPointShadow.Text = "Shadow"
        Me.KerkytheaPointRadius.Location = New System.Drawing.Point(184, 136)
        Me.KerkytheaPointRadius.Name = "KerkytheaPointRadius"
        Me.KerkytheaPointRadius.Size = New System.Drawing.Size(56, 20)
        Me.KerkytheaPointRadius.TabIndex = 18
        Me.KerkytheaPointRadius.Text = "TextBox2"
        Me.Label105.Location = New System.Drawing.Point(136, 136)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(40, 23)
        Me.Label105.TabIndex = 17
        Me.Label105.Text = "Radius"
        Me.KerkytheaPointMultiplier.Location = New System.Drawing.Point(64, 40)
        Me.KerkytheaPointMultiplier.Name = "KerkytheaPointMultiplier"
        Me.KerkytheaPointMultiplier.Size = New System.Drawing.Size(56, 20)
        Me.KerkytheaPointMultiplier.TabIndex = 6
        Me.KerkytheaPointMultiplier.Text = "TextBox8"
        Me.Label101.Location = New System.Drawing.Point(8, 40)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(56, 23)
        Me.Label101.TabIndex = 5
        Me.Label101.Text = "Multiplier"
        Me.KerkytheaPointUp.Location = New System.Drawing.Point(8, 16)
        Me.KerkytheaPointUp.Name = "KerkytheaPointUp"
        Me.KerkytheaPointUp.Size = New System.Drawing.Size(128, 24)
        Me.KerkytheaPointUp.TabIndex = 4
        Me.KerkytheaPointUp.Text = "Up Direction Vector"
        Me.GroupBox73.Controls.Add(Me.KerkytheaPointAsSpot)
        Me.GroupBox73.Controls.Add(Me.KerkytheaPointHotSpot)
        Me.GroupBox73.Controls.Add(Me.KerkytheaPointFallOff)
        Me.GroupBox73.Controls.Add(Me.Label96)
        Me.GroupBox73.Controls.Add(Me.Label97)
        Me.GroupBox73.Location = New System.Drawing.Point(152, 24)
        Me.GroupBox73.Name = "GroupBox73"
        Me.GroupBox73.Size = New System.Drawing.Size(136, 104)
        Me.GroupBox73.TabIndex = 3
    End Sub

#End Region

End Class

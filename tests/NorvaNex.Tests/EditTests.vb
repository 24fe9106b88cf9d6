' Jobs on the layers of the stand-in's store: edit session, extrude 2D, mesh to landscape, reduce
' polygons, outlines, align, default materials and layer transparencies.

Public Class EditTests
    Private Shared Function Text(ByVal ParamArray boxes() As Control) As String()
        Return boxes.Select(Function(b) b.Text.TrimEnd(ChrW(0))).ToArray()
    End Function

    <Fact>
    Public Sub EditSessionShowsLayerPickModeVertexRotateAndScaleFromTheLibrary()
        Dim f = ShowForm()
        Press(f.TransferBlueKnight)
        Press(f.StartEditVertices)
        Assert.Equal("Head", Text(f.EditName)(0))
        Press(f.EditSelectName)
        Assert.Equal("Head_1", Text(f.EditName)(0))
        Press(f.EditPickModeErase)
        Assert.Equal("Pick Vertex: Erase", f.EditPickModeLabel.Text)
        Press(f.EditPickModeSwitchFirst)
        Assert.Equal("Pick Vertex: Switch First", f.EditPickModeLabel.Text)
        ' Worked: the vertex is set to (1, 2, 3). With step 0.5 the X2 press raises x to 1.5 and
        ' the Z1 press lowers z to 2.5.
        f.EditMoveVertexX.Text = "1" : f.EditMoveVertexY.Text = "2" : f.EditMoveVertexZ.Text = "3"
        Press(f.SetEditMoveVertex)
        f.EditMoveVertexStep.Text = "0.5"
        Press(f.EditMoveVertexX2)
        Press(f.EditMoveVertexZ1)
        ' Emptying the X box before GetMoveVertex proves that the 1.5 coming back is read from the
        ' library, not left over in the box.
        f.EditMoveVertexX.Text = ""
        Press(f.GetMoveVertex)
        Assert.Equal({"1.5", "2", "2.5"}, Text(f.EditMoveVertexX, f.EditMoveVertexY, f.EditMoveVertexZ))
        ' Opening the rotate group starts every angle at 0.
        Press(f.EditRotateGroup)
        Assert.Equal({"0", "0", "0"}, Text(f.EditRotateXAngle, f.EditRotateYAngle, f.EditRotateZAngle))
        f.EditRotateXAngle.Text = "10" : f.EditRotateYAngle.Text = "20" : f.EditRotateZAngle.Text = "30"
        Press(f.SetEditRotateAngles)
        f.EditRotateStepAngle.Text = "5"
        ' With step 5 the Y2 press turns 20 into 25, and Okay keeps 10, 25, 30.
        Press(f.SetEditRotateYAngle2)
        Press(f.EditRotateOkay)
        Press(f.GetEditRotateAngles)
        Assert.Equal({"10", "25", "30"}, Text(f.EditRotateXAngle, f.EditRotateYAngle, f.EditRotateZAngle))
        ' Cancel drops the kept angles, so the next Get shows all three back at 0.
        Press(f.EditRotateCancel)
        Press(f.GetEditRotateAngles)
        Assert.Equal({"0", "0", "0"}, Text(f.EditRotateXAngle, f.EditRotateYAngle, f.EditRotateZAngle))
        Press(f.EditScaleGroup)
        f.EditScaleStepFactor.Text = "0.5"
        ' Worked: from factors of 1, XYZ2 adds the 0.5 step to all three (1.5 each), and Y1 takes
        ' it back off Y (1). That gives 1.5, 1, 1.5.
        Press(f.SetEditScaleXYZFactor2)
        Press(f.SetEditScaleYFactor1)
        Assert.Equal({"1.5", "1", "1.5"}, Text(f.EditScaleXFactor, f.EditScaleYFactor, f.EditScaleZFactor))
        Press(f.EditScaleOkay)
        Press(f.GetEditScaleFactors)
        Assert.Equal({"1.5", "1", "1.5"}, Text(f.EditScaleXFactor, f.EditScaleYFactor, f.EditScaleZFactor))
        f.EditScaleXFactor.Text = "2" : f.EditScaleYFactor.Text = "3" : f.EditScaleZFactor.Text = "4"
        Press(f.SetEditScaleFactors)
        Assert.Equal({"2", "3", "4"}, Text(f.EditScaleXFactor, f.EditScaleYFactor, f.EditScaleZFactor))
        ' Cancel resets the factors to 1, 1, 1. It restores neither the 1.5, 1, 1.5 kept by the
        ' earlier Okay nor the 2, 3, 4 just set.
        Press(f.EditScaleCancel)
        Press(f.GetEditScaleFactors)
        Assert.Equal({"1", "1", "1"}, Text(f.EditScaleXFactor, f.EditScaleYFactor, f.EditScaleZFactor))
        Press(f.StopEditVertices)
        ' Stopping leaves the name box fully empty, so this check needs no trimming of trailing
        ' NULs.
        Assert.Equal("", f.EditName.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub MovedVertexIsTheEditLayersFirstVertexAndMovesItsExtents()
        Dim f = ShowForm()
        ' The square layer's first vertex starts at (-1, 0, -1), as GetMoveVertex shows.
        Press(f.TransferTextureSquare1)
        Press(f.StartEditVertices)
        Press(f.GetMoveVertex)
        Assert.Equal({"-1", "0", "-1"}, Text(f.EditMoveVertexX, f.EditMoveVertexY, f.EditMoveVertexZ))
        f.EditMoveVertexStep.Text = "4"
        ' Step 4 with X2 moves that vertex from x = -1 to x = 3. The layer's min X stays -1, so
        ' another vertex still lies at x = -1, while max X follows the moved vertex to 3.
        Press(f.EditMoveVertexX2)
        Press(f.SelectFirstLayer)
        Assert.Equal({"-1", "3"}, Text(f.LayerMinX, f.LayerMaxX))
        f.Close()
    End Sub

    <Fact>
    Public Sub BevelListsAndExtrudeFlagsComeBackFromTheLibraryAndMouseActionsAllReachIt()
        Dim f = ShowForm()
        Press(f.TransferTextureSquare1)
        ' d is read after later presses, so the counts and heights below are whatever the EditGet
        ' buttons last stored in it.
        Dim d = Data(f)
        ' Bevel set 3 gives upper and lower bevels but no upper or lower faces, as the flags read
        ' by EditExtrudeStart show.
        Press(f.ApplyBevels3)
        Press(f.EditExtrudeStart)
        Assert.Equal("Square", Text(f.EditName)(0))
        Assert.Equal({False, True, False, True}, {f.EditUpperFaces.Checked, f.EditUpperBevels.Checked, f.EditLowerFaces.Checked, f.EditLowerBevels.Checked})
        ' After clearing, the lower list comes back empty while the upper list keeps its 5 bevels,
        ' the fifth at height -0.05.
        Press(f.EditClearLower)
        Press(f.EditGetLower)
        Press(f.EditGetUpper)
        Assert.Equal(0, d.lowerBevelsCount)
        Assert.Equal(5, d.upperBevelsCount)
        Assert.Equal(-0.05, d.upperBevelsHeight(4), 9)
        ' Bevel set 2 refills the lower list with 2 bevels.
        Press(f.ApplyBevels2)
        Press(f.EditGetLower)
        Assert.Equal(2, d.lowerBevelsCount)
        ' Bevel set 1 empties the lower list again and changes the fifth upper height to -0.006.
        ' Heights are compared to 9 decimal places.
        Press(f.ApplyBevels1)
        Press(f.EditGetLower)
        Press(f.EditGetUpper)
        Assert.Equal(0, d.lowerBevelsCount)
        Assert.Equal(-0.006, d.upperBevelsHeight(4), 9)
        ' With Divide checked, a fresh start turns on both face flags and the upper bevels, turns
        ' off the lower bevels and leaves Divide checked.
        f.EditDivide.Checked = True
        Press(f.EditExtrudeStart)
        Assert.Equal({True, True, True, False, True}, {f.EditUpperFaces.Checked, f.EditUpperBevels.Checked, f.EditLowerFaces.Checked, f.EditLowerBevels.Checked, f.EditDivide.Checked})
        ' The name is blanked so that MakeBevelSets can be seen writing it back.
        f.EditName.Text = ""
        Press(f.EditMakeBevelSets)
        Assert.Equal("Square", Text(f.EditName)(0))
        ' Each mouse-action button is pressed once, and the test only requires that none of them
        ' throws.
        For Each b In {f.EditDragBox, f.EditPickVertex, f.EditPickAllVertices, f.EditDragVertex, f.EditPickEdge, f.EditNewEdge,
                       f.EditDeleteVertex, f.EditDivideEdge, f.EditFlipX, f.EditFlipY, f.EditFlipZ, f.EditMoveBevelZero, f.EditSwitch,
                       f.EditOpenOutline, f.EditCloseOutline, f.EditPickSolid, f.EditPickWire, f.EditOtherSolid, f.EditOtherWire,
                       f.EditReduceVertices, f.EditPickGhost, f.EditGhostOkay, f.EditGhostCancel, f.EditGhostOn, f.EditGhostOff,
                       f.EditVertexSnapStart, f.EditVertexSnapShowAll, f.EditVertexSnapOkay, f.EditVertexSnapCancel,
                       f.EditSwitchUpper, f.EditSwitchLower, f.EditUndoSelected, f.EditUndoLayer, f.EditUndoAllLayers, f.EditExtrudeNow}
            Press(b)
        Next
        ' Toggling the grid, snap and axis boxes runs their change handlers; again only the
        ' absence of an exception is checked.
        f.EditDisplayGrid.Checked = Not f.EditDisplayGrid.Checked
        f.EditSnapToGrid.Checked = Not f.EditSnapToGrid.Checked
        f.EditWorldAxis.Checked = True
        f.Close()
    End Sub

    <Fact>
    Public Sub Extrude2DShowsEachLayersBoxAnglesAndTheValuesExtrudedWith()
        Dim f = ShowForm()
        ' Button3 loads the two layers Shape1 and Shape2, which the Extrude2D page steps through.
        Press(f.Button3)
        Press(f.Extrude2D_Start)
        Assert.Equal("Shape1", Text(f.Extrude2D_LayerName)(0))
        ' Shape1's box runs 0..1 in X and Y and is flat at Z = 0.
        Assert.Equal({"0", "0", "0", "1", "1", "0"}, Text(f.Extrude2D_MinX, f.Extrude2D_MinY, f.Extrude2D_MinZ, f.Extrude2D_MaxX, f.Extrude2D_MaxY, f.Extrude2D_MaxZ))
        f.Extrude2D_StepAngle.Text = "15"
        ' With step 15, X2 adds 15 to X and Z1 subtracts 15 from Z, which MarkRotations shows as
        ' 15, 0, -15.
        Press(f.Extrude2D_XRotate2)
        Press(f.Extrude2D_ZRotate1)
        Press(f.Extrude2D_MarkRotations)
        Assert.Equal({"15", "0", "-15"}, Text(f.Extrude2D_XRotation, f.Extrude2D_YRotation, f.Extrude2D_ZRotation))
        Press(f.Extrude2D_ClearRotations)
        Assert.Equal({"0", "0", "0"}, Text(f.Extrude2D_XRotation, f.Extrude2D_YRotation, f.Extrude2D_ZRotation))
        f.Extrude2D_FlatTop.Checked = True
        f.Extrude2D_Thickness.Text = "0.25" : f.Extrude2D_AdjustLocation.Text = "0.1"
        ' Extrude, then Undo. The thickness, location adjustment and flat-top flag typed here must
        ' still be in place after moving to the next layer.
        Press(f.Extrude2D_Extrude)
        Press(f.Extrude2D_Undo)
        Press(f.Extrude2D_GetNextLayer)
        Assert.Equal("Shape2", Text(f.Extrude2D_LayerName)(0))
        Assert.Equal("1.2", f.Extrude2D_MinX.Text)
        ' Shape2's max X is compared as a number to 5 places, because its text need not read
        ' exactly "3.4".
        Assert.Equal(3.4, Val(f.Extrude2D_MaxX.Text), 5)
        Assert.Equal({"0.25", "0.1"}, Text(f.Extrude2D_Thickness, f.Extrude2D_AdjustLocation))
        Assert.True(f.Extrude2D_FlatTop.Checked)
        f.Extrude2D_FlatBottom.Checked = True
        f.Extrude2D_Thickness.Text = "0.5"
        ' After Redo, two GetNextLayer presses wrap past Shape2 back to Shape1. The last thickness
        ' and the flat-bottom flag are still shown there.
        Press(f.Extrude2D_Redo)
        Press(f.Extrude2D_GetNextLayer)
        Press(f.Extrude2D_GetNextLayer)
        Assert.Equal("Shape1", Text(f.Extrude2D_LayerName)(0))
        Assert.Equal("0.5", f.Extrude2D_Thickness.Text)
        Assert.True(f.Extrude2D_FlatBottom.Checked)
        ' Once stopped, GetNextLayer no longer advances, so the name stays Shape1.
        Press(f.Extrude2D_Stop)
        Press(f.Extrude2D_GetNextLayer)
        Assert.Equal("Shape1", Text(f.Extrude2D_LayerName)(0))
        f.Close()
    End Sub

    <Fact>
    Public Sub ConvertShowsTheModelsSizeAndGridCountsFromTheSpacings()
        Dim f = ShowForm()
        ' Button1 loads a model spanning 0..1 in X and Y with no height.
        Press(f.Button1)
        Press(f.Convert1_GetSize)
        Assert.Equal({"0", "1", "1", "0", "1", "1", "0", "0", "0"}, Text(f.Convert1_MinX, f.Convert1_MaxX, f.Convert1_SizeX, f.Convert1_MinY, f.Convert1_MaxY, f.Convert1_SizeY, f.Convert1_MinZ, f.Convert1_MaxZ, f.Convert1_SizeZ))
        f.Convert1_FlagStretchX.Checked = False : f.Convert1_FlagStretchY.Checked = False
        f.Convert1_XSpacing.Text = "0.3" : f.Convert1_YSpacing.Text = "0.5"
        ' Worked, without stretching: covering width 1 in steps of 0.3 needs 4 steps, so 5 columns
        ' reaching 1.2. Steps of 0.5 give 3 rows reaching 1. That makes 5 × 3 = 15 vertices and 4
        ' × 2 cells × 2 = 16 triangles. Edges are 12 + 10 along the grid plus 8 diagonals, or 30.
        Press(f.Convert1_Calculate)
        Assert.Equal({"5", "3", "15", "15", "30", "16"}, Text(f.Convert1_XCount, f.Convert1_YCount, f.Convert1_VertCount, f.Convert1_MeshVertices, f.Convert1_MeshEdges, f.Convert1_MeshTriangles))
        Assert.Equal({"1.2", "1", "0.3", "0.5"}, Text(f.Convert1_NewSizeX, f.Convert1_NewSizeY, f.Convert1_EditStretchX, f.Convert1_EditStretchY))
        ' Checking stretch X recounts at once, with no Calculate press. Three steps of 1/3 fit
        ' width 1 exactly, giving 4 columns and 4 × 3 = 12 vertices.
        f.Convert1_FlagStretchX.Checked = True
        Assert.Equal({"4", "12"}, Text(f.Convert1_XCount, f.Convert1_VertCount))
        Assert.Equal("1", f.Convert1_NewSizeX.Text)
        Assert.Equal(1 / 3, Val(f.Convert1_EditStretchX.Text), 6)
        f.Convert1_FlagStretchX.Checked = False
        Press(f.Convert1_MeshToLandscape)
        f.Close()
    End Sub

    <Fact>
    Public Sub ReducePolygonsShowsTheChosenLayersCountsAndTheNumberSet()
        Dim f = ShowForm()
        Press(f.TransferBlueKnight)
        Press(f.ReducePolygonsStart)
        ' Each layer's vertex and triangle counts appear twice: as the current values (boxes 0)
        ' and as the target values (boxes 1).
        Assert.Equal({"Head", "8", "6", "8", "6"}, Text(f.ReducePolygonsName, f.ReducePolygonsVertex0, f.ReducePolygonsTriangle0, f.ReducePolygonsVertex1, f.ReducePolygonsTriangle1))
        Press(f.ReducePolygonsSelectLayer)
        Assert.Equal({"Head_1", "24", "26", "24"}, Text(f.ReducePolygonsName, f.ReducePolygonsVertex0, f.ReducePolygonsTriangle0, f.ReducePolygonsVertex1))
        f.ReducePolygonsVertex1.Text = "20"
        ' Worked: the target is set to 20. With step 3, two decreases give 14 and one increase
        ' gives 17, while the current count stays 24.
        Press(f.ReducePolygonsSet)
        f.ReducePolygonsStep.Text = "3"
        Press(f.ReducePolygonsDecrease)
        Press(f.ReducePolygonsDecrease)
        Press(f.ReducePolygonsIncrease)
        Assert.Equal({"24", "17"}, Text(f.ReducePolygonsVertex0, f.ReducePolygonsVertex1))
        Press(f.ReducePolygonsOkay)
        Press(f.ReducePolygonsStart)
        f.ReducePolygonsVertex1.Text = "5"
        Press(f.ReducePolygonsSet)
        Assert.Equal("5", f.ReducePolygonsVertex1.Text)
        ' After Cancel, a fresh start shows 8 again rather than the 5 that was set.
        Press(f.ReducePolygonsCancel)
        Press(f.ReducePolygonsStart)
        Assert.Equal("8", f.ReducePolygonsVertex1.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub TransferOutlinesGiveTheLayerPageTheirLines()
        Dim f = ShowForm()
        Press(f.Button1)
        Press(f.SelectFirstLayer)
        ' Button1's outline has as many lines as line vertices (4 and 4). Button2's outline has
        ' one line fewer than its vertices (27 and 26).
        Assert.Equal({"Shape1", "4", "4"}, Text(f.LayerMinMaxName, f.LayerLineVerts, f.LayerLines))
        Press(f.Button2)
        Press(f.SelectFirstLayer)
        Assert.Equal({"Shape2", "27", "26"}, Text(f.LayerMinMaxName, f.LayerLineVerts, f.LayerLines))
        Press(f.Button3)
        Press(f.SelectFirstLayer)
        ' Button3 loads both shapes, so SelectNextLayer moves from the first layer on to Shape2.
        Press(f.SelectNextLayer)
        Assert.Equal({"Shape2", "27", "26"}, Text(f.LayerMinMaxName, f.LayerLineVerts, f.LayerLines))
        f.Close()
    End Sub

    <Fact>
    Public Sub AlignStepsThroughTheLayersAndFlipsTheChosenOne()
        Dim f = ShowForm()
        Press(f.Button3)
        ' Clearing the trace first means the check below sees only the calls this test makes.
        ClearTrace()
        Press(f.AlignActivate)
        Assert.Equal("Shape1", Text(f.AlignName)(0))
        ' SetAlignLayer moves the align name on from Shape1 to Shape2.
        Press(f.SetAlignLayer)
        Assert.Equal("Shape2", Text(f.AlignName)(0))
        Press(f.DoLayerFlip)
        Press(f.PresetNormals)
        ' Toggling the two checkboxes must reach the library too, as the AlignShowAll and
        ' AlignFlipOne trace entries show.
        f.AlignShowAll.Checked = Not f.AlignShowAll.Checked
        f.AlignFlipOne.Checked = Not f.AlignFlipOne.Checked
        Dim lines = TraceLines()
        ' Each expected call must appear somewhere in the trace, in any order. The flip entry
        ' records layer Shape2 and the result 1.
        For Each expected In {"At3d_AlignActivate", "At3d_AlignSelectLayer ""Shape1""", "At3d_AlignSelectLayer ""Shape2""",
                              "At3d_AlignDoLayerFlip ""Shape2"" -> 1", "At3d_AlignPresetNormals", "At3d_AlignShowAll", "At3d_AlignFlipOne"}
            Assert.Contains(expected, lines)
        Next
        f.Close()
    End Sub

    <Fact>
    Public Sub DefaultMaterialsFillTheirBoxesAndTransparencyButtonsChangeTheLayers()
        Dim f = ShowForm()
        ' After Clear then Get, every default-material box must come back non-empty.
        Press(f.ClearDefaultMaterials)
        Press(f.GetDefaultMaterials)
        Dim boxes = {f.Ambient1, f.AmbientRed, f.AmbientGreen, f.AmbientBlue, f.ColorRed, f.ColorGreen, f.ColorBlue,
                     f.Diffuse1, f.DiffuseRed, f.DiffuseGreen, f.DiffuseBlue, f.Specular1, f.SpecularRed, f.SpecularGreen, f.SpecularBlue,
                     f.EmissiveRed, f.EmissiveGreen, f.EmissiveBlue, f.Roughness, f.Shininess, f.Transparency1, f.TransparencyRed,
                     f.TransparencyGreen, f.TransparencyBlue, f.IndexRefraction, f.CreaseAngle, f.DxfColor, f.DoubleSided,
                     f.RwxGeometrySampling, f.RwxLightSampling, f.RwxTextureModes, f.RwxTag}
        Assert.All(boxes, Sub(b) Assert.NotEqual("", b.Text))
        Press(f.TransferTextureSquare1)
        ' After inverting, layer 0 read back holds 1 minus the default transparency in the boxes,
        ' for both the single value and the red part.
        Press(f.InvertAllLayerTransparencies)
        Press(f.TransferFrom)
        Dim layer = List(f)(0)
        Assert.Equal(1 - Val(f.Transparency1.Text), layer.transparency1, 5)
        Assert.Equal(1 - Val(f.TransparencyRed.Text), layer.transparencyRGB.red, 5)
        ' MakeAllLayersOpaque sets both read values to 0.
        Press(f.MakeAllLayersOpaque)
        Press(f.TransferFrom)
        layer = List(f)(0)
        Assert.Equal({0.0F, 0.0F}, {layer.transparency1, layer.transparencyRGB.red})
        f.Close()
    End Sub
End Class

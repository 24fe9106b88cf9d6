' Transfer tab, test models, layer page and Write tab jobs through the stand-in's model store.
Imports System.Reflection
Imports NorvaNex

''' <summary>
''' Reads the form's model data through reflection and the layer page. List hands back the live
''' layer array, so Enrich's edits reach the library on the next send, and the tests compare runs
''' through Dump text.
''' </summary>
Friend Module StoreTestHelper
    ''' <summary>CAt3dData's layer list (Nothing when empty), the array itself: changes stick.</summary>
    Function List(ByVal f As Form1) As CAt3dData.Data_3D()
        ' Depends on the private field being called dataList: after a rename GetField returns
        ' Nothing and the GetValue call throws instead of the test failing on an assertion.
        Return CType(GetType(CAt3dData).GetField("dataList", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Data(f)), CAt3dData.Data_3D())
    End Function

    ''' <summary>Every value a structure or array holds, as text (names without trailing NULs).</summary>
    Function Dump(ByVal o As Object) As String
        ' A missing array dumps as "-", so an absent uv or colour array compares equal only to
        ' another absent one.
        If o Is Nothing Then Return "-"
        ' Strings are tested before the primitive check because String is not primitive and would
        ' otherwise be dumped field by field; trimming NULs lets padded fixed-length names match
        ' plain text.
        If TypeOf o Is String Then Return CStr(o).TrimEnd(ChrW(0))
        If TypeOf o Is Array Then Return "[" & String.Join(",", CType(o, Array).Cast(Of Object)().Select(Function(e) Dump(e))) & "]"
        ' Invariant culture keeps the decimal separator the same on every machine, so two dumps of
        ' the same numbers compare equal.
        If o.GetType().IsPrimitive Then Return Convert.ToString(o, Globalization.CultureInfo.InvariantCulture)
        ' Structures list only their public fields, in braces and separated by spaces, recursing
        ' into nested arrays and structures.
        Return "{" & String.Join(" ", o.GetType().GetFields().Select(Function(fi) Dump(fi.GetValue(o)))) & "}"
    End Function

    ''' <summary>The layer page, Select First then Next to the end: "name meshVerts triangles
    ''' lineVerts lines cloudVerts" a layer.</summary>
    Function Layers(ByVal f As Form1) As List(Of String)
        Dim r As New List(Of String)
        ' Select First loads the first layer. Each Next press moves on, and the loop ends once a
        ' press leaves layerMinMaxNextLayer at 0, so a model with no layers gives an empty list,
        ' as the Clear test expects.
        Press(f.SelectFirstLayer)
        While Data(f).layerMinMaxNextLayer <> 0
            r.Add(String.Join(" ", f.LayerMinMaxName.Text.TrimEnd(ChrW(0)), f.LayerMeshVerts.Text, f.LayerTriangles.Text,
                              f.LayerLineVerts.Text, f.LayerLines.Text, f.LayerCloudVerts.Text))
            Press(f.SelectNextLayer)
        End While
        Return r
    End Function

    Function Triangles(ByVal layerLines As IEnumerable(Of String)) As Integer
        ' Sums the third field, the triangle count: "Head 8 6 3 2 0" adds 6. A layer name
        ' containing a space would shift the fields.
        Return layerLines.Sum(Function(s) CInt(s.Split(" "c)(2)))
    End Function

    ''' <summary>The Object tab's boxes: min x, y, z, max x, y, z, rounded to 5 places.</summary>
    Function Box(ByVal f As Form1) As Double()
        ' Val reads an empty box as 0, so a cleared model gives six zeros.
        Return {f.MinXObject, f.MinYObject, f.MinZObject, f.MaxXObject, f.MaxYObject, f.MaxZObject}.Select(Function(t) Math.Round(Val(t.Text), 5)).ToArray()
    End Function

    ''' <summary>Adds to the transferred knight 2D lines (layers 0, 2), cloud points (1, 2), vertex
    ''' colours (0), a parent and a pivot (1) and a mask (2).</summary>
    Sub Enrich(ByVal f As Form1)
        ' d is the live array, so every assignment below changes the model that Transfer To sends.
        Dim d = List(f)
        ' One colour per triangle, with red rising by 1/8 per triangle: triangle 4 gets 0.5.
        d(0).vcolor_tri = Enumerable.Range(0, d(0).TCount).Select(Function(i) New CAt3dData.VCOLOR_TRI With {.red0 = i / 8.0F, .green1 = 0.5F, .alpha2 = 1}).ToArray()
        For Each i In {0, 2}
            ' Three points joined by two edges, 0-1 and 1-2, show on the layer page as "3 2" in
            ' the line columns of layers 0 and 2.
            d(i).PCount2D = 3
            d(i).xyz2D = {New CAt3dData.XYZ(0, 0, 0), New CAt3dData.XYZ(1, 0, 0), New CAt3dData.XYZ(1, 1, 0.5)}
            d(i).ECount2D = 2
            d(i).edge2D = {New CAt3dData.EDGE With {.p0 = 0, .p1 = 1}, New CAt3dData.EDGE With {.p0 = 1, .p1 = 2}}
        Next
        For Each i In {1, 2}
            ' Two cloud points give the final column 2 on layers 1 and 2.
            d(i).PCountCloud = 2
            d(i).xyzCloud = {New CAt3dData.XYZ(0.25, 0.5, 0.75), New CAt3dData.XYZ(-1, -2, -3)}
        Next
        d(1).parentName = d(0).name
        d(1).pivotPoint = New CAt3dData.XYZ(1, 2, 3)
        d(2).maskPathName = "Mask.bmp"
    End Sub
End Module

Public Class TransferTests
    <Fact>
    Public Sub TransferFromAndToRoundTripsEveryKindOfDataForEachTypeWithAndWithoutFloats()
        Dim f = ShowForm()
        Press(f.TransferBlueKnight)
        Press(f.TransferFrom)
        Enrich(f)
        ' The snapshot is taken before Clear, so it records exactly what Transfer To will send.
        Dim sent = Dump(List(f))
        Press(f.TransferClear)
        Press(f.TransferTo)
        ' The enriched counts show the 2D lines on Head and Head_2 and the cloud points on Head_1
        ' and Head_2, matching Enrich.
        Assert.Equal({"Head 8 6 3 2 0", "Head_1 24 26 0 0 2", "Head_2 11 12 3 2 2"}, Layers(f).Take(3))
        For Each type In {f.TransferFromTypeFlag0, f.TransferFromTypeFlag1, f.TransferFromTypeFlag2}
            Reveal(type)
            type.Checked = True
            For Each floats In {False, True}
                f.UseVertexFloatTransfer.Checked = floats
                Press(f.TransferFrom)
                Dim out = Dump(List(f))
                ' Only the first type without floats must give back exactly what was sent. Every
                ' other type and float combination is checked only against its own round trip
                ' further down.
                If type Is f.TransferFromTypeFlag0 AndAlso Not floats Then Assert.Equal(sent, out)
                Press(f.TransferClear)
                Press(If(floats, f.FastTransferTo, f.TransferTo))
                ' Freeing the list before Fast Transfer From shows that the data is read back from
                ' the library, not left over in the form.
                Press(f.TransferFree)
                Assert.Null(List(f))
                Press(f.FastTransferFrom)
                Assert.Equal(out, Dump(List(f)))
            Next
        Next
        ' After every round, the layers still hold the knight's 646 triangles in total.
        Assert.Equal(646, Triangles(Layers(f)))
        f.Close()
    End Sub

    <Fact>
    Public Sub SpecialTransferMergesLayersByColourAndDividesThemBack()
        Dim f = ShowForm()
        Press(f.TransferBlueKnight)
        ' The per-layer triangle counts are taken before merging, to compare with the layers after
        ' the split.
        Dim tris = Layers(f).Select(Function(s) s.Split(" "c)(2)).ToList()
        ' Each pair mixes a plain and a fast transfer, so both directions are run with both
        ' speeds.
        For Each pair In {({f.SpecialTransferFrom, f.SpecialFastTransferTo}), ({f.SpecialFastTransferFrom, f.SpecialTransferTo})}
            Press(pair(0))
            Dim d = List(f)
            Assert.Single(d)
            Assert.Equal(646, d(0).TCount)
            ' The merged layer keeps 24 distinct colours, one for each of the knight's 24 layers,
            ' and dividing back splits on these colours.
            Assert.Equal(24, d(0).rgb.Select(Function(c) Dump(c)).Distinct().Count())
            Press(pair(1))
            Dim back = Layers(f)
            Assert.Equal("Head", back(0).Split(" "c)(0))
            ' The layers come back in the same order with the same triangle counts.
            Assert.Equal(tris, back.Select(Function(s) s.Split(" "c)(2)).ToList())
        Next
        f.Close()
    End Sub

    <Fact>
    Public Sub TestModelsGiveTheirLayersTexturesAndExtents()
        Dim f = ShowForm()
        Dim square = {-1.0, 0, -1, 1, 0, 1}
        Dim knight = {-0.28895, -1.11429, -1.06487, 0.34284, 0.20487, 0.66236}
        ' Each tuple holds the button, the first layer line, the layer count, the total mesh
        ' vertices, the first layer's texture path and the object box.
        For Each m In {(f.TransferTextureSquare1, "Square 4 2 0 0 0", 1, 4, "RedHelm.bmp", square),
                       (f.TransferTextureSquare2, "Square 4 2 0 0 0", 1, 4, "GreenHelm.bmp", square),
                       (f.TransferTextureSquare3, "Square 6 2 0 0 0", 1, 6, "BlueHelm.bmp", square),
                       (f.TransferGreenKnight, "Head 8 6 0 0 0", 24, 429, "D:\\Obj0\\GreenHelm.bmp", knight),
                       (f.TransferBlueKnight, "Head 8 6 0 0 0", 24, 431, "D:\\Obj0\\BlueHelm.bmp", knight)}
            Press(m.Item1)
            Dim l = Layers(f)
            Assert.Equal(m.Item2, l(0))
            Assert.Equal(m.Item3, l.Count)
            ' Sums the second field, the mesh vertex count, over all layers.
            Assert.Equal(m.Item4, l.Sum(Function(s) CInt(s.Split(" "c)(1))))
            Press(f.GetMinMaxObject)
            Assert.Equal(m.Item6, Box(f))
            Press(f.TransferFrom)
            Assert.Equal(m.Item5, Dump(List(f)(0).texturePathName))
            Assert.NotNull(List(f)(0).uv_tri)
        Next
        f.Close()
    End Sub

    <Fact>
    Public Sub LayerPageWalksEachLayersNameCountsAndExtentsThenStartsAgain()
        Dim f = ShowForm()
        Press(f.TransferBlueKnight)
        Press(f.TransferFrom)
        Dim d = List(f)
        Press(f.SelectFirstLayer)
        ' Runs over the knight's 24 layers, 0 to 23, comparing the page with the transferred data.
        For i = 0 To 23
            Dim v = d(i).xyz3D
            Assert.Equal(Dump(d(i).name), f.LayerMinMaxName.Text.TrimEnd(ChrW(0)))
            ' The line and cloud columns are 0 because nothing was added to the knight.
            Assert.Equal({d(i).PCount3D, d(i).TCount, 0, 0, 0}, {f.LayerMeshVerts, f.LayerTriangles, f.LayerLineVerts, f.LayerLines, f.LayerCloudVerts}.Select(Function(t) CInt(t.Text)))
            ' Both sides are rounded to 10 places so small formatting differences in the boxes
            ' don't fail the comparison.
            Assert.Equal({v.Min(Function(p) p.x), v.Min(Function(p) p.y), v.Min(Function(p) p.z), v.Max(Function(p) p.x), v.Max(Function(p) p.y), v.Max(Function(p) p.z)}.Select(Function(x) Math.Round(x, 10)),
                         {f.LayerMinX, f.LayerMinY, f.LayerMinZ, f.LayerMaxX, f.LayerMaxY, f.LayerMaxZ}.Select(Function(t) Math.Round(Val(t.Text), 10)))
            Press(f.SelectNextLayer)
        Next
        ' After the last Next press the page shows Torso, and one more press starts again at Head.
        Assert.Equal("Torso", f.LayerMinMaxName.Text.TrimEnd(ChrW(0)))
        Press(f.SelectNextLayer)
        Assert.Equal("Head", f.LayerMinMaxName.Text.TrimEnd(ChrW(0)))
        f.Close()
    End Sub

    <Fact>
    Public Sub WriteTabDeletesTheSecondLayerMergesMaterialsAndObjectsAndClears()
        Dim f = ShowForm()
        Press(f.TransferBlueKnight)
        ' Deleting the second layer takes the count from 24 to 23.
        Press(f.DeleteLayer)
        Dim l = Layers(f)
        Assert.Equal(23, l.Count)
        Assert.Equal("Head", l(0).Split(" "c)(0))
        Assert.DoesNotContain(l, Function(s) s.StartsWith("Head_1 "))
        Press(f.MergeMaterials)
        l = Layers(f)
        ' Only the range is fixed here: merging materials leaves between 2 and 22 layers.
        Assert.InRange(l.Count, 2, 22)
        ' The total is 620 = 646 − 26, the knight's triangles minus the 26 of the deleted Head_1.
        Assert.Equal(620, Triangles(l))
        Press(f.MergeObjects)
        Assert.Equal({"Head 407 620 0 0 0"}, Layers(f))
        Press(f.Clear)
        Assert.Empty(Layers(f))
        Press(f.GetMinMaxObject)
        ' New Double(5) {} is six zeros, the box that empty object boxes give.
        Assert.Equal(New Double(5) {}, Box(f))
        f.Close()
    End Sub

    <Fact>
    Public Sub MergeAllObjectsKeepsEachFacesVerticesUvAndNormals()
        ' The first layer has no uv once Remove UV has run: its faces get zeros.
        Dim f = ShowForm()
        Press(f.TransferBlueKnight)
        Press(f.RemoveUV)
        Press(f.TransferFrom)
        Dim d = List(f)
        ' Vertices are joined in layer order, the order the merged layer is expected to keep.
        Dim xyz = Dump(d.SelectMany(Function(l) l.xyz3D).ToArray())
        ' A layer without uv gets TCount zero entries (upper bound TCount − 1), the zeros its
        ' faces get in the merged layer.
        Dim uv = Dump(d.SelectMany(Function(l) If(l.uv_tri, New CAt3dData.UV_TRI(l.TCount - 1) {})).ToArray())
        Dim vn = Dump(d.SelectMany(Function(l) l.vnorm_tri).ToArray())
        Press(f.MergeObjects)
        Press(f.TransferFrom)
        Assert.Equal({xyz, uv, vn}, {Dump(List(f)(0).xyz3D), Dump(List(f)(0).uv_tri), Dump(List(f)(0).vnorm_tri)})
        f.Close()
    End Sub

    <Fact>
    Public Sub EraseLinesAndCloudsRemoveUvAndTheRecordedUvAndSmoothButtons()
        Dim f = ShowForm()
        Press(f.TransferBlueKnight)
        Press(f.TransferFrom)
        Enrich(f)
        ' The pairs cross the numbered buttons, so both Erase Lines and both Erase Clouds buttons
        ' are pressed.
        For Each pair In {({f.EraseLines1, f.EraseClouds2}), ({f.EraseLines2, f.EraseClouds1})}
            ' The enriched list is sent again each round because the previous round erased its
            ' lines and clouds.
            Press(f.TransferClear)
            Press(f.TransferTo)
            Press(pair(0))
            ' Erasing lines turns "3 2" into "0 0" while the cloud counts stay at 2.
            Assert.Equal({"Head 8 6 0 0 0", "Head_1 24 26 0 0 2", "Head_2 11 12 0 0 2"}, Layers(f).Take(3))
            Press(pair(1))
            Assert.Equal({"Head 8 6 0 0 0", "Head_1 24 26 0 0 0", "Head_2 11 12 0 0 0"}, Layers(f).Take(3))
        Next
        Press(f.RemoveUV)
        Press(f.TransferFrom)
        Assert.Null(List(f)(0).uv_tri)
        ' Remove UV clears only the first layer: layer 3 keeps its uv.
        Assert.NotNull(List(f)(3).uv_tri)
        ' Clearing the trace first makes the counts below include only these six buttons.
        ClearTrace()
        For Each b In {f.CreateUV, f.UVDialog, f.MakeSmooth1, f.MakeSmooth2, f.EraseSmooth1, f.EraseSmooth2}
            Press(b)
        Next
        Dim t = TraceLines()
        Assert.Contains(t, Function(s) s.StartsWith("At3d_Set_UV_Transform ""Head"""))
        Assert.Contains(t, Function(s) s.StartsWith("At3d_Create_UV_Coordinates ""Head"""))
        Assert.Contains("At3d_Create_UV_Dialog", t)
        Assert.Contains("At3d_VertNormAllCalculate", t)
        Assert.Contains("At3d_VertNormAllErase", t)
        ' One of the smooth buttons calls the library once for each layer, 24 times for the
        ' knight.
        Assert.Equal(24, t.Count(Function(s) s.StartsWith("At3d_VertNormCalculate ")))
        Assert.Equal(24, t.Count(Function(s) s.StartsWith("At3d_VertNormErase ")))
        f.Close()
    End Sub

    <Fact>
    Public Sub MergeVerticesSendsThreeDistancesOfOneHundredth()
        Dim f = ShowForm()
        Press(f.MergeVertices)
        ' The three distances 0.01 follow the first argument 0 in the recorded call.
        Assert.Contains("At3d_MergeVertices 0 0.01 0.01 0.01", TraceLines())
        f.Close()
    End Sub

    <Fact>
    Public Sub LayersWithoutFacesTransferOutAndBackForEachType()
        ' The present queries answer 0 for a layer without faces, or the transfer indexes an
        ' empty array.
        Dim f = ShowForm()
        ' Button3 loads two shape layers that have lines but no faces or cloud points.
        Press(f.Button3)
        Dim before = Layers(f)
        Assert.Equal({"Shape1 0 0 4 4 0", "Shape2 0 0 27 26 0"}, before)
        For Each type In {f.TransferFromTypeFlag0, f.TransferFromTypeFlag1, f.TransferFromTypeFlag2}
            Reveal(type)
            type.Checked = True
            Press(f.TransferFrom)
            Press(f.TransferClear)
            ' Fast Transfer To is used for every type, and the layer page must show the same
            ' counts as before.
            Press(f.FastTransferTo)
            Assert.Equal(before, Layers(f))
        Next
        f.Close()
    End Sub
End Class

' Object tab jobs and the watertight check through the stand-in's model store.
Imports NorvaNex

''' <summary>
''' Each test presses the real form's buttons and checks the result in one of three places: the six
''' box numbers, the form's edit boxes, or the trace of library calls the program made.
''' </summary>
Public Class ObjectTests
    ''' <summary>Clicks b and answers its message box with Yes, or else OK; gives its buttons.</summary>
    Private Shared Function AnswerBox(ByVal b As Button) As String
        ' Stays empty when the click opens no message box.
        Dim seen As String = ""
        Dim t As New Timer With {.Interval = 100}
        ' While the box is modal, b.PerformClick does not return, but the box's message loop still
        ' runs this timer. The timer sorts the button texts with the & mnemonic marks removed, so
        ' a Yes/No box gives "No/Yes" whatever the button order.
        AddHandler t.Tick, Sub()
                               For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If frm.GetType().Name <> "MessageBoxForm" Then Continue For
                                   Dim bs = Buttons(frm)
                                   seen = String.Join("/", bs.Select(Function(x) x.Text.Replace("&", "")).OrderBy(Function(s) s))
                                   ' Stopped before clicking, so a later tick cannot answer a
                                   ' second box.
                                   t.Stop()
                                   If bs.Any(Function(x) x.Text.Replace("&", "") = "Yes") Then bs.First(Function(x) x.Text.Replace("&", "") = "Yes").PerformClick() Else bs(0).PerformClick()
                               Next
                           End Sub
        Reveal(b)
        t.Start()
        b.PerformClick()
        ' Needed when the click opened no box, because the timer would otherwise keep running.
        t.Stop()
        Return seen
    End Function

    ''' <summary>
    ''' Same recursive walk as AllOf, kept to buttons.
    ''' </summary>
    Private Shared Function Buttons(ByVal c As Control) As List(Of Button)
        Dim r As New List(Of Button)
        For Each x As Control In c.Controls
            If TypeOf x Is Button Then r.Add(CType(x, Button))
            r.AddRange(Buttons(x))
        Next
        Return r
    End Function

    Private Shared Sub Edit(ByVal f As Form1, ByVal x As String, ByVal y As String, ByVal z As String)
        f.EditXObject.Text = x
        f.EditYObject.Text = y
        f.EditZObject.Text = z
    End Sub

    <Fact>
    Public Sub ObjectButtonsMoveScaleTurnAndMirrorAndRefreshTheBoxes()
        Dim f = ShowForm()
        ' The square's box is -1..1 in x, flat at 0 in y and -1..1 in z. The six numbers read as
        ' minimum x, y, z, then maximum x, y, z.
        Press(f.TransferTextureSquare1)
        Press(f.GetMinMaxObject)
        Assert.Equal({-1.0, 0, -1, 1, 0, 1}, Box(f))
        Edit(f, "5", "6", "7")
        ' Centring on (5, 6, 7) keeps the 2-wide extents: x 4..6, y 6, z 6..8.
        Press(f.SetCenterObject)
        Assert.Equal({4.0, 6, 6, 6, 6, 8}, Box(f))
        ' Zeroed first, so the values checked next must be filled in by CalcCenterObject from the
        ' object rather than left from typing.
        Edit(f, "0", "0", "0")
        Press(f.CalcCenterObject)
        Assert.Equal({"5", "6", "7"}, {f.EditXObject.Text, f.EditYObject.Text, f.EditZObject.Text})
        ' Puts the minimum corner at the origin, giving 0..2 in x and z.
        Press(f.SetMin1Object)
        Assert.Equal({0.0, 0, 0, 2, 0, 2}, Box(f))
        Edit(f, "1", "2", "3")
        ' Puts the minimum corner at the typed (1, 2, 3): x 1..3, y 2, z 3..5.
        Press(f.SetMin2Object)
        Assert.Equal({1.0, 2, 3, 3, 2, 5}, Box(f))
        Press(f.SetMin3Object)
        Assert.Equal({-1.0, 0, 0, 1, 0, 2}, Box(f))
        Edit(f, "2", "3", "4")
        ' With factors 2, 3, 4 the extents -1..1 and 0..2 become -2..2 and 0..8. Y has no extent,
        ' so it stays 0.
        Press(f.DoScaleObject)
        Assert.Equal({-2.0, 0, 0, 2, 0, 8}, Box(f))
        ' quarter turns about the centre (0, 0, 4), each undone by the opposite one
        For Each turn In {(f.RotateX1Object, f.RotateX2Object, New Double() {-2, -4, 4, 2, 4, 4}),
                          (f.RotateY1Object, f.RotateY2Object, New Double() {-4, 0, 2, 4, 0, 6}),
                          (f.RotateZ1Object, f.RotateZ2Object, New Double() {0, -2, 0, 0, 2, 8})}
            ' For example, the X quarter turn about (0, 0, 4) lays the z range 0..8 along y as
            ' -4..4 and flattens z to 4.
            Press(turn.Item1)
            Assert.Equal(turn.Item3, Box(f))
            Press(turn.Item2)
            Assert.Equal({-2.0, 0, 0, 2, 0, 8}, Box(f))
        Next
        ' Cleared so the trace checked below holds only these seven presses.
        ClearTrace()
        ' Each press must leave the box unchanged. A half turn or mirror about the centre (0, 0,
        ' 4) maps this box onto itself.
        For Each b In {f.RotateX3Object, f.RotateY3Object, f.RotateZ3Object, f.MirrorXObject, f.MirrorYObject, f.MirrorZObject, f.RotateXYZObject}
            Press(b)
            Assert.Equal({-2.0, 0, 0, 2, 0, 8}, Box(f))
        Next
        Assert.Contains("At3d_MirrorObjectZ about 0 0 4", TraceLines())
        Assert.Contains("At3d_RotateObjectXYZ", TraceLines())
        ' Flattens z to 0 and leaves x and y as they were.
        Press(f.ZeroAllZ)
        Assert.Equal({-2.0, 0, 0, 2, 0, 0}, Box(f))
        f.Close()
    End Sub

    <Fact>
    Public Sub RotateAboutOriginTurnsAndMirrorsAboutTheOriginElseAboutTheCentre()
        Dim f = ShowForm()
        Press(f.TransferTextureSquare1)
        ' With the minimum corner at the origin, turns about the origin and turns about the centre
        ' give different boxes.
        Press(f.SetMin1Object)
        Reveal(f.RotateAboutOrigin)
        f.RotateAboutOrigin.Checked = True
        ' Each pair of quarter turns undoes itself. For example, X2 about the origin sends z 0..2
        ' to y -2..0.
        For Each turn In {(f.RotateX2Object, New Double() {0, -2, 0, 2, 0, 0}), (f.RotateX1Object, New Double() {0, 0, 0, 2, 0, 2}),
                          (f.RotateY2Object, New Double() {0, 0, -2, 2, 0, 0}), (f.RotateY1Object, New Double() {0, 0, 0, 2, 0, 2}),
                          (f.RotateZ2Object, New Double() {0, 0, 0, 0, 2, 2}), (f.RotateZ1Object, New Double() {0, 0, 0, 2, 0, 2}),
                          (f.RotateX3Object, New Double() {0, 0, -2, 2, 0, 0}), (f.RotateY3Object, New Double() {-2, 0, 0, 0, 0, 2}),
                          (f.RotateZ3Object, New Double() {0, 0, 0, 2, 0, 2}), (f.MirrorXObject, New Double() {-2, 0, 0, 0, 0, 2})}
            Press(turn.Item1)
            Assert.Equal(turn.Item2, Box(f))
        Next
        ' Turns are again about the centre, which after the X mirror is (-1, 0, 1), so z 0..2
        ' becomes y -1..1 at z 1.
        f.RotateAboutOrigin.Checked = False
        Press(f.RotateX2Object)
        Assert.Equal({-2.0, -1, 1, 0, 1, 1}, Box(f))
        f.Close()
    End Sub

    ''' <summary>The square made closed (a tetrahedron of its four corners), with extra faces.</summary>
    Private Shared Sub SendFaces(ByVal f As Form1, ByVal ParamArray faces()() As Integer)
        ' The square is sent and read back so its four corners are in the data. Only its faces are
        ' then replaced by the given index triples into those corners.
        Press(f.TransferTextureSquare1)
        Press(f.TransferFrom)
        Dim d = List(f)
        d(0).TCount = faces.Length
        d(0).xyzIndex = faces.Select(Function(p) New CAt3dData.TRIANGLE With {.p0 = p(0), .p1 = p(1), .p2 = p(2)}).ToArray()
        ' The new faces are sent with no uv data.
        d(0).uv_tri = Nothing
        Press(f.TransferClear)
        Press(f.TransferTo)
    End Sub

    ''' <summary>
    ''' Every edge of these four faces is used by exactly two of them, once in each direction, so
    ''' the mesh is closed.
    ''' </summary>
    Private Shared ReadOnly Tetra()() As Integer = {New Integer() {0, 1, 2}, New Integer() {0, 3, 1}, New Integer() {0, 2, 3}, New Integer() {1, 3, 2}}

    <Fact>
    Public Sub WatertightCheckReportsHolesOfAnOpenMeshAndNoneOfAClosedOne()
        Dim f = ShowForm()
        Press(f.TransferTextureSquare1)
        ClearTrace()
        ' The open square has a boundary, so a Yes/No box appears and only the hole edges are
        ' built.
        Assert.Equal("No/Yes", AnswerBox(f.WaterTightCheck))
        Assert.Contains("At3d_Make_Edges_For_Holes_Layer", TraceLines())
        Assert.DoesNotContain("At3d_Make_Edges_For_Shared_Edges_Layer", TraceLines())
        SendFaces(f, Tetra)
        ClearTrace()
        ' The closed tetrahedron gives a box with OK only and builds no edges.
        Assert.Equal("OK", AnswerBox(f.WaterTightCheck))
        Assert.DoesNotContain(TraceLines(), Function(s) s.StartsWith("At3d_Make_Edges"))
        f.Close()
    End Sub

    <Fact>
    Public Sub WatertightCheckFindsEdgesSharedByThreeFacesWithAndWithoutHoles()
        Dim f = ShowForm()
        ' A fifth copy of face 0 1 2 puts each of its three edges in three faces, with no edge
        ' left in just one. So only the shared edges are built.
        SendFaces(f, Tetra.Concat({New Integer() {0, 1, 2}}).ToArray())
        ClearTrace()
        Assert.Equal("No/Yes", AnswerBox(f.WaterTightCheck))
        Assert.Equal({"At3d_Make_Edges_For_Shared_Edges_Layer"}, TraceLines().Where(Function(s) s.StartsWith("At3d_Make_Edges")))
        ' Edge 1-2 lies in all three faces, 0-1 and 0-2 in two, and 2-3 and 1-3 in one. So hole
        ' edges and shared edges are both built, holes first.
        SendFaces(f, New Integer() {2, 0, 1}, New Integer() {3, 2, 1}, New Integer() {2, 0, 1})
        ClearTrace()
        Assert.Equal("No/Yes", AnswerBox(f.WaterTightCheck))
        Assert.Equal({"At3d_Make_Edges_For_Holes_Layer", "At3d_Make_Edges_For_Shared_Edges_Layer"}, TraceLines().Where(Function(s) s.StartsWith("At3d_Make_Edges")))
        f.Close()
    End Sub
End Class

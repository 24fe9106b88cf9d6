Partial Public Class CMultiMatKnight

    ''' <summary>
    ''' Built from the green knight's tables: its 24 parts less the siblings whose names end in _1
    ''' or _2 (Head_1, Head_2, Ll_leg_1, Obj_1, Obj_2, Pelvis_1, Rl_leg_1), which each fold into the
    ''' part before them in the knight's order. There is one material per distinct set of colours
    ''' and texture, and each triangle takes its source part's material. Each part's parent follows
    ''' the body, Pelvis being the root, and its pivot is the centre of its bounding box. Only
    ''' dataMaterial and data5 are filled; the per-part fields stay Nothing.
    ''' </summary>
    Public Sub New()
        Dim green As New CGreenKnight()
        ' The parents of the 17 parts, in data5 order.
        Dim parents() As String = {"Torso", "L_Hand", "LL_Leg", "LL_Arm", "LU_Arm", "LU_Leg", "Torso", "Pelvis", "R_Hand", Nothing, _
                                   "RL_Leg", "RL_Arm", "RU_Arm", "RU_Leg", "Torso", "Pelvis", "Pelvis"}
        Dim keys As New List(Of String)
        Dim materials As New List(Of TEST_MATERIAL)
        Dim parts As New List(Of TEST_3D_DATA5)
        Dim p As TEST_3D_DATA5 = Nothing
        For Each g As CGreenKnight.TEST_3D_DATA2 In green.data2
            Dim key As String = g.texturePathName
            For Each c As CGreenKnight.TEST_RGB In New CGreenKnight.TEST_RGB() {g.ambientRGB, g.diffuseRGB, g.specularRGB, g.emissiveRGB}
                key = key & " " & c.red & " " & c.green & " " & c.blue
            Next
            Dim m As Integer = keys.IndexOf(key)
            If m < 0 Then
                m = keys.Count
                keys.Add(key)
                materials.Add(New TEST_MATERIAL("Mat_" & m, 0, ToRgb(g.ambientRGB), ToRgb(g.diffuseRGB), ToRgb(g.specularRGB), ToRgb(g.emissiveRGB), g.texturePathName))
            End If
            If Not g.name Like "*_[12]" Then
                p = New TEST_3D_DATA5(g.name, parents(parts.Count), 0, 0, 0, 0, Nothing, Nothing, Nothing, Nothing, parts.Count + 1, Nothing)
                parts.Add(p)
            End If
            ' A sibling's indices follow the tables of the parts folded before it; one without uv
            ' keeps uv index 0 of its base part.
            Dim uvOffset As Integer = If(g.uv Is Nothing, 0, p.uvCount)
            ReDim Preserve p.xyz(p.xyzCount + g.xyzCount - 1)
            For i As Integer = 0 To g.xyzCount - 1
                p.xyz(p.xyzCount + i) = New TEST_XYZ(g.xyz(i).x, g.xyz(i).y, g.xyz(i).z)
            Next
            If g.uv IsNot Nothing Then
                ReDim Preserve p.uv(p.uvCount + g.uvCount - 1)
                For i As Integer = 0 To g.uvCount - 1
                    p.uv(p.uvCount + i) = New TEST_UV(g.uv(i).u, g.uv(i).v)
                Next
            End If
            ReDim Preserve p.normal(p.normalCount + g.normalCount - 1)
            For i As Integer = 0 To g.normalCount - 1
                p.normal(p.normalCount + i) = New TEST_NORMAL(g.normal(i).x, g.normal(i).y, g.normal(i).z)
            Next
            ReDim Preserve p.triangle(p.triangleCount + g.triangleCount - 1)
            For i As Integer = 0 To g.triangleCount - 1
                With g.triangle(i)
                    p.triangle(p.triangleCount + i) = New TEST_TRIANGLE4( _
                        .xyzIndex(0) + p.xyzCount, .xyzIndex(1) + p.xyzCount, .xyzIndex(2) + p.xyzCount, _
                        .uvIndex(0) + uvOffset, .uvIndex(1) + uvOffset, .uvIndex(2) + uvOffset, _
                        .normalIndex(0) + p.normalCount, .normalIndex(1) + p.normalCount, .normalIndex(2) + p.normalCount, m)
                End With
            Next
            p.xyzCount += g.xyzCount
            If g.uv IsNot Nothing Then p.uvCount += g.uvCount
            p.normalCount += g.normalCount
            p.triangleCount += g.triangleCount
        Next
        For Each p In parts
            Dim lo As New TEST_XYZ(p.xyz(0).x, p.xyz(0).y, p.xyz(0).z)
            Dim hi As New TEST_XYZ(lo.x, lo.y, lo.z)
            For Each v As TEST_XYZ In p.xyz
                lo.x = Math.Min(lo.x, v.x) : lo.y = Math.Min(lo.y, v.y) : lo.z = Math.Min(lo.z, v.z)
                hi.x = Math.Max(hi.x, v.x) : hi.y = Math.Max(hi.y, v.y) : hi.z = Math.Max(hi.z, v.z)
            Next
            p.pivotPoint = New TEST_XYZ((lo.x + hi.x) / 2, (lo.y + hi.y) / 2, (lo.z + hi.z) / 2)
        Next
        dataMaterial = materials.ToArray()
        materialCount = dataMaterial.Length
        data5 = parts.ToArray()
        layerCount = data5.Length
    End Sub

    Private Shared Function ToRgb(ByVal c As CGreenKnight.TEST_RGB) As TEST_RGB
        Return New TEST_RGB(c.red, c.green, c.blue)
    End Function

End Class

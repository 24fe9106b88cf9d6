Partial Public Class CRedKnight

    ''' <summary>
    ''' The red knight is the green knight's model: the same 24 parts in the same order, built here
    ''' from the green knight's tables. Each triangle carries its corners' uv (parts without uv get
    ''' uvFlag 0 and no uv) and normals; colours and DXF colour are the knight's, and the texture
    ''' names say "Red" where the green knight's say "Green". Only data1 is filled; the per-part
    ''' fields stay Nothing.
    ''' </summary>
    Public Sub New()
        Dim green As New CGreenKnight()
        layerCount = green.layerCount
        ReDim data1(layerCount - 1)
        For lay As Integer = 0 To layerCount - 1
            Dim g As CGreenKnight.TEST_3D_DATA2 = green.data2(lay)
            Dim xyz(g.xyzCount - 1) As TEST_XYZ
            For i As Integer = 0 To g.xyzCount - 1
                xyz(i) = New TEST_XYZ(g.xyz(i).x, g.xyz(i).y, g.xyz(i).z)
            Next
            Dim triangle(g.triangleCount - 1) As TEST_TRIANGLE1
            For i As Integer = 0 To g.triangleCount - 1
                Dim t As CGreenKnight.TEST_TRIANGLE2 = g.triangle(i)
                Dim uv(2) As TEST_UV
                Dim normal(2) As TEST_NORMAL
                For c As Integer = 0 To 2
                    If g.uv IsNot Nothing Then uv(c) = New TEST_UV(g.uv(t.uvIndex(c)).u, g.uv(t.uvIndex(c)).v)
                    normal(c) = New TEST_NORMAL(g.normal(t.normalIndex(c)).x, g.normal(t.normalIndex(c)).y, g.normal(t.normalIndex(c)).z)
                Next
                triangle(i) = New TEST_TRIANGLE1(t.xyzIndex(0), t.xyzIndex(1), t.xyzIndex(2), uv(0), uv(1), uv(2), normal(0), normal(1), normal(2))
            Next
            data1(lay) = New TEST_3D_DATA1(g.name, g.xyzCount, g.triangleCount, xyz, triangle, If(g.uv Is Nothing, 0, 1), 1, g.dxfColor, _
                                           ToRgb(g.ambientRGB), ToRgb(g.diffuseRGB), ToRgb(g.specularRGB), ToRgb(g.emissiveRGB), _
                                           g.texturePathName.Replace("Green", "Red"))
        Next
    End Sub

    Private Shared Function ToRgb(ByVal c As CGreenKnight.TEST_RGB) As TEST_RGB
        Return New TEST_RGB(c.red, c.green, c.blue)
    End Function

End Class

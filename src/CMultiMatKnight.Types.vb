' Defines plain data holders for a 3D mesh model: positions, texture coordinates, normals,
' triangles, RGB colours, materials, and a part that groups these pieces together. Triangles do
' not hold geometry directly. They hold integer indices for each corner and a material index. A
' part bundles its vertex, UV, normal and triangle arrays with stored counts, a parent name, a tag
' and a pivot point. No type has any logic beyond a constructor that copies its arguments into
' public fields, so callers must keep the values consistent with each other.
Partial Public Class CMultiMatKnight

    'XYZ class
    Public Class TEST_XYZ
        Public x As Single
        Public y As Single
        Public z As Single

        Public Sub New(ByVal x As Single, ByVal y As Single, ByVal z As Single)
            Me.x = x
            Me.y = y
            Me.z = z
        End Sub
    End Class

    'UV class
    Public Class TEST_UV
        Public u As Single
        Public v As Single

        Public Sub New(ByVal u As Single, ByVal v As Single)
            Me.u = u
            Me.v = v
        End Sub
    End Class

    'Normal class
    Public Class TEST_NORMAL
        Public x As Single
        Public y As Single
        Public z As Single

        Public Sub New(ByVal x As Single, ByVal y As Single, ByVal z As Single)
            Me.x = x
            Me.y = y
            Me.z = z
        End Sub
    End Class

    'Triangle class
    Public Class TEST_TRIANGLE4
        ''' <summary>
        ''' Each array is declared with upper bound 2, so it holds three entries, indices 0 through
        ''' 2. The constructor fills them in corner order p0/uv0/n0, p1/uv1/n1, p2/uv2/n2, so the
        ''' position, UV and normal for one corner share the same array position.
        ''' </summary>
        Public xyzIndex(2) As Integer
        Public uvIndex(2) As Integer
        Public normalIndex(2) As Integer
        Public materialIndex As Integer

        Public Sub New(ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As Integer, _
                        ByVal uv0 As Integer, ByVal uv1 As Integer, ByVal uv2 As Integer, _
                        ByVal n0 As Integer, ByVal n1 As Integer, ByVal n2 As Integer, _
                        ByVal materialIndex As Integer)

            xyzIndex(0) = p0
            xyzIndex(1) = p1
            xyzIndex(2) = p2
            uvIndex(0) = uv0
            uvIndex(1) = uv1
            uvIndex(2) = uv2
            normalIndex(0) = n0
            normalIndex(1) = n1
            normalIndex(2) = n2
            Me.materialIndex = materialIndex
        End Sub
    End Class

    'RGB class
    Public Class TEST_RGB
        Public red As Single
        Public green As Single
        Public blue As Single

        Public Sub New(ByVal red As Single, ByVal green As Single, ByVal blue As Single)
            Me.red = red
            Me.green = green
            Me.blue = blue
        End Sub
    End Class

    'Material class
    Public Class TEST_MATERIAL
        Public name As String
        Public layerPtr As Integer
        Public ambientRGB As TEST_RGB
        Public diffuseRGB As TEST_RGB
        Public specularRGB As TEST_RGB
        Public emissiveRGB As TEST_RGB
        Public texturePathName As String

        ''' <summary>
        ''' The colour arguments are positional: rgb0 becomes ambient, rgb1 diffuse, rgb2 specular
        ''' and rgb3 emissive. TEST_RGB is a class, so the references are stored, not copied. If a
        ''' caller passes one instance to several materials, those materials share it.
        ''' </summary>
        Public Sub New( _
                            ByVal name As String, ByVal layerPtr As Integer, _
                            ByVal rgb0 As TEST_RGB, ByVal rgb1 As TEST_RGB, _
                            ByVal rgb2 As TEST_RGB, ByVal rgb3 As TEST_RGB, _
                            ByVal texturePathName As String _
                            )
            Me.name = name
            Me.layerPtr = layerPtr
            Me.ambientRGB = rgb0
            Me.diffuseRGB = rgb1
            Me.specularRGB = rgb2
            Me.emissiveRGB = rgb3
            Me.texturePathName = texturePathName
        End Sub
    End Class

    'Parts class
    Public Class TEST_3D_DATA5
        Public name As String
        Public parentName As String
        ''' <summary>
        ''' The counts are stored exactly as passed and are never checked against the lengths of the
        ''' arrays below. Code that loops by count must rely on the caller keeping the two in
        ''' agreement.
        ''' </summary>
        Public xyzCount As Integer
        Public uvCount As Integer
        Public normalCount As Integer
        Public triangleCount As Integer
        Public xyz() As TEST_XYZ
        Public uv() As TEST_UV
        Public normal() As TEST_NORMAL
        Public triangle() As TEST_TRIANGLE4
        Public tag As Integer
        Public pivotPoint As TEST_XYZ

        Public Sub New(ByVal name As String, ByVal parentName As String, _
                       ByVal xyzCount As Integer, ByVal uvCount As Integer, ByVal normalCount As Integer, _
                       ByVal triangleCount As Integer, _
                       ByRef xyz() As TEST_XYZ, ByRef uv() As TEST_UV, _
                       ByRef normal() As TEST_NORMAL, ByRef triangle() As TEST_TRIANGLE4, _
                       ByVal tag As Integer, ByVal pivotPoint As TEST_XYZ)

            Me.name = name
            Me.parentName = parentName
            Me.xyzCount = xyzCount
            Me.uvCount = uvCount
            Me.normalCount = normalCount
            Me.triangleCount = triangleCount
            ' The arrays are assigned, not copied, so the part and the caller refer to the same
            ' array objects. A later change to an element shows in both. The parameters are ByRef,
            ' but they are never reassigned here.
            Me.xyz = xyz
            Me.uv = uv
            Me.normal = normal
            Me.triangle = triangle
            Me.tag = tag
            Me.pivotPoint = pivotPoint
        End Sub
    End Class

End Class

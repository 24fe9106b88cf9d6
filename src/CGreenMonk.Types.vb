' Nested plain data classes describing a triangle mesh and its materials, each with public fields
' that are set only through its constructor. Three of them hold single-precision values: a
' three-component position or normal, and a two-component texture coordinate. TEST_TRIANGLE4
' refers to other data purely by integers, three per attribute plus a material number.
' TEST_MATERIAL bundles four TEST_RGB objects with a name, an integer and a texture path.
Partial Public Class CGreenMonk
#Region " Public Class "
    Public Class TEST_XYZ
        Public x As Single
        Public y As Single
        Public z As Single

        Sub New(ByVal x As Single, ByVal y As Single, ByVal z As Single)
            Me.x = x
            Me.y = y
            Me.z = z
        End Sub
    End Class

    Public Class TEST_UV
        Public u As Single
        Public v As Single

        Sub New(ByVal u As Single, ByVal v As Single)
            Me.u = u
            Me.v = v
        End Sub
    End Class

    Public Class TEST_NORMAL
        Public x As Single
        Public y As Single
        Public z As Single

        ''' <summary>
        ''' Components are stored exactly as passed, with no normalization to unit length.
        ''' </summary>
        Sub New(ByVal x As Single, ByVal y As Single, ByVal z As Single)
            Me.x = x
            Me.y = y
            Me.z = z
        End Sub
    End Class

    Public Class TEST_TRIANGLE4
        ''' <summary>
        ''' An upper bound of 2 gives each array three slots, 0 to 2, so slot k of all three arrays
        ''' comes from the k-th argument of each group.
        ''' </summary>
        Public xyzIndex(2) As Integer
        Public uvIndex(2) As Integer
        Public normalIndex(2) As Integer
        Public materialIndex As Integer

        ''' <summary>
        ''' No index is range-checked, so negative or out-of-range values are kept as given.
        ''' </summary>
        Sub New(ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As Integer, _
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

    Public Class TEST_RGB
        Public red As Single
        Public green As Single
        Public blue As Single

        Sub New(ByVal red As Single, ByVal green As Single, ByVal blue As Single)
            Me.red = red
            Me.green = green
            Me.blue = blue
        End Sub
    End Class

    Public Class TEST_MATERIAL
        Public name As String
        Public layerPtr As Integer
        Public ambientRGB As TEST_RGB
        Public diffuseRGB As TEST_RGB
        Public specularRGB As TEST_RGB
        Public emissiveRGB As TEST_RGB
        Public texturePathName As String

        ''' <summary>
        ''' rgb0 to rgb3 fill ambient, diffuse, specular and emissive in that order. References are
        ''' stored, so passing one TEST_RGB twice makes those slots share it.
        ''' </summary>
        Sub New(ByVal name As String, ByVal layerPtr As Integer, _
                ByVal rgb0 As TEST_RGB, ByVal rgb1 As TEST_RGB, _
                ByVal rgb2 As TEST_RGB, ByVal rgb3 As TEST_RGB, _
                ByVal texturePathName As String)

            Me.name = name
            Me.layerPtr = layerPtr
            ambientRGB = rgb0
            diffuseRGB = rgb1
            specularRGB = rgb2
            emissiveRGB = rgb3
            Me.texturePathName = texturePathName
        End Sub
    End Class

#End Region

End Class

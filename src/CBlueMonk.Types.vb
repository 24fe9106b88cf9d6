' Nested data classes that hold a 3D mesh: combined position/texture-coordinate vertices, normals,
' triangles that index into both arrays, and colors, all gathered by TEST_3D_DATA4. Each
' constructor only copies its arguments into public fields, with no checks on values, ranges or
' lengths.
Option Strict Off
Option Explicit On

Partial Public Class CBlueMonk

    ''' <summary>
    ''' Position and texture coordinate live in one record, so a triangle picks both with a single
    ''' index into xyz_uv.
    ''' </summary>
    Public Class TEST_XYZ_UV
        Public x As Single
        Public y As Single
        Public z As Single
        Public u As Single
        Public v As Single
        Public Sub New(ByVal x As Single, ByVal y As Single, ByVal z As Single, ByVal u As Single, ByVal v As Single)
            Me.x = x
            Me.y = y
            Me.z = z
            Me.u = u
            Me.v = v
        End Sub
    End Class

    ''' <summary>
    ''' The constructor does not normalize; the vector is stored exactly as given.
    ''' </summary>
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

    Public Class TEST_TRIANGLE3
        ''' <summary>
        ''' Bounds of 2 give three elements, 0 through 2, one per triangle corner.
        ''' </summary>
        Public xyz_uvIndex(2) As Integer
        ''' <summary>
        ''' Each corner has its own normal index, apart from its position index, so corners that
        ''' share a position can take different normals.
        ''' </summary>
        Public normalIndex(2) As Integer
        Public Sub New(ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As Integer, ByVal n0 As Integer, ByVal n1 As Integer, ByVal n2 As Integer)
            xyz_uvIndex(0) = p0
            xyz_uvIndex(1) = p1
            xyz_uvIndex(2) = p2
            normalIndex(0) = n0
            normalIndex(1) = n1
            normalIndex(2) = n2
        End Sub
    End Class

    ''' <summary>
    ''' Components are kept as given; no range is enforced.
    ''' </summary>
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

    Public Class TEST_3D_DATA4

        Public name As String
        Public matrix() As Single
        ''' <summary>
        ''' The counts are stored apart from the arrays, and nothing here makes them match the array
        ''' lengths.
        ''' </summary>
        Public xyz_uvCount As Integer
        Public normalCount As Integer
        Public triangleCount As Integer
        Public xyz_uv() As TEST_XYZ_UV
        Public normal() As TEST_NORMAL
        Public triangle() As TEST_TRIANGLE3
        Public uvFlag As Integer
        Public dxfColor As Integer
        Public ambientRGB As TEST_RGB
        Public diffuseRGB As TEST_RGB
        Public specularRGB As TEST_RGB
        Public emissiveRGB As TEST_RGB

        Public texturePathName As String

        Public Sub New(ByVal name As String, ByRef matrix() As Single, ByVal xyz_uvCount As Integer, ByVal normalCount As Integer, ByVal triangleCount As Integer, ByRef xyz_uv() As TEST_XYZ_UV, ByRef normal() As TEST_NORMAL, ByRef triangle() As TEST_TRIANGLE3, ByVal uvFlag As Integer, ByVal dxfColor As Integer, ByVal rgb0 As TEST_RGB, ByVal rgb1 As TEST_RGB, ByVal rgb2 As TEST_RGB, ByVal rgb3 As TEST_RGB, ByVal texturePathName As String)
            Me.name = name
            ' Arrays are reference types, so this keeps the caller's array itself; later changes
            ' through either reference show in both.
            Me.matrix = matrix
            Me.xyz_uvCount = xyz_uvCount
            Me.normalCount = normalCount
            Me.triangleCount = triangleCount
            Me.xyz_uv = xyz_uv
            Me.normal = normal
            Me.triangle = triangle
            Me.uvFlag = uvFlag
            Me.dxfColor = dxfColor

            ' Colors are taken positionally: rgb0 ambient, rgb1 diffuse, rgb2 specular, rgb3
            ' emissive.
            Me.ambientRGB = rgb0
            Me.diffuseRGB = rgb1
            Me.specularRGB = rgb2
            Me.emissiveRGB = rgb3

            Me.texturePathName = texturePathName
        End Sub

    End Class

End Class

' Holds a triangle mesh as plain data objects: vertex positions, per-corner texture coordinates
' and normals, and material colours. TEST_3D_DATA1 bundles one mesh with its vertex array,
' triangle array, flags, colour and texture path. Triangles point at vertices by index into that
' xyz array rather than holding positions. No class here copies, checks or computes anything;
' constructors only store what they are given.
Option Strict Off
Option Explicit On

Partial Public Class CRedKnight

    Public Class TEST_XYZ

        Sub New(ByVal x As Single, ByVal y As Single, ByVal z As Single)
            Me.x = x
            Me.y = y
            Me.z = z
        End Sub

        Public x As Single
        Public y As Single
        Public z As Single
    End Class

    Public Class TEST_UV

        Sub New(ByVal u As Single, ByVal v As Single)
            Me.u = u
            Me.v = v
        End Sub

        Public u As Single
        Public v As Single
    End Class

    Public Class TEST_NORMAL

        Sub New(ByVal x As Single, ByVal y As Single, ByVal z As Single)
            Me.x = x
            Me.y = y
            Me.z = z
        End Sub

        Public x As Single
        Public y As Single
        Public z As Single
    End Class

    ''' <summary>
    ''' Each triangle has three corners, and index i in xyzIndex, uv and normal describes the same
    ''' corner, so these arrays must stay aligned.
    ''' </summary>
    Public Class TEST_TRIANGLE1
        Public xyzIndex() As Integer
        Public uv() As TEST_UV
        Public normal() As TEST_NORMAL
        Sub New(ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As Integer, _
                ByVal uv0 As TEST_UV, ByVal uv1 As TEST_UV, ByVal uv2 As TEST_UV, _
                ByVal n0 As TEST_NORMAL, ByVal n1 As TEST_NORMAL, ByVal n2 As TEST_NORMAL)

            ' ReDim with upper bound 2 gives three slots, 0 to 2, one per corner.
            ReDim xyzIndex(2)
            xyzIndex(0) = p0
            xyzIndex(1) = p1
            xyzIndex(2) = p2

            ReDim Me.uv(2)
            ' TEST_UV is a class, so the passed reference is stored; a TEST_UV shared by several
            ' triangles changes for all of them if edited.
            Me.uv(0) = uv0
            Me.uv(1) = uv1
            Me.uv(2) = uv2

            ReDim Me.normal(2)
            Me.normal(0) = n0
            Me.normal(1) = n1
            Me.normal(2) = n2
        End Sub
    End Class

    Public Class TEST_RGB

        Sub New(ByVal red As Single, ByVal green As Single, ByVal blue As Single)
            Me.red = red
            Me.green = green
            Me.blue = blue
        End Sub

        Public red As Single
        Public green As Single
        Public blue As Single
    End Class


    Public Class TEST_3D_DATA1
        ''' <summary>
        ''' The ByRef arrays are stored as references, so later edits to the caller's arrays show
        ''' through; the counts are not checked against the array lengths.
        ''' </summary>
        Sub New(ByVal name As String, ByVal xyzCount As Integer, ByVal triangleCount As Integer, _
                  ByRef xyz() As TEST_XYZ, ByRef triangle() As TEST_TRIANGLE1, _
                  ByVal uvFlag As Integer, ByVal normalFlag As Integer, ByVal dxfColor As Integer, _
                  ByVal rgb0 As TEST_RGB, ByVal rgb1 As TEST_RGB, ByVal rgb2 As TEST_RGB, _
                  ByVal rgb3 As TEST_RGB, ByVal texturePathName As String)
            Me.name = name
            Me.xyzCount = xyzCount
            Me.triangleCount = triangleCount
            Me.xyz = xyz
            Me.triangle = triangle
            Me.uvFlag = uvFlag
            Me.normalFlag = normalFlag
            Me.dxfColor = dxfColor
            ' The colours map by argument order: rgb0 ambient, rgb1 diffuse, rgb2 specular, rgb3
            ' emissive.
            ambientRGB = rgb0
            diffuseRGB = rgb1
            specularRGB = rgb2
            emissiveRGB = rgb3
            Me.texturePathName = texturePathName

        End Sub
        Public name As String
        Public xyzCount As Integer
        Public triangleCount As Integer
        Public xyz() As TEST_XYZ
        Public triangle() As TEST_TRIANGLE1
        ''' <summary>
        ''' Both flags are stored as given; nothing here checks them against whether triangles hold
        ''' uv or normal data.
        ''' </summary>
        Public uvFlag As Integer
        Public normalFlag As Integer
        Public dxfColor As Integer
        Public ambientRGB As TEST_RGB
        Public diffuseRGB As TEST_RGB
        Public specularRGB As TEST_RGB
        Public emissiveRGB As TEST_RGB
        Public texturePathName As String
    End Class
    
End Class

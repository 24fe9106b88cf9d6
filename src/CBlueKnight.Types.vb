' Plain data holders for a triangle mesh and its material, nested in CBlueKnight. TEST_3D_DATA3
' gathers arrays of combined position-and-texture-coordinate records, normal records and triangle
' records, along with counts, two integer flags, four colors and a texture path. Each
' TEST_TRIANGLE3 carries two sets of three integers next to those arrays. Every constructor only
' copies its arguments into public fields. None of them validates anything, and only the triangle
' allocates storage of its own.
Partial Public Class CBlueKnight

        '#########################
        '### TEST_XYZ_UV
        '###     x, y, z
        '###     u, v
        Public Class TEST_XYZ_UV
            ''' <summary>
            ''' One As clause in a VB declaration list gives all five fields the Single type, so
            ''' position and texture coordinates live together in one object.
            ''' </summary>
            Public x, y, z, u, v As Single
            Public Sub New(ByVal x As Single, ByVal y As Single, ByVal z As Single, ByVal u As Single, ByVal v As Single)
                Me.x = x : Me.y = y : Me.z = z : Me.u = u : Me.v = v
            End Sub
        End Class
        '#########################
        '### TEST_NORMAL
        '###     x, y, z
        Public Class TEST_NORMAL
            Public x, y, z As Single
            Public Sub New(ByVal x As Single, ByVal y As Single, ByVal z As Single)
                Me.x = x : Me.y = y : Me.z = z
            End Sub
        End Class
        '#########################
        '### TEST_TRIANGLE3
        '###     xyz_uvIndex()
        '###     normalIndex()
        Public Class TEST_TRIANGLE3
            ''' <summary>
            ''' A bound of 2 makes each array three elements long (indices 0 to 2), so p0..p2 and
            ''' n0..n2 fill them exactly. Each triangle allocates its own pair of arrays.
            ''' </summary>
            Public xyz_uvIndex(2) As Integer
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

        '#########################
        '### TEST_RGB
        '###     red, green, blue
        Public Class TEST_RGB
            ''' <summary>
            ''' The components are Single with no clamping, so whatever scale the caller uses passes
            ''' through unchanged.
            ''' </summary>
            Public red, green, blue As Single
            Public Sub New(ByVal red As Single, ByVal green As Single, ByVal blue As Single)
                Me.red = red : Me.green = green : Me.blue = blue
            End Sub
        End Class

        '#########################
        '### TEST_3D_DATA3
        '###     name
        '###     xyz_uvCount
        '###     normalCount
        '###     triangleCount
        '###     xyz_uv()
        '###     normal()
        '###     triangle()
        '###     uvFlag
        '###     dxfColor
        '###     ambientRGB
        '###     diffuseRGB
        '###     specularRGB
        '###     emissiveRGB
        '###     texturePathName
        Public Class TEST_3D_DATA3
            Public name As String
            ''' <summary>
            ''' The three counts are stored as given and never compared with the array lengths, so
            ''' callers must keep them consistent.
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
            Public Sub New( _
                    ByVal name As String, _
                    ByVal xyz_uvCount As Integer, _
                    ByVal normalCount As Integer, _
                    ByVal triangleCount As Integer, _
                    ByRef xyz_uv() As TEST_XYZ_UV, _
                    ByRef normal() As TEST_NORMAL, _
                    ByRef triangle() As TEST_TRIANGLE3, _
                    ByVal uvFlag As Integer, _
                    ByVal dxfColor As Integer, _
                    ByVal rgb0 As TEST_RGB, _
                    ByVal rgb1 As TEST_RGB, _
                    ByVal rgb2 As TEST_RGB, _
                    ByVal rgb3 As TEST_RGB, _
                    ByVal texturePathName As String)
                Me.name = name
                Me.xyz_uvCount = xyz_uvCount
                Me.normalCount = normalCount
                Me.triangleCount = triangleCount
                ' Arrays are reference types, so these fields share the caller's arrays rather
                ' than holding copies. A later element change made by either side is visible to
                ' both.
                Me.xyz_uv = xyz_uv
                Me.normal = normal
                Me.triangle = triangle
                Me.uvFlag = uvFlag
                Me.dxfColor = dxfColor
                ' The colors map by position: rgb0 is ambient, rgb1 diffuse, rgb2 specular and
                ' rgb3 emissive, so swapping arguments silently swaps material roles. The TEST_RGB
                ' objects are also shared by reference.
                Me.ambientRGB = rgb0
                Me.diffuseRGB = rgb1
                Me.specularRGB = rgb2
                Me.emissiveRGB = rgb3
                Me.texturePathName = texturePathName
            End Sub
        End Class
End Class

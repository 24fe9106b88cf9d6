' Nested classes of CGreenKnight that together describe one mesh: point positions, texture
' coordinates, normals, triangles that refer to those by index, and colour and texture settings.
' TEST_3D_DATA2 gathers the arrays, and each TEST_TRIANGLE2 holds indices into its xyz, uv and
' normal arrays. The constructors only copy their arguments and check nothing.
Option Strict Off
Option Explicit On

Partial Public Class CGreenKnight
	'Smaller versions of the structs only used to ship the
	'data over to the GS_proxy
	
	Public Class TEST_XYZ
		Public x As Single
		Public y As Single
		Public z As Single
		
		Public Sub New(ByVal x As Single, ByVal y As Single, ByVal z As Single)
			MyBase.New()
			Me.x = x
			Me.y = y
			Me.z = z
		End Sub


	End Class 
	
	Public Class TEST_UV
		Public u As Single
		Public v As Single
		
		Public Sub New(ByVal u As Single, ByVal v As Single)
			MyBase.New()
			Me.u = u
			Me.v = v
		End Sub


	End Class 
	
	Public Class TEST_NORMAL
		Public x As Single
		Public y As Single
		Public z As Single
		
		Public Sub New(ByVal x As Single, ByVal y As Single, ByVal z As Single)
			MyBase.New()
			Me.x = x
			Me.y = y
			Me.z = z
		End Sub


	End Class 
	
	'The 2 version adds _normalindex in each point
	Public Class TEST_TRIANGLE2
		''' <summary>
		''' Each array has upper bound 2, so it holds three elements, one per corner. Corner k uses
		''' xyzIndex(k), uvIndex(k) and normalIndex(k) together.
		''' </summary>
		Public xyzIndex(2) As Integer
		Public uvIndex(2) As Integer
		Public normalIndex(2) As Integer
		
		Public Sub New(ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As Integer, ByVal uv0 As Integer, ByVal uv1 As Integer, ByVal uv2 As Integer, ByVal n0 As Integer, ByVal n1 As Integer, ByVal n2 As Integer)
			MyBase.New()
			xyzIndex(0) = p0
			xyzIndex(1) = p1
			xyzIndex(2) = p2
			uvIndex(0) = uv0
			uvIndex(1) = uv1
			uvIndex(2) = uv2
			normalIndex(0) = n0
			normalIndex(1) = n1
			normalIndex(2) = n2
		End Sub


	End Class 
	
	
	Public Class TEST_RGB
		Public red As Single
		Public green As Single
		Public blue As Single
		
		Public Sub New(ByVal red As Single, ByVal green As Single, ByVal blue As Single)
			MyBase.New()
			Me.red = red
			Me.green = green
			Me.blue = blue
		End Sub
	End Class 
	
	Public Class TEST_3D_DATA2
		Public name As String
        ''' <summary>
        ''' The counts are stored apart from the arrays, and nothing compares them with the array
        ''' lengths, so callers must keep the two matched.
        ''' </summary>
        Public xyzCount, uvCount, normalCount, triangleCount As Integer
		Public xyz() As TEST_XYZ
		Public uv() As TEST_UV
		Public normal() As TEST_NORMAL
		Public triangle() As TEST_TRIANGLE2 'the 2 indicates normalindex added
		Public dxfColor As Integer
		Public ambientRGB As TEST_RGB
		Public diffuseRGB As TEST_RGB
		Public specularRGB As TEST_RGB
		Public emissiveRGB As TEST_RGB
		Public texturePathName As String

		''' <summary>
		''' The arrays are passed ByRef, but only their references are stored. The object therefore
		''' shares the caller's arrays, and later element changes show through. rgb0 to rgb3 map in
		''' order to ambient, diffuse, specular and emissive.
		''' </summary>
		Public Sub New(ByVal name As String, ByVal xyzCount As Integer, ByVal uvCount As Integer, ByVal normalCount As Integer, ByVal triangleCount As Integer, ByRef xyz() As TEST_XYZ, ByRef uv() As TEST_UV, ByRef normal() As TEST_NORMAL, ByRef triangle() As TEST_TRIANGLE2, ByVal dxfColor As Integer, ByVal rgb0 As TEST_RGB, ByVal rgb1 As TEST_RGB, ByVal rgb2 As TEST_RGB, ByVal rgb3 As TEST_RGB, ByVal texturePathName As String)
			MyBase.New()
			Me.name = name
			Me.xyzCount = xyzCount
			Me.uvCount = uvCount
			Me.normalCount = normalCount
			Me.triangleCount = triangleCount
			Me.xyz = xyz
			Me.uv = uv
			Me.normal = normal
			Me.triangle = triangle
			Me.dxfColor = dxfColor
			Me.ambientRGB = rgb0
			Me.diffuseRGB = rgb1
			Me.specularRGB = rgb2
			Me.emissiveRGB = rgb3
			Me.texturePathName = texturePathName
		End Sub
		

		
	End Class
	
	End Class

' Holds public arrays of material, xyz, uv, normal and triangle4 records, with integer count
' fields that nothing here ties to the array lengths.
Partial Public Class CGreenMonk
    Public materialCount As Integer
    Public xyzCount As Integer
    Public uvCount As Integer
    Public vnormCount As Integer
    Public triangleCount As Integer
    Public dataMaterial() As TEST_MATERIAL
    Public xyz() As TEST_XYZ
    Public uv() As TEST_UV
    Public normal() As TEST_NORMAL
    Public triangle4() As TEST_TRIANGLE4
End Class

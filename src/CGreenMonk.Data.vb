Partial Public Class CGreenMonk

    ''' <summary>
    ''' No monk data exists, so the green monk is a blank placeholder: a tetrahedron whose faces use
    ''' three materials (two of them share a texture, Robe has none). The routine loads the mesh
    ''' into material 2, so Head's layer takes the mesh before the faces are divided.
    ''' </summary>
    Public Sub New()
        Dim black As New TEST_RGB(0, 0, 0)
        dataMaterial = New TEST_MATERIAL() {New TEST_MATERIAL("Skin", 0, black, New TEST_RGB(1, 0.8, 0.6), black, black, "D:\\Obj0\\GreenMonk.bmp"), _
                                            New TEST_MATERIAL("Robe", 0, black, New TEST_RGB(0, 0.5, 0), black, black, ""), _
                                            New TEST_MATERIAL("Head", 0, black, New TEST_RGB(1, 0.8, 0.6), black, black, "D:\\Obj0\\GreenMonk.bmp")}
        ' Corner k of the tetrahedron has uv k and normal k; the faces wind outwards.
        xyz = New TEST_XYZ() {New TEST_XYZ(1, 1, 1), New TEST_XYZ(1, -1, -1), New TEST_XYZ(-1, 1, -1), New TEST_XYZ(-1, -1, 1)}
        uv = New TEST_UV() {New TEST_UV(1, 1), New TEST_UV(1, 0), New TEST_UV(0, 1), New TEST_UV(0, 0)}
        normal = New TEST_NORMAL() {New TEST_NORMAL(0.57735, 0.57735, 0.57735), New TEST_NORMAL(0.57735, -0.57735, -0.57735), New TEST_NORMAL(-0.57735, 0.57735, -0.57735), New TEST_NORMAL(-0.57735, -0.57735, 0.57735)}
        triangle4 = New TEST_TRIANGLE4() {New TEST_TRIANGLE4(0, 1, 2, 0, 1, 2, 0, 1, 2, 0), New TEST_TRIANGLE4(0, 3, 1, 0, 3, 1, 0, 3, 1, 1), _
                                          New TEST_TRIANGLE4(0, 2, 3, 0, 2, 3, 0, 2, 3, 2), New TEST_TRIANGLE4(1, 3, 2, 1, 3, 2, 1, 3, 2, 2)}
        materialCount = 3
        xyzCount = 4
        uvCount = 4
        vnormCount = 4
        triangleCount = 4
    End Sub

End Class

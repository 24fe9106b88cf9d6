Partial Public Class CBlueMonk

    ''' <summary>
    ''' No monk data exists, so the blue monk is a blank placeholder of two parts sharing one
    ''' tetrahedron: the body with no matrix, normals, uv or texture, and the head, drawn by its
    ''' matrix at half size one unit higher (translation in elements 12 to 14), with normals, uv
    ''' and a texture.
    ''' </summary>
    Public Sub New()
        xyz_uv_body = New TEST_XYZ_UV() {New TEST_XYZ_UV(1, 1, 1, 1, 1), New TEST_XYZ_UV(1, -1, -1, 1, 0), New TEST_XYZ_UV(-1, 1, -1, 0, 1), New TEST_XYZ_UV(-1, -1, 1, 0, 0)}
        triangle3_body = New TEST_TRIANGLE3() {New TEST_TRIANGLE3(0, 1, 2, 0, 1, 2), New TEST_TRIANGLE3(0, 3, 1, 0, 3, 1), New TEST_TRIANGLE3(0, 2, 3, 0, 2, 3), New TEST_TRIANGLE3(1, 3, 2, 1, 3, 2)}
        matrix_head = New Single() {0.5, 0, 0, 0, 0, 0.5, 0, 0, 0, 0, 0.5, 0, 0, 0, 1, 1}
        xyz_uv_head = xyz_uv_body
        normal_head = New TEST_NORMAL() {New TEST_NORMAL(0.57735, 0.57735, 0.57735), New TEST_NORMAL(0.57735, -0.57735, -0.57735), New TEST_NORMAL(-0.57735, 0.57735, -0.57735), New TEST_NORMAL(-0.57735, -0.57735, 0.57735)}
        triangle3_head = triangle3_body
        Dim black As New TEST_RGB(0, 0, 0)
        data4 = New TEST_3D_DATA4() {New TEST_3D_DATA4("body", matrix_body, 4, 0, 4, xyz_uv_body, normal_body, triangle3_body, 0, 5, black, New TEST_RGB(0, 0, 1), black, black, ""), _
                                     New TEST_3D_DATA4("head", matrix_head, 4, 4, 4, xyz_uv_head, normal_head, triangle3_head, 1, 31, black, New TEST_RGB(1, 0.8, 0.6), black, black, "D:\\Obj0\\BlueMonk.bmp")}
        layerCount = 2
    End Sub

End Class

' Holds mesh data as public fields: eleven named groups, each pairing a Single array with arrays
' of TEST_XYZ_UV, TEST_NORMAL and TEST_TRIANGLE3 entries, plus a layer count and one TEST_3D_DATA4
' array. Every array is declared without bounds, so it stays Nothing until something assigns it,
' and callers share each array by reference.
Partial Public Class CBlueMonk

    ''' <summary>
    ''' An Integer field, so it is zero until assigned.
    ''' </summary>
    Public layerCount As Integer

    ''' <summary>
    ''' Each group repeats this four-field pattern under its own suffix, so adding a group means
    ''' declaring all four arrays with the new suffix.
    ''' </summary>
    Public matrix_body() As Single
    Public xyz_uv_body() As TEST_XYZ_UV
    Public normal_body() As TEST_NORMAL
    Public triangle3_body() As TEST_TRIANGLE3

    Public matrix_head() As Single
    Public xyz_uv_head() As TEST_XYZ_UV
    Public normal_head() As TEST_NORMAL
    Public triangle3_head() As TEST_TRIANGLE3

    Public matrix_hood() As Single
    Public xyz_uv_hood() As TEST_XYZ_UV
    Public normal_hood() As TEST_NORMAL
    Public triangle3_hood() As TEST_TRIANGLE3

    Public matrix_Rhand() As Single
    Public xyz_uv_Rhand() As TEST_XYZ_UV
    Public normal_Rhand() As TEST_NORMAL
    Public triangle3_Rhand() As TEST_TRIANGLE3

    Public matrix_Lhand() As Single
    Public xyz_uv_Lhand() As TEST_XYZ_UV
    Public normal_Lhand() As TEST_NORMAL
    Public triangle3_Lhand() As TEST_TRIANGLE3

    Public matrix_Llower_arm() As Single
    Public xyz_uv_Llower_arm() As TEST_XYZ_UV
    Public normal_Llower_arm() As TEST_NORMAL
    Public triangle3_Llower_arm() As TEST_TRIANGLE3

    Public matrix_Rlower_arm() As Single
    Public xyz_uv_Rlower_arm() As TEST_XYZ_UV
    Public normal_Rlower_arm() As TEST_NORMAL
    Public triangle3_Rlower_arm() As TEST_TRIANGLE3

    Public matrix_rope_belt() As Single
    Public xyz_uv_rope_belt() As TEST_XYZ_UV
    Public normal_rope_belt() As TEST_NORMAL
    Public triangle3_rope_belt() As TEST_TRIANGLE3

    Public matrix_Lupper_arm() As Single
    Public xyz_uv_Lupper_arm() As TEST_XYZ_UV
    Public normal_Lupper_arm() As TEST_NORMAL
    Public triangle3_Lupper_arm() As TEST_TRIANGLE3

    Public matrix_Rupper_arm() As Single
    Public xyz_uv_Rupper_arm() As TEST_XYZ_UV
    Public normal_Rupper_arm() As TEST_NORMAL
    Public triangle3_Rupper_arm() As TEST_TRIANGLE3

    Public matrix_shawl() As Single
    Public xyz_uv_shawl() As TEST_XYZ_UV
    Public normal_shawl() As TEST_NORMAL
    Public triangle3_shawl() As TEST_TRIANGLE3

    ''' <summary>
    ''' The only array outside the suffixed groups; like the others it is Nothing until assigned.
    ''' </summary>
    Public data4() As TEST_3D_DATA4

End Class

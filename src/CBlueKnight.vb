' Holds per-part mesh storage as public array fields and contains no logic of its own. There are
' 24 named parts. Each part has three arrays, of TEST_XYZ_UV, TEST_NORMAL and TEST_TRIANGLE3
' records, and one further TEST_3D_DATA3 array, data3, makes 73 fields in all. Every array is
' declared without a size, so each field is Nothing until something assigns it, and callers must
' check for that before reading Length or indexing. Because the fields are public and writable,
' any caller can replace an array. Being Partial, the class can gain members from other
' declarations with the same name.
Public Partial Class CBlueKnight

    Public xyz_uv_Head() As _
        TEST_XYZ_UV

    Public normal_Head() As _
        TEST_NORMAL

    Public triangle3_Head() As _
        TEST_TRIANGLE3

    Public xyz_uv_Head_1() As _
        TEST_XYZ_UV

    Public normal_Head_1() As _
        TEST_NORMAL

    Public triangle3_Head_1() As _
        TEST_TRIANGLE3

    Public xyz_uv_Head_2() As _
        TEST_XYZ_UV

    Public normal_Head_2() As _
        TEST_NORMAL

    Public triangle3_Head_2() As _
        TEST_TRIANGLE3

    Public xyz_uv_L_Fingers() As _
        TEST_XYZ_UV

    Public normal_L_Fingers() As _
        TEST_NORMAL

    Public triangle3_L_Fingers() As _
        TEST_TRIANGLE3

    Public xyz_uv_L_Foot() As _
        TEST_XYZ_UV

    Public normal_L_Foot() As _
        TEST_NORMAL

    Public triangle3_L_Foot() As _
        TEST_TRIANGLE3

    Public xyz_uv_L_Hand() As _
        TEST_XYZ_UV

    Public normal_L_Hand() As _
        TEST_NORMAL

    Public triangle3_L_Hand() As _
        TEST_TRIANGLE3

    Public xyz_uv_LL_Arm() As _
        TEST_XYZ_UV

    Public normal_LL_Arm() As _
        TEST_NORMAL

    Public triangle3_LL_Arm() As _
        TEST_TRIANGLE3

    Public xyz_uv_LL_Leg() As _
        TEST_XYZ_UV

    Public normal_LL_Leg() As _
        TEST_NORMAL

    Public triangle3_LL_Leg() As _
        TEST_TRIANGLE3

    Public xyz_uv_Ll_leg_1() As _
        TEST_XYZ_UV

    Public normal_Ll_leg_1() As _
        TEST_NORMAL

    Public triangle3_Ll_leg_1() As _
        TEST_TRIANGLE3

    Public xyz_uv_LU_Arm() As _
        TEST_XYZ_UV

    Public normal_LU_Arm() As _
        TEST_NORMAL

    Public triangle3_LU_Arm() As _
        TEST_TRIANGLE3

    Public xyz_uv_LU_Leg() As _
        TEST_XYZ_UV

    Public normal_LU_Leg() As _
        TEST_NORMAL

    Public triangle3_LU_Leg() As _
        TEST_TRIANGLE3

    Public xyz_uv_Obj() As _
        TEST_XYZ_UV

    Public normal_Obj() As _
        TEST_NORMAL

    Public triangle3_Obj() As _
        TEST_TRIANGLE3

    Public xyz_uv_Obj_1() As _
        TEST_XYZ_UV

    Public normal_Obj_1() As _
        TEST_NORMAL

    Public triangle3_Obj_1() As _
        TEST_TRIANGLE3

    Public xyz_uv_Obj_2() As _
        TEST_XYZ_UV

    Public normal_Obj_2() As _
        TEST_NORMAL

    Public triangle3_Obj_2() As _
        TEST_TRIANGLE3

    Public xyz_uv_Pelvis() As _
        TEST_XYZ_UV

    Public normal_Pelvis() As _
        TEST_NORMAL

    Public triangle3_Pelvis() As _
        TEST_TRIANGLE3

    Public xyz_uv_Pelvis_1() As _
        TEST_XYZ_UV

    Public normal_Pelvis_1() As _
        TEST_NORMAL

    Public triangle3_Pelvis_1() As _
        TEST_TRIANGLE3

    Public xyz_uv_R_Foot() As _
        TEST_XYZ_UV

    Public normal_R_Foot() As _
        TEST_NORMAL

    Public triangle3_R_Foot() As _
        TEST_TRIANGLE3

    Public xyz_uv_R_Hand() As _
        TEST_XYZ_UV

    Public normal_R_Hand() As _
        TEST_NORMAL

    Public triangle3_R_Hand() As _
        TEST_TRIANGLE3

    Public xyz_uv_RL_Arm() As _
        TEST_XYZ_UV

    Public normal_RL_Arm() As _
        TEST_NORMAL

    Public triangle3_RL_Arm() As _
        TEST_TRIANGLE3

    Public xyz_uv_RL_Leg() As _
        TEST_XYZ_UV

    Public normal_RL_Leg() As _
        TEST_NORMAL

    Public triangle3_RL_Leg() As _
        TEST_TRIANGLE3

    Public xyz_uv_Rl_leg_1() As _
        TEST_XYZ_UV

    Public normal_Rl_leg_1() As _
        TEST_NORMAL

    Public triangle3_Rl_leg_1() As _
        TEST_TRIANGLE3

    Public xyz_uv_RU_Arm() As _
        TEST_XYZ_UV

    Public normal_RU_Arm() As _
        TEST_NORMAL

    Public triangle3_RU_Arm() As _
        TEST_TRIANGLE3

    Public xyz_uv_RU_Leg() As _
        TEST_XYZ_UV

    Public normal_RU_Leg() As _
        TEST_NORMAL

    Public triangle3_RU_Leg() As _
        TEST_TRIANGLE3

    Public xyz_uv_Torso() As _
        TEST_XYZ_UV

    Public normal_Torso() As _
        TEST_NORMAL

    Public triangle3_Torso() As _
        TEST_TRIANGLE3

    Public data3() As TEST_3D_DATA3
End Class

' Holds the mesh data of one model as public array fields, grouped by body part (head, hands,
' fingers, arms, legs, feet, pelvis, torso and three Obj parts). Each part has a TEST_XYZ array, a
' TEST_NORMAL array and a TEST_TRIANGLE2 array, and some parts also have a TEST_UV array. The
' class is Partial, so these fields join any other declarations of CGreenKnight into one type. No
' methods are declared here, so every array is filled and read from outside these declarations.
Partial Public Class CGreenKnight
    '   [LAYER]

    '   [XYZ]
    Public xyz_Head() As TEST_XYZ
    ''' <summary>
    ''' Only Head, L_Fingers, the hand and arm parts, Pelvis, Pelvis_1 and Torso declare a TEST_UV
    ''' array, so code that walks every part must not expect a uv field for the others.
    ''' </summary>
    Public uv_Head() As TEST_UV
    Public normal_Head() As TEST_NORMAL
    Public triangle2_Head() As TEST_TRIANGLE2

    ''' <summary>
    ''' Arrays declared with empty parentheses stay Nothing until something assigns them, so reading
    ''' their length or calling UBound before then raises an exception.
    ''' </summary>
    Public xyz_Head_1() As TEST_XYZ
    Public normal_Head_1() As TEST_NORMAL
    Public triangle2_Head_1() As TEST_TRIANGLE2

    Public xyz_Head_2() As TEST_XYZ
    Public normal_Head_2() As TEST_NORMAL
    Public triangle2_Head_2() As TEST_TRIANGLE2

    Public xyz_L_Fingers() As TEST_XYZ
    Public uv_L_Fingers() As TEST_UV
    Public normal_L_Fingers() As TEST_NORMAL
    Public triangle2_L_Fingers() As TEST_TRIANGLE2

    Public xyz_L_Foot() As TEST_XYZ
    Public normal_L_Foot() As TEST_NORMAL
    Public triangle2_L_Foot() As TEST_TRIANGLE2

    Public xyz_L_Hand() As TEST_XYZ
    Public uv_L_Hand() As TEST_UV
    Public normal_L_Hand() As TEST_NORMAL
    Public triangle2_L_Hand() As TEST_TRIANGLE2

    Public xyz_LL_Arm() As TEST_XYZ
    Public uv_LL_Arm() As TEST_UV
    Public normal_LL_Arm() As TEST_NORMAL
    Public triangle2_LL_Arm() As TEST_TRIANGLE2

    Public xyz_LL_Leg() As TEST_XYZ
    Public normal_LL_Leg() As TEST_NORMAL
    Public triangle2_LL_Leg() As TEST_TRIANGLE2

    Public xyz_Ll_leg_1() As TEST_XYZ
    Public normal_Ll_leg_1() As TEST_NORMAL
    Public triangle2_Ll_leg_1() As TEST_TRIANGLE2

    Public xyz_LU_Arm() As TEST_XYZ
    Public uv_LU_Arm() As TEST_UV
    Public normal_LU_Arm() As TEST_NORMAL
    Public triangle2_LU_Arm() As TEST_TRIANGLE2

    Public xyz_LU_Leg() As TEST_XYZ
    Public normal_LU_Leg() As TEST_NORMAL
    Public triangle2_LU_Leg() As TEST_TRIANGLE2

    Public xyz_Obj() As TEST_XYZ
    Public normal_Obj() As TEST_NORMAL
    Public triangle2_Obj() As TEST_TRIANGLE2

    Public xyz_Obj_1() As TEST_XYZ
    Public normal_Obj_1() As TEST_NORMAL
    Public triangle2_Obj_1() As TEST_TRIANGLE2

    Public xyz_Obj_2() As TEST_XYZ
    Public normal_Obj_2() As TEST_NORMAL
    Public triangle2_Obj_2() As TEST_TRIANGLE2

    Public xyz_Pelvis() As TEST_XYZ
    Public uv_Pelvis() As TEST_UV
    Public normal_Pelvis() As TEST_NORMAL
    Public triangle2_Pelvis() As TEST_TRIANGLE2

    Public xyz_Pelvis_1() As TEST_XYZ
    Public uv_Pelvis_1() As TEST_UV
    Public normal_Pelvis_1() As TEST_NORMAL
    Public triangle2_Pelvis_1() As TEST_TRIANGLE2

    Public xyz_R_Foot() As TEST_XYZ
    Public normal_R_Foot() As TEST_NORMAL
    Public triangle2_R_Foot() As TEST_TRIANGLE2

    Public xyz_R_Hand() As TEST_XYZ
    Public uv_R_Hand() As TEST_UV
    Public normal_R_Hand() As TEST_NORMAL
    Public triangle2_R_Hand() As TEST_TRIANGLE2

    Public xyz_RL_Arm() As TEST_XYZ
    Public uv_RL_Arm() As TEST_UV
    Public normal_RL_Arm() As TEST_NORMAL
    Public triangle2_RL_Arm() As TEST_TRIANGLE2

    Public xyz_RL_Leg() As TEST_XYZ
    Public normal_RL_Leg() As TEST_NORMAL
    Public triangle2_RL_Leg() As TEST_TRIANGLE2

    Public xyz_Rl_leg_1() As TEST_XYZ
    Public normal_Rl_leg_1() As TEST_NORMAL
    Public triangle2_Rl_leg_1() As TEST_TRIANGLE2

    Public xyz_RU_Arm() As TEST_XYZ
    Public uv_RU_Arm() As TEST_UV
    Public normal_RU_Arm() As TEST_NORMAL
    Public triangle2_RU_Arm() As TEST_TRIANGLE2

    Public xyz_RU_Leg() As TEST_XYZ
    Public normal_RU_Leg() As TEST_NORMAL
    Public triangle2_RU_Leg() As TEST_TRIANGLE2

    ''' <summary>
    ''' Each part's arrays are separate fields, so nothing in this declaration keeps a part's xyz,
    ''' normal, uv and triangle arrays in step.
    ''' </summary>
    Public xyz_Torso() As TEST_XYZ
    Public uv_Torso() As TEST_UV
    Public normal_Torso() As TEST_NORMAL
    Public triangle2_Torso() As TEST_TRIANGLE2

    '   [3D DATA2]
    Public data2() As TEST_3D_DATA2

End Class

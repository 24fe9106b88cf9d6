' Holds mesh data as public arrays, one group per body part: positions, normals and triangle
' lists, plus texture coordinates for the head, arms, fingers, hands, pelvis and torso. The class
' runs no code, so whatever fills these arrays decides their sizes and how they match.
Partial Public Class CMultiMatKnight
    ''' <summary>
    ''' materialCount and dataMaterial are separate fields, so nothing here keeps the count equal to
    ''' the array's length.
    ''' </summary>
    Public materialCount As Integer
    Public layerCount As Integer
    Public dataMaterial() As TEST_MATERIAL
    Public xyz_Head() As TEST_XYZ
    Public uv_Head() As TEST_UV
    Public normal_Head() As TEST_NORMAL
    ''' <summary>
    ''' Array fields start as Nothing until assigned, so reading Length before they are filled
    ''' throws.
    ''' </summary>
    Public triangle4_Head() As TEST_TRIANGLE4


    Public xyz_LL_Arm() As TEST_XYZ
    Public uv_LL_Arm() As TEST_UV
    Public normal_LL_Arm() As TEST_NORMAL
    Public triangle4_LL_Arm() As TEST_TRIANGLE4

    ''' <summary>
    ''' This group, like the other leg, foot and Obj groups, has no uv array, so code written for a
    ''' textured part cannot be reused on them unchanged.
    ''' </summary>
    Public xyz_LL_Leg() As TEST_XYZ
    Public normal_LL_Leg() As TEST_NORMAL
    Public triangle4_LL_Leg() As TEST_TRIANGLE4


    Public xyz_LU_Arm() As TEST_XYZ
    Public uv_LU_Arm() As TEST_UV
    Public normal_LU_Arm() As TEST_NORMAL
    Public triangle4_LU_Arm() As TEST_TRIANGLE4

    Public xyz_LU_Leg() As TEST_XYZ
    Public normal_LU_Leg() As TEST_NORMAL
    Public triangle4_LU_Leg() As TEST_TRIANGLE4


    Public xyz_L_Fingers() As TEST_XYZ
    Public uv_L_Fingers() As TEST_UV
    Public normal_L_Fingers() As TEST_NORMAL
    Public triangle4_L_Fingers() As TEST_TRIANGLE4

    Public xyz_L_Foot() As TEST_XYZ
    Public normal_L_Foot() As TEST_NORMAL
    Public triangle4_L_Foot() As TEST_TRIANGLE4

    Public xyz_L_Hand() As TEST_XYZ
    Public uv_L_Hand() As TEST_UV
    Public normal_L_Hand() As TEST_NORMAL
    Public triangle4_L_Hand() As TEST_TRIANGLE4

    Public xyz_Obj() As TEST_XYZ
    Public normal_Obj() As TEST_NORMAL
    Public triangle4_Obj() As TEST_TRIANGLE4

    Public xyz_Pelvis() As TEST_XYZ
    Public uv_Pelvis() As TEST_UV
    Public normal_Pelvis() As TEST_NORMAL
    Public triangle4_Pelvis() As TEST_TRIANGLE4


    Public xyz_RL_Arm() As TEST_XYZ
    Public uv_RL_Arm() As TEST_UV
    Public normal_RL_Arm() As TEST_NORMAL
    Public triangle4_RL_Arm() As TEST_TRIANGLE4

    Public xyz_RL_Leg() As TEST_XYZ
    Public normal_RL_Leg() As TEST_NORMAL
    Public triangle4_RL_Leg() As TEST_TRIANGLE4

    Public xyz_RU_Arm() As TEST_XYZ
    Public uv_RU_Arm() As TEST_UV
    Public normal_RU_Arm() As TEST_NORMAL
    Public triangle4_RU_Arm() As TEST_TRIANGLE4

    Public xyz_RU_Leg() As TEST_XYZ
    Public normal_RU_Leg() As TEST_NORMAL
    Public triangle4_RU_Leg() As TEST_TRIANGLE4


    Public xyz_R_Foot() As TEST_XYZ
    Public normal_R_Foot() As TEST_NORMAL
    Public triangle4_R_Foot() As TEST_TRIANGLE4

    Public xyz_R_Hand() As TEST_XYZ
    Public uv_R_Hand() As TEST_UV
    Public normal_R_Hand() As TEST_NORMAL
    Public triangle4_R_Hand() As TEST_TRIANGLE4

    Public xyz_Torso() As TEST_XYZ
    Public uv_Torso() As TEST_UV
    Public normal_Torso() As TEST_NORMAL
    Public triangle4_Torso() As TEST_TRIANGLE4

    ''' <summary>
    ''' data5 is one array for the whole class, not one per part like the groups above.
    ''' </summary>
    Public data5() As TEST_3D_DATA5


End Class

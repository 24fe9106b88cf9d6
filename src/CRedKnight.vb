Option Strict Off
Option Explicit On

Partial Public Class CRedKnight
	''' <summary>
	''' Each array field below is Nothing until it is assigned or sized.
	''' </summary>
	Public layerCount As Integer
	''' <summary>
	''' The fields come in pairs: a TEST_XYZ array, then a TEST_TRIANGLE1 array with the same
	''' suffix. The class keeps no link between the two or between their lengths, so code that
	''' resizes one must handle the other itself.
	''' </summary>
	Public xyz_Head() As TEST_XYZ
	Public triangle1_Head() As TEST_TRIANGLE1
	Public xyz_Head_1() As TEST_XYZ
	Public triangle1_Head_1() As TEST_TRIANGLE1
	Public xyz_Head_2() As TEST_XYZ
	Public triangle1_Head_2() As TEST_TRIANGLE1
	Public xyz_L_Fingers() As TEST_XYZ
	Public triangle1_L_Fingers() As TEST_TRIANGLE1
	Public xyz_L_Foot() As TEST_XYZ
	Public triangle1_L_Foot() As TEST_TRIANGLE1
	Public xyz_L_Hand() As TEST_XYZ
	Public triangle1_L_Hand() As TEST_TRIANGLE1
	Public xyz_LL_Arm() As TEST_XYZ
	Public triangle1_LL_Arm() As TEST_TRIANGLE1
	''' <summary>
	''' Visual Basic ignores case in names, so this pair and the Ll_leg_1 pair differ only by the _1
	''' suffix. A new field named xyz_ll_leg would clash with this one.
	''' </summary>
	Public xyz_LL_Leg() As TEST_XYZ
	Public triangle1_LL_Leg() As TEST_TRIANGLE1
	Public xyz_Ll_leg_1() As TEST_XYZ
	Public triangle1_Ll_leg_1() As TEST_TRIANGLE1
	Public xyz_LU_Arm() As TEST_XYZ
	Public triangle1_LU_Arm() As TEST_TRIANGLE1
	Public xyz_LU_Leg() As TEST_XYZ
	Public triangle1_LU_Leg() As TEST_TRIANGLE1
	Public xyz_Obj() As TEST_XYZ
	Public triangle1_Obj() As TEST_TRIANGLE1
	Public xyz_Obj_1() As TEST_XYZ
	Public triangle1_Obj_1() As TEST_TRIANGLE1
	Public xyz_Obj_2() As TEST_XYZ
	Public triangle1_Obj_2() As TEST_TRIANGLE1
	Public xyz_Pelvis() As TEST_XYZ
	Public triangle1_Pelvis() As TEST_TRIANGLE1
	Public xyz_Pelvis_1() As TEST_XYZ
	Public triangle1_Pelvis_1() As TEST_TRIANGLE1
	Public xyz_R_Foot() As TEST_XYZ
	Public triangle1_R_Foot() As TEST_TRIANGLE1
	Public xyz_R_Hand() As TEST_XYZ
	Public triangle1_R_Hand() As TEST_TRIANGLE1
	Public xyz_RL_Arm() As TEST_XYZ
	Public triangle1_RL_Arm() As TEST_TRIANGLE1
	Public xyz_RL_Leg() As TEST_XYZ
	Public triangle1_RL_Leg() As TEST_TRIANGLE1
	Public xyz_Rl_leg_1() As TEST_XYZ
	Public triangle1_Rl_leg_1() As TEST_TRIANGLE1
	Public xyz_RU_Arm() As TEST_XYZ
	Public triangle1_RU_Arm() As TEST_TRIANGLE1
	Public xyz_RU_Leg() As TEST_XYZ
	Public triangle1_RU_Leg() As TEST_TRIANGLE1
	Public xyz_Torso() As TEST_XYZ
	Public triangle1_Torso() As TEST_TRIANGLE1
	''' <summary>
	''' This field stands apart from the pairs above. Assigning it to another variable shares the
	''' same array rather than copying its elements.
	''' </summary>
	Public data1() As TEST_3D_DATA1
End Class

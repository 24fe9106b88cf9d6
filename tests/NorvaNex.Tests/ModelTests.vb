' The four test models built at run time (red knight, multi-material knight, green and blue monk):
' each Transfer-tab button sends its layers, read back on the layer page (Select First/Next Layer).
Public Class ModelTests

    ''' <summary>Clicks a Transfer-tab button, then walks the layer page; gives "name
    ''' triangles" for each layer.</summary>
    Private Function SendAndListLayers(ByVal f As NorvaNex.Form1, ByVal button As Button) As List(Of String)
        Press(button)
        Return Layers(f).Select(Function(l) l.Split(" "c)(0) & " " & l.Split(" "c)(2)).ToList()
    End Function

    Private Function Calls(ByVal name As String) As List(Of String)
        Return TraceLines().Where(Function(l) l.StartsWith("At3d_" & name & " ")).ToList()
    End Function

    <Fact>
    Public Sub RedKnightSendsTheGreenKnightsLayersWithRedTextures()
        Dim f = ShowForm()
        Dim green = SendAndListLayers(f, f.TransferGreenKnight)
        ClearTrace()
        Dim red = SendAndListLayers(f, f.TransferRedKnight)
        Assert.Equal(24, red.Count)
        Assert.Equal(green, red)
        Assert.Equal(11, Calls("SetTextureName").Count)
        Assert.All(Calls("SetTextureName"), Sub(l) Assert.Matches("Red(Helm|Chrome|Chain)\.bmp", l))
        Assert.Equal(360, Calls("SetUV_Face").Count)
        Assert.Equal(646, Calls("SetVertNorm_Face").Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub MultiMatKnightSplitsItsSeventeenPartsIntoOneLayerAMaterial()
        Dim f = ShowForm()
        Dim layers = SendAndListLayers(f, f.TransferMultiMatKnight)
        Assert.Equal("Head_Mat_0 6,Head_Mat_1 26,Head_Mat_2 12,L_Fingers 24,L_Foot 24,L_Hand 32,LL_Arm 30,LL_Leg_Mat_4 24," & _
                     "LL_Leg_Mat_7 12,LU_Arm 50,LU_Leg 24,Obj_Mat_8 8,Obj_Mat_9 14,Obj_Mat_10 58,Pelvis 36,R_Foot 24,R_Hand 32," & _
                     "RL_Arm 30,RL_Leg_Mat_4 24,RL_Leg_Mat_7 12,RU_Arm 50,RU_Leg 24,Torso 70", String.Join(",", layers))
        ' Layers without a texture lose the uv they got in the one mesh; the parents follow the body.
        Assert.Equal(13, Calls("Remove_UV_Coordinates").Count)
        Assert.Contains(Calls("Remove_UV_Coordinates"), Function(l) l.Contains("""Head_Mat_1"""))
        Assert.DoesNotContain(Calls("Remove_UV_Coordinates"), Function(l) l.Contains("""Head_Mat_0"""))
        Assert.Contains(Calls("SetLayerParent"), Function(l) l.Contains("""L_Foot"" ""LL_Leg_Mat_4"""))
        f.Close()
    End Sub

    <Fact>
    Public Sub GreenMonkDividesItsMeshIntoThreeMaterials()
        Dim f = ShowForm()
        Assert.Equal({"Skin 1", "Robe 1", "Head 2"}, SendAndListLayers(f, f.TransferGreenMonk))
        Assert.Equal(1, Calls("Remove_UV_Coordinates").Count)
        Assert.Contains("""Robe""", Calls("Remove_UV_Coordinates")(0))
        f.Close()
    End Sub

    <Fact>
    Public Sub BlueMonkSendsAPlainBodyAndATexturedHeadWithAMatrix()
        Dim f = ShowForm()
        Assert.Equal({"body 4", "head 4"}, SendAndListLayers(f, f.TransferBlueMonk))
        Assert.Single(Calls("SetLayerTransform"))
        Assert.All(Calls("SetLayerTransform").Concat(Calls("SetUV_Face")).Concat(Calls("SetTextureName")), Sub(l) Assert.Contains("""head""", l))
        Assert.Equal(4, Calls("SetUV_Face").Count)
        f.Close()
    End Sub

End Class

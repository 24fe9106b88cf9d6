' Event handlers for one form: they fill and clear the default-material boxes, start data
' transfers, set output and texture options, browse a DEM (digital elevation model) height grid,
' and run the vertex editor. Most handlers either copy a control's state into a field of at3dData,
' or call an at3dData method or an At3d_ routine. Several toggles also send their new value
' through At3d_WriteFlag under a fixed numeric id, so the field and the written flag change
' together. The colour helpers share the form fields redValue, greenValue and blueValue. The DEM
' handlers share the grid size and scroll offsets in at3dData, and GetDemInfo_Click sets these
' before scrolling or pointer readouts mean anything.
Imports System
Imports System.Collections 'for reading/writing ascii file
Imports System.Drawing 'for brushes
Imports System.Drawing.Color 'for transparent colors
Imports System.ComponentModel 'for resize callbacks
Imports System.Windows.Forms 'for progress bar and tabcontrol
Imports System.Windows.Forms.TabControl
Imports Microsoft.VisualBasic 'used to reference file vbi

Partial Public Class Form1 : Inherits System.Windows.Forms.Form

#Region " Default Form1 text "

    ''' <summary>
    ''' at3dData.GetDefaultMaterials runs first, so every default read below is already up to date.
    ''' Each number goes into a text box through Visual Basic's implicit number-to-string
    ''' conversion. ClearDefaultMaterials_Click empties exactly this set of boxes, so a box added
    ''' here should be added there as well.
    ''' </summary>
    Private Sub GetDefaultMaterials_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetDefaultMaterials.Click
        at3dData.GetDefaultMaterials()

        Ambient1.Text = at3dData.defaultAmbient1
        AmbientRed.Text = at3dData.defaultAmbientRGB.red
        AmbientGreen.Text = at3dData.defaultAmbientRGB.green
        AmbientBlue.Text = at3dData.defaultAmbientRGB.blue

        ColorRed.Text = at3dData.defaultColorRGB.red
        ColorGreen.Text = at3dData.defaultColorRGB.green
        ColorBlue.Text = at3dData.defaultColorRGB.blue

        Diffuse1.Text = at3dData.defaultDiffuse1
        DiffuseRed.Text = at3dData.defaultDiffuseRGB.red
        DiffuseGreen.Text = at3dData.defaultDiffuseRGB.green
        DiffuseBlue.Text = at3dData.defaultDiffuseRGB.blue

        Specular1.Text = at3dData.defaultSpecular1
        SpecularRed.Text = at3dData.defaultSpecularRGB.red
        SpecularGreen.Text = at3dData.defaultSpecularRGB.green
        SpecularBlue.Text = at3dData.defaultSpecularRGB.blue

        EmissiveRed.Text = at3dData.defaultEmissiveRGB.red
        EmissiveGreen.Text = at3dData.defaultEmissiveRGB.green
        EmissiveBlue.Text = at3dData.defaultEmissiveRGB.blue

        Roughness.Text = at3dData.defaultRoughness
        Shininess.Text = at3dData.defaultShininess

        Transparency1.Text = at3dData.defaultTransparency1
        TransparencyRed.Text = at3dData.defaultTransparencyRGB.red
        TransparencyGreen.Text = at3dData.defaultTransparencyRGB.green
        TransparencyBlue.Text = at3dData.defaultTransparencyRGB.blue

        IndexRefraction.Text = at3dData.defaultIndexOfRefraction

        CreaseAngle.Text = at3dData.defaultCreaseAngle

        DxfColor.Text = at3dData.defaultDxfColor

        DoubleSided.Text = at3dData.defaultDoubleSided

        RwxGeometrySampling.Text = at3dData.defaultRwxGeometrySampling
        RwxLightSampling.Text = at3dData.defaultRwxLightSampling
        RwxTextureModes.Text = at3dData.defaultRwxTextureModes
        RwxTag.Text = at3dData.defaultRwxClumpTag
    End Sub

    ''' <summary>
    ''' Only empties the text boxes that GetDefaultMaterials_Click fills; no at3dData field is
    ''' changed, so a later Get click fills them again with the same defaults.
    ''' </summary>
    Private Sub ClearDefaultMaterials_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearDefaultMaterials.Click
        Ambient1.Clear()
        AmbientRed.Clear()
        AmbientGreen.Clear()
        AmbientBlue.Clear()

        ColorRed.Clear()
        ColorGreen.Clear()
        ColorBlue.Clear()

        Diffuse1.Clear()
        DiffuseRed.Clear()
        DiffuseGreen.Clear()
        DiffuseBlue.Clear()

        Specular1.Clear()
        SpecularRed.Clear()
        SpecularGreen.Clear()
        SpecularBlue.Clear()

        EmissiveRed.Clear()
        EmissiveGreen.Clear()
        EmissiveBlue.Clear()

        Roughness.Clear()
        Shininess.Clear()

        Transparency1.Clear()
        TransparencyRed.Clear()
        TransparencyGreen.Clear()
        TransparencyBlue.Clear()

        IndexRefraction.Clear()

        CreaseAngle.Clear()

        DxfColor.Clear()

        DoubleSided.Clear()

        RwxGeometrySampling.Clear()
        RwxLightSampling.Clear()
        RwxTextureModes.Clear()
        RwxTag.Clear()
    End Sub

    ''' <summary>
    ''' Each plain/Fast button pair calls the same at3dData method and differs only in its argument:
    ''' 0 from the plain button, 1 from the Fast button.
    ''' </summary>
    Private Sub TransferFrom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TransferFrom.Click
        at3dData.TransferFromDll(0)
    End Sub
    Private Sub FastTransferFrom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FastTransferFrom.Click
        at3dData.TransferFromDll(1)
    End Sub
    ''' <summary>
    ''' Two different resets: TransferClear calls Clear_All_Objects, while TransferFree (below)
    ''' calls ClearTransferData.
    ''' </summary>
    Private Sub TransferClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TransferClear.Click
        at3dData.Clear_All_Objects()
    End Sub
    Private Sub TransferTo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TransferTo.Click
        at3dData.TransferToDll(0)
    End Sub
    Private Sub FastTransferTo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FastTransferTo.Click
        at3dData.TransferToDll(1)
    End Sub
    Private Sub TransferFree_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TransferFree.Click
        at3dData.ClearTransferData()
    End Sub

    ''' <summary>
    ''' The Special transfers keep the same convention: 0 from the plain button, 1 from the Fast
    ''' button.
    ''' </summary>
    Private Sub SpecialTransferFrom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpecialTransferFrom.Click
        at3dData.SpecialTransferFromDll(0)
    End Sub
    Private Sub SpecialFastTransferFrom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpecialFastTransferFrom.Click
        at3dData.SpecialTransferFromDll(1)
    End Sub
    Private Sub SpecialTransferTo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpecialTransferTo.Click
        at3dData.SpecialTransferToDll(0)
    End Sub
    Private Sub SpecialFastTransferTo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpecialFastTransferTo.Click
        at3dData.SpecialTransferToDll(1)
    End Sub

    ''' <summary>
    ''' Each radio button writes its own fixed value (0, 1 or 2) into transferFromTypeFlag; the
    ''' value is only stored here and is read by later transfer calls.
    ''' </summary>
    Private Sub TransferFromTypeFlag0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TransferFromTypeFlag0.CheckedChanged
        at3dData.transferFromTypeFlag = 0
    End Sub
    Private Sub TransferFromTypeFlag1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TransferFromTypeFlag1.CheckedChanged
        at3dData.transferFromTypeFlag = 1
    End Sub
    Private Sub TransferFromTypeFlag2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TransferFromTypeFlag2.CheckedChanged
        at3dData.transferFromTypeFlag = 2
    End Sub

    ''' <summary>
    ''' Each button calls one fixed at3dData routine that takes no arguments; nothing is read from
    ''' the form.
    ''' </summary>
    Private Sub TransferTextureSquare1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TransferTextureSquare1.Click
        at3dData.TransferTextureSquareToDll1()
    End Sub
    Private Sub TransferTextureSquare2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TransferTextureSquare2.Click
        at3dData.TransferTextureSquareToDll2()
    End Sub
    Private Sub TransferTextureSquare3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TransferTextureSquare3.Click
        at3dData.TransferTextureSquareToDll3()
    End Sub
    Private Sub TransferRedKnight_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TransferRedKnight.Click
        at3dData.TransferRedKnightToDll()
    End Sub
    Private Sub TransferGreenKnight_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TransferGreenKnight.Click
        at3dData.TransferGreenKnightToDll()
    End Sub
    Private Sub TransferBlueKnight_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TransferBlueKnight.Click
        at3dData.TransferBlueKnightToDll()
    End Sub
    ''' <summary>
    ''' The checkbox becomes 1 or 0 in textureNameMatchFlag, and that same value is then written
    ''' under flag id 110, so both hold the same value after every change.
    ''' </summary>
    Private Sub TextureMatch_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextureMatch.CheckedChanged
        If TextureMatch.Checked Then
            at3dData.textureNameMatchFlag = 1
        Else
            at3dData.textureNameMatchFlag = 0
        End If
        Call At3d_WriteFlag(110, at3dData.textureNameMatchFlag)
    End Sub
    ''' <summary>
    ''' Unlike the neighbouring toggles, this one only sets the at3dData field; nothing is sent
    ''' through At3d_WriteFlag.
    ''' </summary>
    Private Sub SavePointClouds_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SavePointClouds.CheckedChanged
        If SavePointClouds.Checked Then
            at3dData.savePointCloudFlag = 1
        Else
            at3dData.savePointCloudFlag = 0
        End If
    End Sub
    Private Sub SaveTexturePath_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveTexturePath.CheckedChanged
        If SaveTexturePath.Checked Then
            at3dData.saveTexturePathFlag = 1
        Else
            at3dData.saveTexturePathFlag = 0
        End If
        Call At3d_WriteFlag(109, at3dData.saveTexturePathFlag)
    End Sub
    ''' <summary>
    ''' Val reads the leading number in each box and gives 0 for text that doesn't start with one.
    ''' Each channel is then clamped to 0..1: for example "1.7" becomes 1, "-0.2" becomes 0 and
    ''' "abc" becomes 0. SetEditRGB writes the clamped values back, so the boxes show exactly what
    ''' the colour picker and the DXF pen lookup use.
    ''' </summary>
    Private Sub GetEditRGB()
        redValue = Val(Red.Text)
        greenValue = Val(Green.Text)
        blueValue = Val(Blue.Text)

        If redValue < 0 Then
            redValue = 0
        End If

        If redValue > 1 Then
            redValue = 1
        End If

        If greenValue < 0 Then
            greenValue = 0
        End If

        If greenValue > 1 Then
            greenValue = 1
        End If

        If blueValue < 0 Then
            blueValue = 0
        End If

        If blueValue > 1 Then
            blueValue = 1
        End If

        Call SetEditRGB()
    End Sub
    ''' <summary>
    ''' Puts the shared redValue, greenValue and blueValue fields back into the edit boxes as text.
    ''' </summary>
    Private Sub SetEditRGB()
        Red.Text = redValue
        Green.Text = greenValue
        Blue.Text = blueValue

    End Sub
    ''' <summary>
    ''' GetEditRGB runs first so each channel lies in 0..1; the products below then fall in 0..255,
    ''' which Color.FromArgb accepts without throwing.
    ''' </summary>
    Private Sub ColorPicker_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColorPicker.Click
        Call GetEditRGB()

        Dim colorPickerBox As New ColorDialog()
        colorPickerBox.AllowFullOpen = True
        colorPickerBox.FullOpen = True

        Dim colorValue As Color
        ' Alpha is 0 and the Double products are rounded to Integer by implicit conversion: 0.5 *
        ' 255 = 127.5 becomes 128.
        colorValue = Color.FromArgb(0, redValue * 255.0, greenValue * 255.0, blueValue * 255.0)
        colorPickerBox.Color = colorValue
        Dim result As DialogResult = colorPickerBox.ShowDialog()
        ' Cancel leaves the fields and boxes untouched. On OK the byte channels go back to 0..1
        ' (128 / 255 ≈ 0.502), are shown, and GetDxfPen_Click is run so the nearest pen matches
        ' the newly picked colour.
        If result = DialogResult.OK Then
            redValue = colorPickerBox.Color.R / 255
            greenValue = colorPickerBox.Color.G / 255
            blueValue = colorPickerBox.Color.B / 255
            Call SetEditRGB()
            Call GetDxfPen_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Reads and clamps the edit colour, asks At3d_FindDxfPen for the nearest pen index and shows
    ''' it. It then passes the first element of a three-element Single array (indices 0 to 2) to
    ''' At3d_GetColorMap and shows the three entries as that pen's own red, green and blue.
    ''' </summary>
    Private Sub GetDxfPen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetDxfPen.Click
        Call GetEditRGB()

        Dim nearestPen As Integer
        nearestPen = At3d_FindDxfPen(redValue, greenValue, blueValue)
        DxfPen.Text = nearestPen

        Dim dxfRGB(2) As Single
        Call At3d_GetColorMap(nearestPen, dxfRGB(0))
        DxfRed.Text = dxfRGB(0)
        DxfGreen.Text = dxfRGB(1)
        DxfBlue.Text = dxfRGB(2)

    End Sub
    ''' <summary>
    ''' Calls At3d_MergeObjects with the fixed argument 2; nothing is read from the form.
    ''' </summary>
    Private Sub MergeMaterials_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MergeMaterials.Click
        Call At3d_MergeObjects(2)

    End Sub
    ''' <summary>
    ''' Val gives 0 for blank or non-numeric boxes. A scale of 0 or below is replaced by 1, so "0",
    ''' "-2" and "" all become 1. Centre, rotation and translation are kept as typed, with no range
    ''' check. The corrected values are written back by SetEditTexture.
    ''' </summary>
    Private Sub GetEditTexture()
        at3dData.textureCenter(0) = Val(TextureCenter0.Text)
        at3dData.textureCenter(1) = Val(TextureCenter1.Text)
        at3dData.textureRotation = Val(TextureRotation.Text)
        at3dData.textureScale(0) = Val(TextureScale0.Text)
        at3dData.textureScale(1) = Val(TextureScale1.Text)
        at3dData.textureTranslation(0) = Val(TextureTranslation0.Text)
        at3dData.textureTranslation(1) = Val(TextureTranslation1.Text)

        If at3dData.textureScale(0) <= 0 Then
            at3dData.textureScale(0) = 1
        End If
        If at3dData.textureScale(1) <= 0 Then
            at3dData.textureScale(1) = 1
        End If

        Call SetEditTexture()
    End Sub
    ''' <summary>
    ''' Shows the texture centre, rotation, scale and translation fields of at3dData in their boxes
    ''' as text.
    ''' </summary>
    Private Sub SetEditTexture()

        TextureCenter0.Text = at3dData.textureCenter(0)
        TextureCenter1.Text = at3dData.textureCenter(1)
        TextureRotation.Text = at3dData.textureRotation
        TextureScale0.Text = at3dData.textureScale(0)
        TextureScale1.Text = at3dData.textureScale(1)
        TextureTranslation0.Text = at3dData.textureTranslation(0)
        TextureTranslation1.Text = at3dData.textureTranslation(1)

    End Sub
    ''' <summary>
    ''' Stores the combo's SelectedIndex as is; WinForms reports -1 when nothing is selected.
    ''' </summary>
    Private Sub TextureTypeCombo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextureTypeCombo.SelectedIndexChanged
        at3dData.textureTypeIndex = TextureTypeCombo.SelectedIndex
    End Sub
    ''' <summary>
    ''' GetEditTexture must run before Create_UV_Coordinates so the coordinates are built from the
    ''' current, corrected box values.
    ''' </summary>
    Private Sub CreateUV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CreateUV.Click
        Call GetEditTexture()
        at3dData.Create_UV_Coordinates()
    End Sub
    Private Sub RemoveUV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RemoveUV.Click
        at3dData.Remove_UV_Coordinates()
    End Sub
    ''' <summary>
    ''' Calls At3d_Create_UV_Dialog directly; unlike CreateUV, it reads nothing from the texture
    ''' boxes first.
    ''' </summary>
    Private Sub UVDialog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UVDialog.Click
        Call At3d_Create_UV_Dialog()
    End Sub
    ''' <summary>
    ''' The codes do not follow the order of the buttons: Mesh 0, Triangle 1, Quad 2, TriMesh 3.
    ''' </summary>
    Private Sub Mesh3dmf_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Mesh3dmf.CheckedChanged
        at3dData.outType3dmf = 0
    End Sub
    Private Sub TriMesh3dmf_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TriMesh3dmf.CheckedChanged
        at3dData.outType3dmf = 3
    End Sub
    Private Sub Triangle3dmf_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Triangle3dmf.CheckedChanged
        at3dData.outType3dmf = 1
    End Sub
    Private Sub Quad3dmf_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Quad3dmf.CheckedChanged
        at3dData.outType3dmf = 2
    End Sub
    ''' <summary>
    ''' Calls at3dData.FlipAlignLayer with no form input.
    ''' </summary>
    Private Sub DoLayerFlip_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DoLayerFlip.Click
        at3dData.FlipAlignLayer()
    End Sub
    ''' <summary>
    ''' Pixel-size buttons map to pixelFlag3dmf as 16-bit 0, 24-bit 1, 32-bit 2.
    ''' </summary>
    Private Sub TdmfPixel16_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TdmfPixel16.CheckedChanged
        at3dData.pixelFlag3dmf = 0
    End Sub
    Private Sub TdmfPixel24_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TdmfPixel24.CheckedChanged
        at3dData.pixelFlag3dmf = 1
    End Sub
    Private Sub TdmfPixel32_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TdmfPixel32.CheckedChanged
        at3dData.pixelFlag3dmf = 2
    End Sub
    Private Sub TransferBlueMonk_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles TransferBlueMonk.Click
        at3dData.TransferBlueMonkToDLL()
    End Sub
    Private Sub TransferGreenMonk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TransferGreenMonk.Click
        at3dData.TransferGreenMonkToDLL()
    End Sub
    ''' <summary>
    ''' Unlike the other toggles, checked stores -1 rather than 1; that value is also what gets
    ''' written under flag id 121.
    ''' </summary>
    Private Sub DefaultTexture_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DefaultTexture.CheckedChanged
        If DefaultTexture.Checked Then
            at3dData.defaultTextureFlag = -1
        Else
            at3dData.defaultTextureFlag = 0
        End If
        Call At3d_WriteFlag(121, at3dData.defaultTextureFlag)
    End Sub
    ''' <summary>
    ''' Same store-and-write pattern as TextureMatch, using flag id 135; FilmstripTimer uses 137 and
    ''' AutoDivideLayers uses 115.
    ''' </summary>
    Private Sub UseFilmstrip_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UseFilmstrip.CheckedChanged
        If UseFilmstrip.Checked Then
            at3dData.useFilmstripFlag = 1
        Else
            at3dData.useFilmstripFlag = 0
        End If
        Call At3d_WriteFlag(135, at3dData.useFilmstripFlag)
    End Sub
    Private Sub FilmstripTimer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FilmstripTimer.CheckedChanged
        If FilmstripTimer.Checked Then
            at3dData.filmstripTimerFlag = 1
        Else
            at3dData.filmstripTimerFlag = 0
        End If
        Call At3d_WriteFlag(137, at3dData.filmstripTimerFlag)
    End Sub
    Private Sub AutoDivideLayers_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AutoDivideLayers.CheckedChanged
        If AutoDivideLayers.Checked Then
            at3dData.autoDivideLayersFlag = 1
        Else
            at3dData.autoDivideLayersFlag = 0
        End If
        Call At3d_WriteFlag(115, at3dData.autoDivideLayersFlag)
    End Sub
    ''' <summary>
    ''' The five Use...1 toggles only set their at3dData fields to 1 or 0; none of them calls
    ''' At3d_WriteFlag.
    ''' </summary>
    Private Sub UseAmbient1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UseAmbient1.CheckedChanged
        If UseAmbient1.Checked Then
            at3dData.useAmbient1Flag = 1
        Else
            at3dData.useAmbient1Flag = 0
        End If
    End Sub
    Private Sub UseDiffuse1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UseDiffuse1.CheckedChanged
        If UseDiffuse1.Checked Then
            at3dData.useDiffuse1Flag = 1
        Else
            at3dData.useDiffuse1Flag = 0
        End If
    End Sub
    Private Sub UseReflection1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UseReflection1.CheckedChanged
        If UseReflection1.Checked Then
            at3dData.useReflection1Flag = 1
        Else
            at3dData.useReflection1Flag = 0
        End If
    End Sub
    Private Sub UseSpecular1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UseSpecular1.CheckedChanged
        If UseSpecular1.Checked Then
            at3dData.useSpecular1Flag = 1
        Else
            at3dData.useSpecular1Flag = 0
        End If
    End Sub
    Private Sub UseTransparency1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UseTransparency1.CheckedChanged
        If UseTransparency1.Checked Then
            at3dData.useTransparency1Flag = 1
        Else
            at3dData.useTransparency1Flag = 0
        End If
    End Sub
    ''' <summary>
    ''' The four At3d calls are nested, so each runs only if the one before returned 1. Grid size,
    ''' spacing and height range are fetched before the bitmap is made, and the first call that
    ''' fails leaves getOk at 0. The bitmap uses the current demBitsPerPixel (set by the DemBits
    ''' radio buttons) and the panel's size, so the depth must be chosen before this click.
    ''' </summary>
    Private Sub GetDemInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetDemInfo.Click
        Dim getOk As Integer = 0

        If At3d_GetDemSize(at3dData.demColumns, at3dData.demRows) = 1 Then
            If At3d_GetDemSpacing(at3dData.demXSpacing, at3dData.demYSpacing) = 1 Then
                If At3d_GetDemMinMax(at3dData.demMinHeight, at3dData.demMaxHeight) = 1 Then
                    If At3d_CreateDemBitmap(at3dData.demBitsPerPixel, DemPanel.Width, DemPanel.Height) = 1 Then
                        getOk = 1
                    End If
                End If
            End If
        End If
        ' On success both offsets go back to 0 and the scroll bars are set to match. Their maxima
        ' are the column and row counts, so a scroll value is a sample offset into the grid. The
        ' first view is then drawn.
        If getOk = 1 Then
            at3dData.demXOffset = 0
            at3dData.demYOffset = 0
            DemColumns.Text = at3dData.demColumns
            DemRows.Text = at3dData.demRows
            DemXSpacing.Text = at3dData.demXSpacing
            DemYSpacing.Text = at3dData.demYSpacing
            DemMinHeight.Text = at3dData.demMinHeight
            DemMaxHeight.Text = at3dData.demMaxHeight
            DemScrollX.Maximum = at3dData.demColumns
            DemScrollY.Maximum = at3dData.demRows
            DemScrollX.Value = 0
            DemScrollY.Value = 0
            Call GetDemClip()
        End If
    End Sub
    ''' <summary>
    ''' Draws the part of the grid that starts at the current offsets into DemPanel.
    ''' GetDemInfo_Click and both scroll handlers use this method, so it always sees the offsets
    ''' they have just stored.
    ''' </summary>
    Private Sub GetDemClip()
        Call At3d_GetDemClip(DemPanel.Handle, at3dData.demXOffset, at3dData.demYOffset)
    End Sub
    Private Sub DemBits8_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DemBits8.CheckedChanged
        at3dData.demBitsPerPixel = 8
    End Sub
    Private Sub DemBits24_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DemBits24.CheckedChanged
        at3dData.demBitsPerPixel = 24
    End Sub
    Private Sub DemBits32_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DemBits32.CheckedChanged
        at3dData.demBitsPerPixel = 32
    End Sub
    ''' <summary>
    ''' Scroll value 0..demColumns becomes the X sample offset; the view is redrawn at once.
    ''' </summary>
    Private Sub DemScrollX_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DemScrollX.Scroll
        at3dData.demXOffset = DemScrollX.Value
        Call GetDemClip()
    End Sub
    ''' <summary>
    ''' Same for rows: the scroll value becomes demYOffset and the clip is redrawn.
    ''' </summary>
    Private Sub DemScrollY_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DemScrollY.Scroll
        at3dData.demYOffset = DemScrollY.Value
        Call GetDemClip()
    End Sub
    ''' <summary>
    ''' Turns a pointer pixel into grid indices. X adds the scroll offset. Y is flipped because
    ''' panel pixels grow downward while row indices grow northward. Example: with demRows 100 and
    ''' no offsets, e.Y 0 gives row 99 and e.Y 99 gives row 0. With demXSpacing 30, e.X 10 and
    ''' demXOffset 5, xindex is 15 and East shows 450.
    ''' </summary>
    Private Sub DemPanel_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DemPanel.MouseMove
        Dim xindex As Integer
        Dim yindex As Integer
        ' When fileLoaded is 0 the three readouts are blanked instead of computed.
        If at3dData.fileLoaded = 0 Then
            DemEast.Text = ""
            DemNorth.Text = ""
            DemHeight.Text = ""
        Else
            Dim xlocate As Integer = e.X
            Dim ylocate As Integer = e.Y

            xindex = xlocate + at3dData.demXOffset
            ' A pointer below the last row makes yindex negative (e.Y 120 with 100 rows gives
            ' -21); such indices are still passed on, and At3d_GetDemHeight's return value decides
            ' whether "NoData" is shown.
            yindex = at3dData.demRows - 1 - ylocate - at3dData.demYOffset
            DemEast.Text = xindex * at3dData.demXSpacing
            DemNorth.Text = yindex * at3dData.demYSpacing

            Dim demZ As Single

            If At3d_GetDemHeight(xindex, yindex, demZ) = 1 Then
                DemHeight.Text = demZ
            Else
                DemHeight.Text = "NoData"
            End If

        End If

    End Sub
    ''' <summary>
    ''' The three sea-level radio buttons store 0, 1 or 2 in demSeaLevelFlag.
    ''' </summary>
    Private Sub DemSeaLevel0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DemSeaLevel0.CheckedChanged
        at3dData.demSeaLevelFlag = 0
    End Sub
    Private Sub DemSeaLevel1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DemSeaLevel1.CheckedChanged
        at3dData.demSeaLevelFlag = 1
    End Sub
    Private Sub DemSeaLevel2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DemSeaLevel2.CheckedChanged
        at3dData.demSeaLevelFlag = 2
    End Sub
    ''' <summary>
    ''' Both factors are read just before the map is written, so the values in the boxes at click
    ''' time are used; Val turns blank or non-numeric text into 0, and no range is enforced.
    ''' </summary>
    Private Sub WriteDemContourMap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WriteDemContourMap.Click
        at3dData.demBelowFactor = Val(DemBelowFactor.Text())
        at3dData.demAboveFactor = Val(DemAboveFactor.Text())
        at3dData.WriteDemContourMap()
    End Sub
    ''' <summary>
    ''' OutputVColors, MultiMaterial and RelocateTextures only set their at3dData fields to 1 or 0.
    ''' </summary>
    Private Sub OutputVColors_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OutputVColors.CheckedChanged
        If OutputVColors.Checked Then
            at3dData.vcolorFlag = 1
        Else
            at3dData.vcolorFlag = 0
        End If
    End Sub
    Private Sub MultiMaterial_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MultiMaterial.CheckedChanged
        If MultiMaterial.Checked Then
            at3dData.multiMaterialFlag = 1
        Else
            at3dData.multiMaterialFlag = 0
        End If
    End Sub
    Private Sub RelocateTextures_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RelocateTextures.CheckedChanged
        If RelocateTextures.Checked Then
            at3dData.relocateTexturesFlag = 1
        Else
            at3dData.relocateTexturesFlag = 0
        End If
    End Sub
    ''' <summary>
    ''' After At3d_ZeroAll_Z, the GetMinMaxObject_Click handler runs with the same sender and
    ''' arguments, so what it shows reflects the flattened Z values.
    ''' </summary>
    Private Sub ZeroAllZ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZeroAllZ.Click
        Call At3d_ZeroAll_Z()
        GetMinMaxObject_Click(sender, e)
    End Sub
    Private Sub OutputAvatar_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OutputAvatar.CheckedChanged
        If OutputAvatar.Checked Then
            at3dData.outputAvatarFlag = 1
        Else
            at3dData.outputAvatarFlag = 0
        End If
    End Sub
    ''' <summary>
    ''' Calls TransferMultiMatKnightToDll with no form input, like the other fixed transfers.
    ''' </summary>
    Private Sub TransferMultiMatKnight_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TransferMultiMatKnight.Click
        at3dData.TransferMultiMatKnightToDll()
    End Sub
    ''' <summary>
    ''' UseVertexFloatTransfer only stores 1 or 0; it is sent through no flag id.
    ''' </summary>
    Private Sub UseVertexFloatTransfer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UseVertexFloatTransfer.CheckedChanged
        If UseVertexFloatTransfer.Checked Then
            at3dData.vertexFloatTransferFlag = 1
        Else
            at3dData.vertexFloatTransferFlag = 0
        End If
    End Sub
    ''' <summary>
    ''' Store-and-write pattern again, with flag id 158; NoIndent below uses 161.
    ''' </summary>
    Private Sub PartialTexturePath_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PartialTexturePath.CheckedChanged
        If PartialTexturePath.Checked Then
            at3dData.partialTexturePathFlag = 1
        Else
            at3dData.partialTexturePathFlag = 0
        End If
        Call At3d_WriteFlag(158, at3dData.partialTexturePathFlag)
    End Sub
    ''' <summary>
    ''' RemoveVertices only stores 1 or 0 in removeVerticesFlag.
    ''' </summary>
    Private Sub RemoveVertices_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RemoveVertices.CheckedChanged
        If RemoveVertices.Checked Then
            at3dData.removeVerticesFlag = 1
        Else
            at3dData.removeVerticesFlag = 0
        End If

    End Sub
    ''' <summary>
    ''' The erase and watertight buttons each call one at3dData method with no arguments.
    ''' </summary>
    Private Sub EraseLines1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EraseLines1.Click
        at3dData.EraseLines1()
    End Sub
    Private Sub EraseLines2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EraseLines2.Click
        at3dData.EraseLines2()
    End Sub
    Private Sub EraseClouds1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EraseClouds1.Click
        at3dData.EraseClouds1()
    End Sub
    Private Sub EraseClouds2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EraseClouds2.Click
        at3dData.EraseClouds2()
    End Sub
    Private Sub WaterTightCheck_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WaterTightCheck.Click
        at3dData.WaterTightCheck()
    End Sub
    Private Sub NoIndent_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NoIndent.CheckedChanged
        If NoIndent.Checked Then
            at3dData.noIndentFlag = 1
        Else
            at3dData.noIndentFlag = 0
        End If
        Call At3d_WriteFlag(161, at3dData.noIndentFlag)
    End Sub
#End Region

#Region " EDIT Function MOVE to DLL "

    ''' <summary>
    ''' A nonzero return from At3d_Start_Edit_Vertices means editing began. Only then is the layer
    ''' name fetched: editName is passed by its first element, the return value goes into
    ''' editNextLayer, and the buffer is shown through AE.GetString. On a zero return EditName keeps
    ''' its old text.
    ''' </summary>
    Private Sub StartEditVertices_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartEditVertices.Click
        Dim editFlag As Integer

        editFlag = At3d_Start_Edit_Vertices()

        If editFlag <> 0 Then
            at3dData.editNextLayer = At3d_GetNextLayer(0, at3dData.editName(0))
            EditName.Text = AE.GetString(at3dData.editName)
        End If
    End Sub

    ''' <summary>
    ''' Sets EditName's text to Nothing once editing stops, so no layer name stays on show.
    ''' </summary>
    Private Sub StopEditVertices_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StopEditVertices.Click
        Call At3d_Stop_Edit_Vertices()
        EditName.Text = Nothing
    End Sub

    ''' <summary>
    ''' Extrude flag indices are 0 upper faces, 1 upper bevels, 2 lower faces, 3 lower bevels, and
    ''' the divide flag follows. A negative result (flag &gt; -1 fails) leaves that checkbox as it
    ''' was; 0 clears it and any positive value checks it. Setting Checked to a new value raises
    ''' that box's CheckedChanged event.
    ''' </summary>
    Private Sub DisplayExtrudeBevelFlags()
        Dim flag As Integer

        flag = At3d_Edit_Get_Extrude_Flag(0)
        If flag > -1 Then
            If flag <> 0 Then
                EditUpperFaces.Checked = True
            Else
                EditUpperFaces.Checked = False
            End If
        End If

        flag = At3d_Edit_Get_Extrude_Flag(1)
        If flag > -1 Then
            If flag <> 0 Then
                EditUpperBevels.Checked = True
            Else
                EditUpperBevels.Checked = False
            End If
        End If

        flag = At3d_Edit_Get_Extrude_Flag(2)
        If flag > -1 Then
            If flag <> 0 Then
                EditLowerFaces.Checked = True
            Else
                EditLowerFaces.Checked = False
            End If
        End If

        flag = At3d_Edit_Get_Extrude_Flag(3)
        If flag > -1 Then
            If flag <> 0 Then
                EditLowerBevels.Checked = True
            Else
                EditLowerBevels.Checked = False
            End If
        End If

        flag = At3d_Edit_Get_Divide_Flag()
        If flag > -1 Then
            If flag <> 0 Then
                EditDivide.Checked = True
            Else
                EditDivide.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs only if At3d_Extrude_Mouse returns nonzero. The layer name is fetched into editName
    ''' before At3d_Edit_Select_Bevel_Set, because that call is given editName(0). When
    ''' bevelSetsFlag is 0 no bevel set is selected. The checkboxes are synced last, after any
    ''' bevel-set selection.
    ''' </summary>
    Private Sub EditExtrudeStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditExtrudeStart.Click
        Dim editFlag As Integer

        editFlag = At3d_Extrude_Mouse()

        If editFlag <> 0 Then
            Call DisplayPickVertexMode()
            at3dData.extrudeModeFlag = 1
            at3dData.editNextLayer = At3d_GetNextLayer(0, at3dData.editName(0))
            EditName.Text = AE.GetString(at3dData.editName)

            If at3dData.bevelSetsFlag <> 0 Then
                Call At3d_Edit_Select_Bevel_Set(at3dData.editName(0))
            End If

            Call DisplayExtrudeBevelFlags()

        End If
    End Sub

    ''' <summary>
    ''' After the extrude, both grid checkboxes are cleared; each one raises CheckedChanged only if
    ''' it was checked before.
    ''' </summary>
    Private Sub EditExtrudeNow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditExtrudeNow.Click
        Call At3d_Edit_Extrude_Now()
        EditDisplayGrid.Checked = False
        EditSnapToGrid.Checked = False
    End Sub

    Private Sub EditDragBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditDragBox.Click
        Call At3d_Edit_Drag_Box()
    End Sub

    ''' <summary>
    ''' Each pick-mode handler refreshes the label afterwards, so it shows the mode that
    ''' At3d_Edit_Get_Pick_Mode reports, not just the one requested.
    ''' </summary>
    Private Sub EditPickVertex_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditPickVertex.Click
        Call At3d_Edit_Pick_Vertex()
        Call DisplayPickVertexMode()
    End Sub

    Private Sub EditPickModeFirst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditPickModeFirst.Click
        Call At3d_Edit_Set_Pick_Mode(0)
        Call DisplayPickVertexMode()
    End Sub

    Private Sub EditPickModeConnected_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditPickModeConnected.Click
        Call At3d_Edit_Set_Pick_Mode(1)
        Call DisplayPickVertexMode()
    End Sub

    Private Sub EditPickModeAnywhere_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditPickModeAnywhere.Click
        Call At3d_Edit_Set_Pick_Mode(2)
        Call DisplayPickVertexMode()
    End Sub

    Private Sub EditPickModeErase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditPickModeErase.Click
        Call At3d_Edit_Set_Pick_Mode(3)
        Call DisplayPickVertexMode()
    End Sub

    Private Sub EditPickModeDeleteAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditPickModeDeleteAll.Click
        Call At3d_Edit_Set_Pick_Mode(4)
        Call DisplayPickVertexMode()
    End Sub

    ''' <summary>
    ''' The buttons in this file set modes 0 to 4; mode 5 is shown only when At3d_Edit_Get_Pick_Mode
    ''' reports it, and any other value leaves the label's previous text.
    ''' </summary>
    Private Sub DisplayPickVertexMode()
        Dim pickMode As Integer

        pickMode = At3d_Edit_Get_Pick_Mode()

        If pickMode = 0 Then
            EditPickModeLabel.Text = "Pick Vertex: First"
        ElseIf pickMode = 1 Then
            EditPickModeLabel.Text = "Pick Vertex: Connect"
        ElseIf pickMode = 2 Then
            EditPickModeLabel.Text = "Pick Vertex: Anywhere"
        ElseIf pickMode = 3 Then
            EditPickModeLabel.Text = "Pick Vertex: Erase"
        ElseIf pickMode = 4 Then
            EditPickModeLabel.Text = "Pick Vertex: Clear All"
        ElseIf pickMode = 5 Then
            EditPickModeLabel.Text = "Pick Vertex: Switch First"
        End If
    End Sub

    ''' <summary>
    ''' The remaining edit buttons each make one At3d_Edit_ call with no arguments and update
    ''' nothing on the form; any result stays on the called side.
    ''' </summary>
    Private Sub EditPickAllVertices_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditPickAllVertices.Click
        Call At3d_Edit_Pick_All_Vertices()
    End Sub

    Private Sub EditDragVertex_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditDragVertex.Click
        Call At3d_Edit_Drag_Vertex()
    End Sub

    Private Sub EditPickEdge_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditPickEdge.Click
        Call At3d_Edit_Pick_Edge()
    End Sub

    Private Sub EditNewEdge_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditNewEdge.Click
        Call At3d_Edit_New_Edge()
    End Sub

    Private Sub EditDeleteVertex_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditDeleteVertex.Click
        Call At3d_Edit_Delete_Vertex()
    End Sub

    Private Sub EditDivideEdge_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditDivideEdge.Click
        Call At3d_Edit_Divide_Edge()
    End Sub

#End Region

End Class

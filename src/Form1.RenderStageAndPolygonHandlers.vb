' Connects the form's render-option controls to the shared at3dData object and to the At3d_
' routines for light settings, VRML and DXF text, the stage grid and polygon reduction. Most check
' boxes and radio buttons copy their state into at3dData flags as soon as they change. The stage
' and TextAsText handlers also write their flag through At3d_WriteFlag at once, while the light
' flags and numbers reach At3d_ only when KerkytheaSetData is clicked. KerkytheaGetData runs the
' reverse path: it loads flags and per-light values into at3dData, then pushes them to the
' controls through UpdateKerkytheaDisplay. The polygon-reduction buttons read the target vertex
' count and step from text boxes, let at3dData do the reduction, and then redisplay the counts.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Kerkythea Parameters"

    ''' <summary>
    ''' Loads every light setting into at3dData before anything is shown, so UpdateKerkytheaDisplay
    ''' always works from a complete set. Each flag index used here must match the index
    ''' KerkytheaSetData writes for the same field, or a saved value would come back in a different
    ''' control.
    ''' </summary>
    Private Sub KerkytheaGetData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KerkytheaGetData.Click

        'get the control flags
        at3dData.kerkytheaUseRadianceFlag = At3d_ReadFlag(193)
        at3dData.kerkytheaRadianceEmitterFlag = At3d_ReadFlag(194)
        at3dData.kerkytheaUsePngAlphaMasksFlag = At3d_ReadFlag(219)

        ' Index 196 belongs to the directional field and 195 to the point field, the reverse of
        ' their order on these lines; KerkytheaSetData keeps the same pairing.
        at3dData.kerkytheaDirectionalAsSpotFlag = At3d_ReadFlag(196)
        at3dData.kerkytheaPointAsSpotFlag = At3d_ReadFlag(195)

        at3dData.kerkytheaPointUpFlag = At3d_ReadFlag(197)

        ' The three attenuation flags are read as numbers rather than on/off:
        ' UpdateKerkytheaDisplay maps 0, 1 and any other value to the first, second and third
        ' option.
        at3dData.kerkytheaDirectionalAttenuationFlag = At3d_ReadFlag(198)
        at3dData.kerkytheaPointAttenuationFlag = At3d_ReadFlag(199)
        at3dData.kerkytheaSpotAttenuationFlag = At3d_ReadFlag(200)

        ' Spot replace and use-hot-fraction are plain on/off flags, each shown as a single check
        ' box.
        at3dData.kerkytheaSpotReplaceFlag = At3d_ReadFlag(201)
        at3dData.kerkytheaSpotUseHotFractionFlag = At3d_ReadFlag(202)

        'get the shadow and photon flags
        at3dData.kerkytheaDirectionalShadowFlag = At3d_ReadFlag(221)
        ' Shadow, soft shadow, global photon, caustic photon and negative flags each take a block
        ' of three indices, one per light type in the order directional, point, spot; for example,
        ' soft shadow uses 224, 225 and 226.
        at3dData.kerkytheaDirectionalSoftShadowFlag = At3d_ReadFlag(224)
        at3dData.kerkytheaDirectionalGlobalPhotonsFlag = At3d_ReadFlag(227)
        at3dData.kerkytheaDirectionalCausticPhotonsFlag = At3d_ReadFlag(230)
        at3dData.kerkytheaDirectionalNegativeFlag = At3d_ReadFlag(233)

        at3dData.kerkytheaPointShadowFlag = At3d_ReadFlag(222)
        at3dData.kerkytheaPointSoftShadowFlag = At3d_ReadFlag(225)
        at3dData.kerkytheaPointGlobalPhotonsFlag = At3d_ReadFlag(228)
        at3dData.kerkytheaPointCausticPhotonsFlag = At3d_ReadFlag(231)
        at3dData.kerkytheaPointNegativeFlag = At3d_ReadFlag(234)

        at3dData.kerkytheaSpotShadowFlag = At3d_ReadFlag(223)
        at3dData.kerkytheaSpotSoftShadowFlag = At3d_ReadFlag(226)
        at3dData.kerkytheaSpotGlobalPhotonsFlag = At3d_ReadFlag(229)
        at3dData.kerkytheaSpotCausticPhotonsFlag = At3d_ReadFlag(232)
        at3dData.kerkytheaSpotNegativeFlag = At3d_ReadFlag(235)

        'get the data
        At3d_Kerkythea_GetMultiplier(0, at3dData.kerkytheaDirectionalMultiplier)
        ' The first argument picks the light type: 0 for directional, 1 for point and 2 for spot,
        ' matching the field each call is paired with. The field given as the last argument is
        ' what UpdateKerkytheaDisplay then shows.
        At3d_Kerkythea_GetMultiplier(1, at3dData.kerkytheaPointMultiplier)
        At3d_Kerkythea_GetMultiplier(2, at3dData.kerkytheaSpotMultiplier)
        At3d_Kerkythea_GetSpotFallOff(0, at3dData.kerkytheaDirectionalFallOff)
        At3d_Kerkythea_GetSpotFallOff(1, at3dData.kerkytheaPointFallOff)
        At3d_Kerkythea_GetSpotFallOff(2, at3dData.kerkytheaSpotFallOff)
        At3d_Kerkythea_GetSpotHotSpot(0, at3dData.kerkytheaDirectionalHotSpot)
        At3d_Kerkythea_GetSpotHotSpot(1, at3dData.kerkytheaPointHotSpot)
        At3d_Kerkythea_GetSpotHotSpot(2, at3dData.kerkytheaSpotHotSpot)
        ' Hot fraction has a single spot field, so this getter takes no light-type argument.
        At3d_Kerkythea_GetSpotHotFraction(at3dData.kerkytheaSpotHotFraction)
        At3d_Kerkythea_GetRadius(0, at3dData.kerkytheaDirectionalRadius)
        At3d_Kerkythea_GetRadius(1, at3dData.kerkytheaPointRadius)
        At3d_Kerkythea_GetRadius(2, at3dData.kerkytheaSpotRadius)

        'display the data
        UpdateKerkytheaDisplay()

    End Sub

    ''' <summary>
    ''' Saves the light settings. Numbers come from the text boxes, but flags are taken from
    ''' at3dData as it stands and are not re-read from the controls. The shadow, photon and PNG
    ''' alpha mask flags are kept current by the CheckedChanged handlers in this file; the other
    ''' flags hold whatever at3dData already contains.
    ''' </summary>
    Private Sub KerkytheaSetData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KerkytheaSetData.Click

        'get the data
        at3dData.kerkytheaDirectionalMultiplier = Val(KerkytheaDirectionalMultiplier.Text)
        ' Val parses only the leading number of the text and gives 0 when there is none, so "2.5x"
        ' stores 2.5 and a blank box stores 0 without raising an error.
        at3dData.kerkytheaPointMultiplier = Val(KerkytheaPointMultiplier.Text)
        at3dData.kerkytheaSpotMultiplier = Val(KerkytheaSpotMultiplier.Text)
        at3dData.kerkytheaDirectionalFallOff = Val(KerkytheaDirectionalFallOff.Text)
        at3dData.kerkytheaPointFallOff = Val(KerkytheaPointFallOff.Text)
        at3dData.kerkytheaSpotFallOff = Val(KerkytheaSpotFallOff.Text)
        at3dData.kerkytheaDirectionalHotSpot = Val(KerkytheaDirectionalHotSpot.Text)
        at3dData.kerkytheaPointHotSpot = Val(KerkytheaPointHotSpot.Text)
        at3dData.kerkytheaSpotHotSpot = Val(KerkytheaSpotHotSpot.Text)
        at3dData.kerkytheaSpotHotFraction = Val(KerkytheaSpotHotFraction.Text)
        at3dData.kerkytheaDirectionalRadius = Val(KerkytheaDirectionalRadius.Text)
        at3dData.kerkytheaPointRadius = Val(KerkytheaPointRadius.Text)
        at3dData.kerkytheaSpotRadius = Val(KerkytheaSpotRadius.Text)

        'save flags
        At3d_WriteFlag(193, at3dData.kerkytheaUseRadianceFlag)
        ' Flags are written with the same indices KerkytheaGetData reads, keeping the two handlers
        ' symmetric.
        At3d_WriteFlag(194, at3dData.kerkytheaRadianceEmitterFlag)
        At3d_WriteFlag(219, at3dData.kerkytheaUsePngAlphaMasksFlag)

        At3d_WriteFlag(196, at3dData.kerkytheaDirectionalAsSpotFlag)
        At3d_WriteFlag(195, at3dData.kerkytheaPointAsSpotFlag)

        At3d_WriteFlag(197, at3dData.kerkytheaPointUpFlag)

        At3d_WriteFlag(198, at3dData.kerkytheaDirectionalAttenuationFlag)
        At3d_WriteFlag(199, at3dData.kerkytheaPointAttenuationFlag)
        At3d_WriteFlag(200, at3dData.kerkytheaSpotAttenuationFlag)

        At3d_WriteFlag(201, at3dData.kerkytheaSpotReplaceFlag)
        At3d_WriteFlag(202, at3dData.kerkytheaSpotUseHotFractionFlag)

        'save shadow and photon flags
        At3d_WriteFlag(221, at3dData.kerkytheaDirectionalShadowFlag)
        At3d_WriteFlag(224, at3dData.kerkytheaDirectionalSoftShadowFlag)
        At3d_WriteFlag(227, at3dData.kerkytheaDirectionalGlobalPhotonsFlag)
        At3d_WriteFlag(230, at3dData.kerkytheaDirectionalCausticPhotonsFlag)
        At3d_WriteFlag(233, at3dData.kerkytheaDirectionalNegativeFlag)

        At3d_WriteFlag(222, at3dData.kerkytheaPointShadowFlag)
        At3d_WriteFlag(225, at3dData.kerkytheaPointSoftShadowFlag)
        At3d_WriteFlag(228, at3dData.kerkytheaPointGlobalPhotonsFlag)
        At3d_WriteFlag(231, at3dData.kerkytheaPointCausticPhotonsFlag)
        At3d_WriteFlag(234, at3dData.kerkytheaPointNegativeFlag)

        At3d_WriteFlag(223, at3dData.kerkytheaSpotShadowFlag)
        At3d_WriteFlag(226, at3dData.kerkytheaSpotSoftShadowFlag)
        At3d_WriteFlag(229, at3dData.kerkytheaSpotGlobalPhotonsFlag)
        At3d_WriteFlag(232, at3dData.kerkytheaSpotCausticPhotonsFlag)
        At3d_WriteFlag(235, at3dData.kerkytheaSpotNegativeFlag)

        'save the data
        At3d_Kerkythea_SetMultiplier(0, at3dData.kerkytheaDirectionalMultiplier)
        ' Values are written after the flags, using the same light-type codes 0, 1 and 2 that
        ' KerkytheaGetData reads them with.
        At3d_Kerkythea_SetMultiplier(1, at3dData.kerkytheaPointMultiplier)
        At3d_Kerkythea_SetMultiplier(2, at3dData.kerkytheaSpotMultiplier)
        At3d_Kerkythea_SetSpotFallOff(0, at3dData.kerkytheaDirectionalFallOff)
        At3d_Kerkythea_SetSpotFallOff(1, at3dData.kerkytheaPointFallOff)
        At3d_Kerkythea_SetSpotFallOff(2, at3dData.kerkytheaSpotFallOff)
        At3d_Kerkythea_SetSpotHotSpot(0, at3dData.kerkytheaDirectionalHotSpot)
        At3d_Kerkythea_SetSpotHotSpot(1, at3dData.kerkytheaPointHotSpot)
        At3d_Kerkythea_SetSpotHotSpot(2, at3dData.kerkytheaSpotHotSpot)
        At3d_Kerkythea_SetSpotHotFraction(at3dData.kerkytheaSpotHotFraction)
        At3d_Kerkythea_SetRadius(0, at3dData.kerkytheaDirectionalRadius)
        At3d_Kerkythea_SetRadius(1, at3dData.kerkytheaPointRadius)
        At3d_Kerkythea_SetRadius(2, at3dData.kerkytheaSpotRadius)

    End Sub

    ''' <summary>
    ''' Pushes at3dData into the controls and sets no stored value itself. Setting Checked raises
    ''' CheckedChanged whenever the state actually changes, so for flags that have a handler in this
    ''' file that handler runs and writes 1 or 0 back. A flag of 5 shows as checked and becomes 1 if
    ''' the box was previously unchecked.
    ''' </summary>
    Public Sub UpdateKerkytheaDisplay()

        'display the data control flags
        If at3dData.kerkytheaUseRadianceFlag Then
            KerkytheaUseRadiance.Checked = True
        Else
            KerkytheaUseRadiance.Checked = False
        End If
        If at3dData.kerkytheaRadianceEmitterFlag Then
            KerkytheaRadianceAsEmitter.Checked = True
        Else
            KerkytheaRadianceAsEmitter.Checked = False
        End If
        If at3dData.kerkytheaUsePngAlphaMasksFlag Then
            KerkytheaUsePngAlphaMasks.Checked = True
        Else
            KerkytheaUsePngAlphaMasks.Checked = False
        End If

        'display the data control flags
        If at3dData.kerkytheaDirectionalAsSpotFlag = 0 Then
            ' Three-way choice: 0 selects omni, 1 sun and any other value spot, so an out-of-range
            ' flag still lands on the last option. Only the chosen option is set to True; none is
            ' set to False.
            KerkytheaDirectionalAsOmni.Checked = True
        ElseIf at3dData.kerkytheaDirectionalAsSpotFlag = 1 Then
            KerkytheaDirectionalAsSun.Checked = True
        Else
            KerkytheaDirectionalAsSpot.Checked = True
        End If
        If at3dData.kerkytheaDirectionalAttenuationFlag = 0 Then
            ' Same 0 / 1 / other mapping onto the three attenuation options; a flag of 7, for
            ' example, selects KerkytheaDirectionalAttenuation3.
            KerkytheaDirectionalAttenuation1.Checked = True
        ElseIf at3dData.kerkytheaDirectionalAttenuationFlag = 1 Then
            KerkytheaDirectionalAttenuation2.Checked = True
        Else
            KerkytheaDirectionalAttenuation3.Checked = True
        End If

        ' Point-up and point-as-spot are plain on/off flags, unlike the three-way directional type
        ' flag above.
        If at3dData.kerkytheaPointUpFlag Then
            KerkytheaPointUp.Checked = True
        Else
            KerkytheaPointUp.Checked = False
        End If

        If at3dData.kerkytheaPointAsSpotFlag Then
            KerkytheaPointAsSpot.Checked = True
        Else
            KerkytheaPointAsSpot.Checked = False
        End If
        If at3dData.kerkytheaPointAttenuationFlag = 0 Then
            ' Point attenuation uses the same three-way mapping as the directional one.
            KerkytheaPointAttenuation1.Checked = True
        ElseIf at3dData.kerkytheaPointAttenuationFlag = 1 Then
            KerkytheaPointAttenuation2.Checked = True
        Else
            KerkytheaPointAttenuation3.Checked = True
        End If

        If at3dData.kerkytheaSpotAttenuationFlag = 0 Then
            ' Spot attenuation follows the same mapping: 0, 1, then anything else.
            KerkytheaSpotAttenuation1.Checked = True
        ElseIf at3dData.kerkytheaSpotAttenuationFlag = 1 Then
            KerkytheaSpotAttenuation2.Checked = True
        Else
            KerkytheaSpotAttenuation3.Checked = True
        End If
        If at3dData.kerkytheaSpotUseHotFractionFlag Then
            KerkytheaUseHotFraction.Checked = True
        Else
            KerkytheaUseHotFraction.Checked = False
        End If
        If at3dData.kerkytheaSpotReplaceFlag Then
            KerkytheaSpotReplace.Checked = True
        Else
            KerkytheaSpotReplace.Checked = False
        End If

        'display the shadows and photons flags
        If at3dData.kerkytheaDirectionalShadowFlag Then
            KerkytheaDirectionalShadow.Checked = True
        Else
            KerkytheaDirectionalShadow.Checked = False
        End If
        If at3dData.kerkytheaDirectionalSoftShadowFlag Then
            KerkytheaDirectionalSoftShadow.Checked = True
        Else
            KerkytheaDirectionalSoftShadow.Checked = False
        End If
        If at3dData.kerkytheaDirectionalGlobalPhotonsFlag Then
            KerkytheaDirectionalGlobalPhotons.Checked = True
        Else
            KerkytheaDirectionalGlobalPhotons.Checked = False
        End If
        If at3dData.kerkytheaDirectionalCausticPhotonsFlag Then
            KerkytheaDirectionalCausticPhotons.Checked = True
        Else
            KerkytheaDirectionalCausticPhotons.Checked = False
        End If
        If at3dData.kerkytheaDirectionalNegativeFlag Then
            KerkytheaDirectionalNegative.Checked = True
        Else
            KerkytheaDirectionalNegative.Checked = False
        End If
        If at3dData.kerkytheaPointShadowFlag Then
            KerkytheaPointShadow.Checked = True
        Else
            KerkytheaPointShadow.Checked = False
        End If
        If at3dData.kerkytheaPointSoftShadowFlag Then
            KerkytheaPointSoftShadow.Checked = True
        Else
            KerkytheaPointSoftShadow.Checked = False
        End If
        If at3dData.kerkytheaPointGlobalPhotonsFlag Then
            KerkytheaPointGlobalPhotons.Checked = True
        Else
            KerkytheaPointGlobalPhotons.Checked = False
        End If
        If at3dData.kerkytheaPointCausticPhotonsFlag Then
            KerkytheaPointCausticPhotons.Checked = True
        Else
            KerkytheaPointCausticPhotons.Checked = False
        End If
        If at3dData.kerkytheaPointNegativeFlag Then
            KerkytheaPointNegative.Checked = True
        Else
            KerkytheaPointNegative.Checked = False
        End If

        If at3dData.kerkytheaSpotShadowFlag Then
            KerkytheaSpotShadow.Checked = True
        Else
            KerkytheaSpotShadow.Checked = False
        End If
        If at3dData.kerkytheaSpotSoftShadowFlag Then
            KerkytheaSpotSoftShadow.Checked = True
        Else
            KerkytheaSpotSoftShadow.Checked = False
        End If
        If at3dData.kerkytheaSpotGlobalPhotonsFlag Then
            KerkytheaSpotGlobalPhotons.Checked = True
        Else
            KerkytheaSpotGlobalPhotons.Checked = False
        End If
        If at3dData.kerkytheaSpotCausticPhotonsFlag Then
            KerkytheaSpotCausticPhotons.Checked = True
        Else
            KerkytheaSpotCausticPhotons.Checked = False
        End If
        If at3dData.kerkytheaSpotNegativeFlag Then
            KerkytheaSpotNegative.Checked = True
        Else
            KerkytheaSpotNegative.Checked = False
        End If

        'display the data
        KerkytheaDirectionalMultiplier.Text = at3dData.kerkytheaDirectionalMultiplier
        ' Numbers are assigned straight to Text through implicit conversion to string;
        ' KerkytheaSetData parses them back with Val.
        KerkytheaPointMultiplier.Text = at3dData.kerkytheaPointMultiplier
        KerkytheaSpotMultiplier.Text = at3dData.kerkytheaSpotMultiplier
        KerkytheaDirectionalFallOff.Text = at3dData.kerkytheaDirectionalFallOff
        KerkytheaPointFallOff.Text = at3dData.kerkytheaPointFallOff
        KerkytheaSpotFallOff.Text = at3dData.kerkytheaSpotFallOff
        KerkytheaDirectionalHotSpot.Text = at3dData.kerkytheaDirectionalHotSpot
        KerkytheaPointHotSpot.Text = at3dData.kerkytheaPointHotSpot
        KerkytheaSpotHotSpot.Text = at3dData.kerkytheaSpotHotSpot
        KerkytheaSpotHotFraction.Text = at3dData.kerkytheaSpotHotFraction
        KerkytheaDirectionalRadius.Text = at3dData.kerkytheaDirectionalRadius
        KerkytheaPointRadius.Text = at3dData.kerkytheaPointRadius
        KerkytheaSpotRadius.Text = at3dData.kerkytheaSpotRadius

    End Sub

#End Region

#Region "Vrml Parameters"

    ''' <summary>
    ''' Mirrors this check box into at3dData as 1 or 0 only; nothing is written through
    ''' At3d_WriteFlag at this point.
    ''' </summary>
    Private Sub VrmlByChiefArchitect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VrmlByChiefArchitect.CheckedChanged

        If VrmlByChiefArchitect.Checked = True Then
            at3dData.vrmlByChiefArchitectFlag = 1
        Else
            at3dData.vrmlByChiefArchitectFlag = 0
        End If

    End Sub

    ''' <summary>
    ''' Also fires when UpdateKerkytheaDisplay sets the box. The stored flag is passed to
    ''' At3d_WriteFlag only when KerkytheaSetData writes index 219.
    ''' </summary>
    Private Sub KerkytheaUsePngAlphaMasks_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KerkytheaUsePngAlphaMasks.CheckedChanged

        If KerkytheaUsePngAlphaMasks.Checked = True Then
            at3dData.kerkytheaUsePngAlphaMasksFlag = 1
        Else
            at3dData.kerkytheaUsePngAlphaMasksFlag = 0
        End If

    End Sub

#End Region

#Region "Text Parameters"

    ''' <summary>
    ''' Each VRML text button stores a fixed code, 0, 1 or 2, without testing Checked, so its
    ''' handler also runs when the button is being cleared; the stored value ends up as the code of
    ''' whichever handler runs last.
    ''' </summary>
    Private Sub VrmlTextNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VrmlTextNo.CheckedChanged
        at3dData.vrmlTextFlag = 0
    End Sub

    Private Sub VrmlTextFlat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VrmlTextFlat.CheckedChanged
        at3dData.vrmlTextFlag = 1
    End Sub

    Private Sub VrmlTextExtruded_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VrmlTextExtruded.CheckedChanged
        at3dData.vrmlTextFlag = 2
    End Sub

    ''' <summary>
    ''' The DXF text buttons follow the same pattern with useDxfTextFlag, storing 0, 1 and 2 for no,
    ''' flat and extruded text.
    ''' </summary>
    Private Sub DxfTextNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DxfTextNo.CheckedChanged
        at3dData.useDxfTextFlag = 0
    End Sub

    Private Sub DxfTextFlat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DxfTextFlat.CheckedChanged
        at3dData.useDxfTextFlag = 1
    End Sub

    Private Sub DxfTextExtruded_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DxfTextExtruded.CheckedChanged
        at3dData.useDxfTextFlag = 2
    End Sub

    ''' <summary>
    ''' Unlike the light flags, this one is written at index 220 on every change, so no separate
    ''' save click is needed.
    ''' </summary>
    Private Sub TextAsText_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextAsText.CheckedChanged
        If TextAsText.Checked = True Then
            at3dData.textAsTextFlag = 1
        Else
            at3dData.textAsTextFlag = 0
        End If
        At3d_WriteFlag(220, at3dData.textAsTextFlag)
    End Sub

#End Region

#Region "Render Data"

    ''' <summary>
    ''' Each shadow and photon handler below turns its check box into 1 or 0 in the matching
    ''' at3dData flag. None calls At3d_ directly, so a change is passed to At3d_WriteFlag only by
    ''' KerkytheaSetData; directional flags go to 221, 224, 227, 230 and 233.
    ''' </summary>
    Private Sub KerkytheaDirectionalShadow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KerkytheaDirectionalShadow.CheckedChanged

        If KerkytheaDirectionalShadow.Checked = True Then
            at3dData.kerkytheaDirectionalShadowFlag = 1
        Else
            at3dData.kerkytheaDirectionalShadowFlag = 0
        End If

    End Sub

    Private Sub KerkytheaDirectionalSoftShadow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KerkytheaDirectionalSoftShadow.CheckedChanged

        If KerkytheaDirectionalSoftShadow.Checked = True Then
            at3dData.kerkytheaDirectionalSoftShadowFlag = 1
        Else
            at3dData.kerkytheaDirectionalSoftShadowFlag = 0
        End If

    End Sub

    Private Sub KerkytheaDirectionalNegative_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KerkytheaDirectionalNegative.CheckedChanged

        If KerkytheaDirectionalNegative.Checked = True Then
            at3dData.kerkytheaDirectionalNegativeFlag = 1
        Else
            at3dData.kerkytheaDirectionalNegativeFlag = 0
        End If

    End Sub

    Private Sub KerkytheaDirectionalGlobalPhotons_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KerkytheaDirectionalGlobalPhotons.CheckedChanged

        If KerkytheaDirectionalGlobalPhotons.Checked = True Then
            at3dData.kerkytheaDirectionalGlobalPhotonsFlag = 1
        Else
            at3dData.kerkytheaDirectionalGlobalPhotonsFlag = 0
        End If

    End Sub

    Private Sub KerkytheaDirectionalCausticPhotons_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KerkytheaDirectionalCausticPhotons.CheckedChanged

        If KerkytheaDirectionalCausticPhotons.Checked = True Then
            at3dData.kerkytheaDirectionalCausticPhotonsFlag = 1
        Else
            at3dData.kerkytheaDirectionalCausticPhotonsFlag = 0
        End If

    End Sub


    ''' <summary>
    ''' Point-light counterparts of the directional handlers, saved to indices 222, 225, 228, 231
    ''' and 234.
    ''' </summary>
    Private Sub KerkytheaPointShadow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KerkytheaPointShadow.CheckedChanged

        If KerkytheaPointShadow.Checked = True Then
            at3dData.kerkytheaPointShadowFlag = 1
        Else
            at3dData.kerkytheaPointShadowFlag = 0
        End If

    End Sub

    Private Sub KerkytheaPointSoftShadow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KerkytheaPointSoftShadow.CheckedChanged

        If KerkytheaPointSoftShadow.Checked = True Then
            at3dData.kerkytheaPointSoftShadowFlag = 1
        Else
            at3dData.kerkytheaPointSoftShadowFlag = 0
        End If

    End Sub

    Private Sub KerkytheaPointNegative_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KerkytheaPointNegative.CheckedChanged

        If KerkytheaPointNegative.Checked = True Then
            at3dData.kerkytheaPointNegativeFlag = 1
        Else
            at3dData.kerkytheaPointNegativeFlag = 0
        End If

    End Sub

    Private Sub KerkytheaPointGlobalPhotons_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KerkytheaPointGlobalPhotons.CheckedChanged

        If KerkytheaPointGlobalPhotons.Checked = True Then
            at3dData.kerkytheaPointGlobalPhotonsFlag = 1
        Else
            at3dData.kerkytheaPointGlobalPhotonsFlag = 0
        End If

    End Sub

    Private Sub KerkytheaPointCausticPhotons_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KerkytheaPointCausticPhotons.CheckedChanged

        If KerkytheaPointCausticPhotons.Checked = True Then
            at3dData.kerkytheaPointCausticPhotonsFlag = 1
        Else
            at3dData.kerkytheaPointCausticPhotonsFlag = 0
        End If

    End Sub

    ''' <summary>
    ''' Spot-light counterparts, saved to indices 223, 226, 229, 232 and 235.
    ''' </summary>
    Private Sub KerkytheaSpotShadow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KerkytheaSpotShadow.CheckedChanged

        If KerkytheaSpotShadow.Checked = True Then
            at3dData.kerkytheaSpotShadowFlag = 1
        Else
            at3dData.kerkytheaSpotShadowFlag = 0
        End If

    End Sub

    Private Sub KerkytheaSpotSoftShadow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KerkytheaSpotSoftShadow.CheckedChanged

        If KerkytheaSpotSoftShadow.Checked = True Then
            at3dData.kerkytheaSpotSoftShadowFlag = 1
        Else
            at3dData.kerkytheaSpotSoftShadowFlag = 0
        End If

    End Sub

    Private Sub KerkytheaSpotNegative_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KerkytheaSpotNegative.CheckedChanged

        If KerkytheaSpotNegative.Checked = True Then
            at3dData.kerkytheaSpotNegativeFlag = 1
        Else
            at3dData.kerkytheaSpotNegativeFlag = 0
        End If

    End Sub

    Private Sub KerkytheaSpotGlobalPhotons_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KerkytheaSpotGlobalPhotons.CheckedChanged

        If KerkytheaSpotGlobalPhotons.Checked = True Then
            at3dData.kerkytheaSpotGlobalPhotonsFlag = 1
        Else
            at3dData.kerkytheaSpotGlobalPhotonsFlag = 0
        End If

    End Sub

    Private Sub KerkytheaSpotCausticPhotons_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KerkytheaSpotCausticPhotons.CheckedChanged

        If KerkytheaSpotCausticPhotons.Checked = True Then
            at3dData.kerkytheaSpotCausticPhotonsFlag = 1
        Else
            at3dData.kerkytheaSpotCausticPhotonsFlag = 0
        End If

    End Sub

#End Region

#Region "Stage"

    ''' <summary>
    ''' Each stage check box stores 1 or 0 in at3dData and writes it at once through At3d_WriteFlag:
    ''' 236 for display, 237 for squares, 238 for the texture image and 239 for the origin.
    ''' </summary>
    Private Sub DisplayStage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisplayStage.CheckedChanged

        If DisplayStage.Checked = True Then
            at3dData.stageUseFlag = 1
        Else
            at3dData.stageUseFlag = 0
        End If
        At3d_WriteFlag(236, at3dData.stageUseFlag)

    End Sub


    ''' <summary>
    ''' Written to index 239, after the flag is normalised to 1 or 0.
    ''' </summary>
    Private Sub StageUseOrigin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StageUseOrigin.CheckedChanged

        If StageUseOrigin.Checked = True Then
            at3dData.stageOriginFlag = 1
        Else
            at3dData.stageOriginFlag = 0
        End If
        At3d_WriteFlag(239, at3dData.stageOriginFlag)

    End Sub

    ''' <summary>
    ''' Written to index 237.
    ''' </summary>
    Private Sub StageUseSquares_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StageUseSquares.CheckedChanged

        If StageUseSquares.Checked = True Then
            at3dData.stageSquaresFlag = 1
        Else
            at3dData.stageSquaresFlag = 0
        End If
        At3d_WriteFlag(237, at3dData.stageSquaresFlag)

    End Sub

    ''' <summary>
    ''' Written to index 238; choosing the image itself is done separately by GetStageImage.
    ''' </summary>
    Private Sub StageUseTexture_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StageUseTexture.CheckedChanged

        If StageUseTexture.Checked = True Then
            at3dData.stageImageFlag = 1
        Else
            at3dData.stageImageFlag = 0
        End If
        At3d_WriteFlag(238, at3dData.stageImageFlag)

    End Sub

    ''' <summary>
    ''' Delegates entirely to at3dData; nothing on the form is refreshed here.
    ''' </summary>
    Private Sub GetStageImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetStageImage.Click
        at3dData.GetStageImage()
    End Sub

    ''' <summary>
    ''' Reads all five stage values before a single At3d_SetStageGrid call, so the grid changes as a
    ''' whole. Val turns a blank or non-numeric box into 0; an empty spacing box, for example, sends
    ''' spacing 0 along with the other four values.
    ''' </summary>
    Private Sub ChangeStage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeStage.Click

        'gather the data
        at3dData.stageSpacing = Val(StageGridSpacing.Text)
        at3dData.stageWidth = Val(StageWidth.Text)
        at3dData.stageDepth = Val(StageDepth.Text)
        at3dData.stageOriginX = Val(StageOriginX.Text)
        at3dData.stageOriginY = Val(StageOriginY.Text)
        ' at3dData keeps the same values that are passed here, so it stays in step with what was
        ' sent.
        At3d_SetStageGrid(at3dData.stageSpacing, at3dData.stageWidth, at3dData.stageDepth, at3dData.stageOriginX, at3dData.stageOriginY)

    End Sub


#End Region

#Region "Reduce Polygons"

    ''' <summary>
    ''' Starts a reduction session, then shows the name and counts at3dData holds for it; Okay and
    ''' Cancel below end the session.
    ''' </summary>
    Private Sub ReducePolygonsStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReducePolygonsStart.Click

        'start reducing polygons
        at3dData.StartReducePolygons()

        'display the current info
        ReducePolygonsDisplayData()

    End Sub

    Private Sub ReducePolygonsOkay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReducePolygonsOkay.Click
        ' Ends the session with 1 from Okay, where Cancel passes 0. Neither button refreshes the
        ' displayed counts.
        At3d_StopReducePolygons(1)
    End Sub

    Private Sub ReducePolygonsCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReducePolygonsCancel.Click
        At3d_StopReducePolygons(0)
    End Sub

    ''' <summary>
    ''' After a layer is chosen, the name and counts are redisplayed so the boxes match what
    ''' at3dData now holds.
    ''' </summary>
    Private Sub ReducePolygonsSelectLayer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReducePolygonsSelectLayer.Click

        'select the layer
        at3dData.SelectReducePolygonsLayer()

        'display the current info
        ReducePolygonsDisplayData()

    End Sub

    ''' <summary>
    ''' Uses the vertex target typed into ReducePolygonsVertex1 as is, with no step applied.
    ''' Redisplaying afterwards shows whatever target and triangle count at3dData holds after the
    ''' reduction.
    ''' </summary>
    Private Sub ReducePolygonsSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReducePolygonsSet.Click

        'get new info
        ReducePolygonsGetVertices()

        'reduce polygons
        at3dData.DoReducePolygons()

        'display the current info
        ReducePolygonsDisplayData()

    End Sub

    ''' <summary>
    ''' Reads both the typed target and the step before adjusting, so a target the user has just
    ''' edited is respected. A target of 500 with step 50 becomes 450. No floor is applied here, so
    ''' 30 with step 50 would pass -20 on to DoReducePolygons.
    ''' </summary>
    Private Sub ReducePolygonsDecrease_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReducePolygonsDecrease.Click

        'get new info
        ReducePolygonsGetVertices()
        ReducePolygonsGetStep()

        'decrease polygons
        at3dData.reducePolygonsVertices1 -= at3dData.reducePolygonsStep

        'reduce polygons
        at3dData.DoReducePolygons()

        'display the current info
        ReducePolygonsDisplayData()

    End Sub

    ''' <summary>
    ''' Mirror of Decrease: 500 with step 50 becomes 550. The boxes are read fresh on each click, so
    ''' repeated clicks step from whatever value is shown.
    ''' </summary>
    Private Sub ReducePolygonsIncrease_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReducePolygonsIncrease.Click

        'get new info
        ReducePolygonsGetVertices()
        ReducePolygonsGetStep()

        'increase polygons
        at3dData.reducePolygonsVertices1 += at3dData.reducePolygonsStep

        'reduce polygons
        at3dData.DoReducePolygons()

        'display the current info
        ReducePolygonsDisplayData()

    End Sub

    ''' <summary>
    ''' Shows the layer name and the 0 and 1 pairs of vertex and triangle counts side by side.
    ''' ReducePolygonsVertex1 is also where ReducePolygonsGetVertices reads the next target, so
    ''' redisplaying overwrites any edit in that box.
    ''' </summary>
    Private Sub ReducePolygonsDisplayData()

        'display the current info
        ReducePolygonsName.Text = at3dData.reducePolygonsName
        ReducePolygonsVertex0.Text = at3dData.reducePolygonsVertices0
        ReducePolygonsTriangle0.Text = at3dData.reducePolygonsTriangles0
        ReducePolygonsVertex1.Text = at3dData.reducePolygonsVertices1
        ReducePolygonsTriangle1.Text = at3dData.reducePolygonsTriangles1

    End Sub

    ''' <summary>
    ''' Val gives 0 for a blank or non-numeric box, so an empty target is passed on as 0 vertices.
    ''' </summary>
    Private Sub ReducePolygonsGetVertices()

        at3dData.reducePolygonsVertices1 = Val(ReducePolygonsVertex1.Text)

    End Sub

    ''' <summary>
    ''' Clamps the step to at least 1, so a blank, zero or negative box (Val giving 0, or -5)
    ''' becomes 1 and Increase or Decrease always moves the target.
    ''' </summary>
    Private Sub ReducePolygonsGetStep()

        at3dData.reducePolygonsStep = Val(ReducePolygonsStep.Text)
        If at3dData.reducePolygonsStep < 1 Then at3dData.reducePolygonsStep = 1

    End Sub

#End Region

End Class

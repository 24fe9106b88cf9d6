Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Imports System.Text
Imports System.IO
Imports System
Imports System.Math


Partial Public Class CAt3dData
    Inherits Object



    Sub Transfer_Material_ToDll(ByVal index As Integer)         ' Transfers RGB, Material, and texture from TransferList() to dll.

        Dim a As Integer
        Dim b() As Byte

        Dim layerName() As Byte = New Byte(LEN_LAYER_NAME - 1) {}

        layerName = AE.GetBytes(dataList(index).name)

        ' colorRGB (code 15) is sent only when at least one of the ambient, diffuse, reflection or
        ' specular single-value flags is 1. The transparency flag does not count here.
        a = 0
        If (useAmbient1Flag = 1) Then a = 1
        If (useDiffuse1Flag = 1) Then a = 1
        If (useReflection1Flag = 1) Then a = 1
        If (useSpecular1Flag = 1) Then a = 1
        If (a = 1) Then                               '                   This is slightly different from RWX MATERIAL command.
            At3d_SetMaterial_F3(layerName(0), 15, dataList(index).colorRGB.red)         ' This command now set colorRGB directly (3DS colors)
        End If                                                                          '  instead of coloring it using the Material Diffuse or Ambient value.

        ' Each material property has a single-value code and an RGB code: 2/3 diffuse, 0/1
        ' ambient, 13/14 reflection, 4/5 specular, 9/10 transparency. Only one of each pair is
        ' sent.
        If (useDiffuse1Flag = 1) Then                                                   ' Default is rgb.
            At3d_SetMaterial_F1(layerName(0), 2, dataList(index).diffuse1)
        Else
            At3d_SetMaterial_F3(layerName(0), 3, dataList(index).diffuseRGB.red)
        End If

        If (useAmbient1Flag = 1) Then                                                   ' Default is rgb.
            At3d_SetMaterial_F1(layerName(0), 0, dataList(index).ambient1)
        Else
            At3d_SetMaterial_F3(layerName(0), 1, dataList(index).ambientRGB.red)
        End If

        If (useReflection1Flag = 1) Then                                                ' Default is rgb.
            At3d_SetMaterial_F1(layerName(0), 13, dataList(index).reflection1)        ' dataList().reflection1 now holds the average from reflectionRGB so
        Else                                                                            ' must check there are not both a reflection and a reflectionRGB
            At3d_SetMaterial_F3(layerName(0), 14, dataList(index).reflectionRGB.red)
        End If

        If (useSpecular1Flag = 1) Then                                                  ' Default is rgb.
            At3d_SetMaterial_F1(layerName(0), 4, dataList(index).specular1)
        Else
            At3d_SetMaterial_F3(layerName(0), 5, dataList(index).specularRGB.red)
        End If

        At3d_SetMaterial_F3(layerName(0), 6, dataList(index).emissiveRGB.red)         ' Emissive is always rgb.
        At3d_SetMaterial_F1(layerName(0), 7, dataList(index).roughness)
        At3d_SetMaterial_F1(layerName(0), 8, dataList(index).shininess)

        If (useTransparency1Flag = 1) Then                                               ' Default is rgb.
            At3d_SetMaterial_F1(layerName(0), 9, dataList(index).transparency1)
        Else
            At3d_SetMaterial_F3(layerName(0), 10, dataList(index).transparencyRGB.red)
        End If
        At3d_SetMaterial_I1(layerName(0), 100, dataList(index).dxfColor)
        At3d_SetMaterial_I1(layerName(0), 101, dataList(index).doubleSided)

        At3d_SetMaterial_F1(layerName(0), 11, dataList(index).indexRefraction)
        At3d_SetMaterial_F1(layerName(0), 12, dataList(index).creaseAngle)
        At3d_SetMaterial_I1(layerName(0), 102, dataList(index).rwxGeometrySampling)
        At3d_SetMaterial_I1(layerName(0), 103, dataList(index).rwxLightSampling)
        At3d_SetMaterial_I1(layerName(0), 104, dataList(index).rwxTextureModes)
        At3d_SetMaterial_I1(layerName(0), 105, dataList(index).rwxTag)

        Dim texturePathName() As Byte = New Byte(MAX_PATH - 1) {}
        ' In VB a null string compares equal to Nothing just as an empty one does, so both make no
        ' texture call.
        If (dataList(index).texturePathName <> Nothing) Then
            If (Not (dataList(index).texturePathName.Length = 0)) Then
                Dim temp1_Byte() As Byte = AE.GetBytes(dataList(index).texturePathName)
                At3d_SetTextureName(layerName(0), temp1_Byte(0))
            End If
        End If

        b = New Byte(MAX_PATH - 1) {}
        If (dataList(index).maskPathName <> Nothing) Then
            If (Not (dataList(index).maskPathName.Length = 0)) Then
                Dim temp1_Byte() As Byte = AE.GetBytes(dataList(index).maskPathName)
                At3d_SetMaskName(layerName(0), temp1_Byte(0))
            End If
        End If


    End Sub

    Sub TransferFromDll(ByVal fastFlag As Integer)               ' Moves all data from dll to layer matrix TransferList().
        ' Clearing first means an empty dll or a failed transfer leaves dataCount at 0.
        ClearTransferData()                                      ' if fastFlag = 1  then no vertex color changes.
        dataCount = At3d_LayerCount()

        ' At3d_TransferFrom_Start is never called for an empty dll, so no matching Stop is needed
        ' on this path.
        If dataCount = 0 Then Return                               ' Nothing in dll to transfer, so quit.
        ReDim dataList(dataCount - 1)

        Dim a, j As Integer
        Dim i As Integer
        Dim temp_Integer As Integer
        Dim layerNumber As Integer
        Dim layerName() As Byte
        Dim parentName() As Byte
        Dim b As Integer


        temp_Integer = Me.transferFromTypeFlag                      ' Save original transferFromTypeFlag value.
        ' The dll may return a different type flag than the one requested. The loop below tests
        ' the returned value, and the caller's value is restored at the end.
        Me.transferFromTypeFlag = At3d_TransferFrom_Start(Me.transferFromTypeFlag)   '  then tell dll what type of objects to transfer.

        layerNumber = 0
        layerName = New Byte(LEN_LAYER_NAME - 1) {}
        parentName = New Byte(LEN_LAYER_NAME - 1) {}

        b = 0
        For a = 0 To dataCount - 1                               ' Go thru each dll layer and transfer to dataList().

            layerNumber = At3d_GetNextLayer(layerNumber, layerName(0))    ' Get layerName and pass it back as a string.
            ' A zero cursor ends the walk early. Entries of dataList that were not reached keep a
            ' Nothing name, and TransferToDll skips such entries.
            If (layerNumber = 0) Then Exit For

            ' GetString decodes all 80 bytes, so the name keeps the buffer's trailing zero
            ' characters. GetBytes on that name later gives back an 80-byte buffer that still ends
            ' in zeros.
            dataList(a).name = AE.GetString(layerName)

            At3d_GetLayerParent(layerName(0), parentName(0))
            dataList(a).parentName = AE.GetString(parentName)

            At3d_GetLayerPivotPoint(layerName(0), dataList(a).pivotPoint.x)

            b = Transfer_Face_Verts_FromDll(fastFlag, a)      ' Get face verts for current layer.

            j = 0
            ' UVs are pulled only when the type flag returned by At3d_TransferFrom_Start is 0 or
            ' 1. Other returned values skip UVs but still move normals, colours, lines, clouds and
            ' material.
            If (Me.transferFromTypeFlag = 0) Then             ' Must check for problems on program side because dll
                j = 1                                         '  can only see one flag setting at a time when it is
            ElseIf (Me.transferFromTypeFlag = 1) Then         '  using this function or it has an incomplete transfer.
                j = 1
            End If

            If ((b = 0) And (j = 1)) Then                     ' Got some face verts, so move texture uvs too.
                b = Transfer_Face_UVs_FromDll(fastFlag, a)
            End If

            If (b = 0) Then
                b = Transfer_Face_VNormals_FromDll(fastFlag, a)  ' get vert normals if any are in dll.
            End If

            If (b = 0) Then
                b = Transfer_Face_VColors_FromDll(fastFlag, a)   ' get vert colors if any are in dll.
            End If

            If (b = 0) Then
                b = Transfer_2DLines_FromDll(fastFlag, a)      ' Get lines for current layer unless there is a problem.
            End If

            If (b = 0) Then
                b = Transfer_PointCloud_FromDll(fastFlag, a)   ' Get cloud for current layer unless there is a problem.
            End If

            If (b = 0) Then
                Transfer_Material_FromDll(a)                   ' Get material and texture for current layer.
                                                            '  Never returns bad even for no material.
            End If

            If b <> 0 Then Exit For
        Next

        ' Any nonzero result from a layer throws away all layers already copied, so dataList is
        ' either complete or empty.
        If (b <> 0) Then
            ClearTransferData()
        End If

        ' TransferFrom_Stop runs on success and on failure, after any clearing.
        Call At3d_TransferFrom_Stop()                          ' Done transfering everything from the dll

        Me.transferFromTypeFlag = temp_Integer               ' Reset transferFromTypeFlag.
    End Sub

    Sub TransferToDll(ByVal fastFlag As Integer)       ' Moves all data from layer matrix to dll.

        If (dataCount = 0) Then Return                   ' Nothing to transfer.

        Dim a As Integer
        Dim b As Integer
        Dim c As Integer
        Dim d As Integer
        Dim e As Integer
        Dim f As Integer

        Dim layerName() As Byte
        Dim parentName() As Byte

        ' a is only assigned for layers that carry data, and it decides both the early Exit For
        ' and the final Clear_All_Objects. It must start at 0 so that skipped layers count as
        ' success.
        a = 0                 ' very important to clear this out.

        For b = 0 To dataCount - 1       ' Go thru and transfer all triangles in layer matrix to the dll.

            c = 1                         ' Set c = 1 to create layers.
            d = 1
            e = 1

            ' A layer with no name is skipped for all three kinds of data and again in the parent
            ' pass.
            If (dataList(b).name Is Nothing) Then
                c = 0
                d = 0
                e = 0
            Else
                ' Faces need vertices in at least one of the four vertex arrays plus xyzIndex,
                ' lines need 2D vertices plus edge2D, and clouds need cloud points. A layer with
                ' none of these is not created at all.
                If ((dataList(b).xyz3D Is Nothing) And (dataList(b).xyzFloat3D Is Nothing) And (dataList(b).xyz_uv Is Nothing) And (dataList(b).xyzFloat_uv Is Nothing)) Then
                    c = 0
                End If

                If (dataList(b).xyzIndex Is Nothing) Then c = 0

                If ((dataList(b).xyz2D Is Nothing) And (dataList(b).xyzFloat2D Is Nothing)) Then d = 0

                If (dataList(b).edge2D Is Nothing) Then d = 0

                If ((dataList(b).xyzCloud Is Nothing) And (dataList(b).xyzFloatCloud Is Nothing)) Then e = 0

            End If

            If ((c Or d Or e) <> 0) Then

                layerName = AE.GetBytes(dataList(b).name)
                If (At3d_CreateLayer(layerName(0)) = 0) Then ' Set up a layer to be filled with a obj.
                    a = 1                                      ' Counts as one error, so the dll is emptied below.
                    Exit For
                End If

                If (c <> 0) Then
                    a = Transfer_Face_Verts_ToDll(fastFlag, b)  ' Transfer face verts to dll.
                    If (a = 0) Then
                        a = Transfer_Face_UVs_ToDll(fastFlag, b)  ' Transfer face uvs to dll.
                    End If
                    If (a = 0) Then
                        a = Transfer_Face_VNormals_ToDll(fastFlag, b)  ' Transfer face vertex normals to dll.
                    End If
                    If (a = 0) Then
                        a = Transfer_Face_VColors_ToDll(fastFlag, b)  ' Transfer face vertex colors to dll.
                    End If
                End If

                ' With Option Strict Off, (a = 0) becomes -1 when true. -1 And d gives 1 when d =
                ' 1 and 0 when d = 0, so the test works as a logical And.
                If ((a = 0) And d) Then
                    a = Transfer_2DLines_ToDll(fastFlag, b)     ' Transfers lines to dll.
                End If

                If ((a = 0) And e) Then
                    a = Transfer_PointCloud_ToDll(fastFlag, b)   ' Transfer point clouds to dll.
                End If

                If (a = 0) Then
                    Transfer_Material_ToDll(b)                 ' Transfers RGB, Material, and texture in  layer struc to dll.
                End If
                                                                ' Note that the transfers return different error numb codes
                Me.fileLoaded = 1                             ' so it is important that they write to a rather than b in this
            End If                                          ' function to keep the correct error return code from the first
            If a > 0 Then Exit For                       ' problem and not to reset it to later transfer error returns like 0.

        Next

        ' TransferDone is called even after a failure, before the dll is emptied below.
        Call At3d_TransferDone()                         ' Finished transfering everything to the dll.

        ' Parents and pivot points are set only after every layer has been created. A parent
        ' listed later in dataList than its child then already exists in the dll.
        If (a = 0) Then                                  ' Need to transfer parents layers and pivot points last.

            For b = 0 To dataCount - 1
                If (dataList(b).name Is Nothing) Then Continue For
                layerName = AE.GetBytes(dataList(b).name)   ' Transfer current layer name to dll.

                If (dataList(b).parentName Is Nothing) Then
                    ' A layer without a parent name passes 0 in place of a name buffer.
                    At3d_SetLayerParent(layerName(0), 0)
                Else
                    parentName = AE.GetBytes(dataList(b).parentName) 'Transfer current parent name to dll.
                    At3d_SetLayerParent(layerName(0), parentName(0))
                End If

                At3d_SetLayerPivotPoint(layerName(0), dataList(b).pivotPoint.x)   ' Transfer current pivot point.

            Next
        End If

        If (a <> 0) Then Call Clear_All_Objects()        ' The transfer did not work so return dll to empty.

    End Sub


    Sub ClearTransferData()     ' Clears out the data in the layer matrix.

        dataList = Nothing      ' Free up this vertice/triangle memory in layer matrix.

        dataCount = 0           ' Reset data count to 0.

    End Sub


    Sub MergeVertices()                 ' This function tells the dll to go thru and find float vertices that
        '    are close to each other and merge them into one vertice
        Dim pp(2) As Double


        pp(0) = 0.01 : pp(1) = 0.01 : pp(2) = 0.01

        Call At3d_MergeVertices(0, pp)
    End Sub

    Sub DeleteLayer()
        ' With zero or one layer nothing is deleted, so the dll always keeps at least one layer.
        If (At3d_LayerCount <= 1) Then Exit Sub
        Dim i As Integer
        Dim layerNumber As Integer
        Dim layerName() As Byte

        layerName = New Byte(LEN_LAYER_NAME - 1) {}

        ' GetNextLayer takes a cursor (0 for the first layer), fills the name buffer and returns
        ' the cursor for the next call. It returns 0 when there are no more layers.
        layerNumber = At3d_GetNextLayer(0, layerName(0))
        If (layerNumber = 0) Then Exit Sub

        ' The first call only steps past the first layer. The layer deleted is always the second
        ' one, so the first layer is never removed here.
        layerNumber = At3d_GetNextLayer(layerNumber, layerName(0))
        If (layerNumber = 0) Then Exit Sub

        Call At3d_DeleteLayer(layerName(0))
    End Sub

    Sub MakeSmooth1()                          ' Makes all vertex normals for all layers.
        Call At3d_VertNormAllCalculate()
    End Sub

    Sub MakeSmooth2()                          ' Makes all vertex normals one layer at a time.
        Dim a As Integer
        Dim layerName() As Byte

        layerName = New Byte(LEN_LAYER_NAME - 1) {}

        ' The same 80-byte buffer is refilled for each layer, and the loop ends when the returned
        ' cursor is 0.
        a = At3d_GetNextLayer(0, layerName(0))
        While (a <> 0)
            Call At3d_VertNormCalculate(layerName(0))
            a = At3d_GetNextLayer(a, layerName(0))
        End While
    End Sub

    Sub EraseSmooth1()                         ' Erases all vertex normals for all layers.
        Call At3d_VertNormAllErase()
    End Sub

    Sub EraseSmooth2()                         ' Erases all vertex normals one layer at a time.
        Dim a As Integer
        Dim layerName() As Byte

        layerName = New Byte(LEN_LAYER_NAME - 1) {}

        ' Walks the layers with the same cursor pattern as MakeSmooth2.
        a = At3d_GetNextLayer(0, layerName(0))

        While (a <> 0)
            Call At3d_VertNormErase(layerName(0))
            a = At3d_GetNextLayer(a, layerName(0))
        End While
    End Sub

    Sub SelectFont()        ' This function allows the user to pick a font from the computer font list window.
        DotNetBugFix.ResetFPCR()
        Dim fileDialog As New System.Windows.Forms.FontDialog()
        Dim fontStyle1 As System.Drawing.FontStyle
        fileDialog.FontMustExist = True
        If (Me.textBoldFlag <> 0) Then
            If (Me.textItalicFlag <> 0) Then
                fontStyle1 = System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic
            Else
                fontStyle1 = System.Drawing.FontStyle.Bold
            End If
        ElseIf (Me.textItalicFlag <> 0) Then
            fontStyle1 = System.Drawing.FontStyle.Italic
        Else
            fontStyle1 = System.Drawing.FontStyle.Regular
        End If

        fileDialog.Font = New System.Drawing.Font(Me.textFaceName, 16.0F, fontStyle1)
        ' Any result other than Cancel is treated as a confirmed choice.
        If fileDialog.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel Then
            If fileDialog.Font.Bold Then
                Me.textBoldFlag = 1
            Else
                Me.textBoldFlag = 0
            End If
            If fileDialog.Font.Italic Then
                Me.textItalicFlag = 1
            Else
                Me.textItalicFlag = 0
            End If
            Me.textFaceName = fileDialog.Font.Name
        End If

    End Sub

    Sub GetFontDirectory()      ' This function sets fontPath to the folder of a selected font.ttf.
        Dim fileDialog As System.Windows.Forms.OpenFileDialog
        Dim initialDirectory As String

        initialDirectory = "c:\"

        If fontPath = Nothing Then
            initialDirectory = "c:\"
        End If

        fileDialog = New System.Windows.Forms.OpenFileDialog()  ' Open a dialog to get path to font.ttf file.

        fileDialog.InitialDirectory = initialDirectory
        fileDialog.Filter = "TrueType Font (*.ttf)|*.ttf|All Files (*.*)|*.*"
        fileDialog.FilterIndex = 1
        fileDialog.CheckFileExists = True
        fileDialog.CheckPathExists = True
        fileDialog.RestoreDirectory = True

        If fileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then       ' If fileDialog.ShowDialog, then FileName property set to selected file.
            ' Only the folder is kept. The chosen file name is discarded.
            fontPath = Path.GetDirectoryName(fileDialog.FileName)
        End If
    End Sub

    Sub ConvertText(ByVal unicodeFlag As Integer)
        Dim data1() As Byte
        ' All text options are written to the dll before the conversion call below.
        Call At3d_WriteFlag(52, textPoints)
        Call At3d_WriteFlag(53, textBoldFlag)
        Call At3d_WriteFlag(54, textItalicFlag)
        Call At3d_WriteFlag(268, textOnCurveFlag)
        Call At3d_WriteFlag(269, textOrigVertsFlag)
        Call At3d_WriteFlag(270, textAllCharsFlag)
        Call At3d_WriteFlag(55, textReduceFlag)
        Call At3d_WriteFlag(56, textJoinFlag)
        Call At3d_WriteFlag(57, textFaceFlag)
        Call At3d_WriteFlag(58, textExtrudeFlag)
        Call At3d_WriteFlag(59, textLayersFlag)
        Call At3d_WriteFlag(60, textStencilFlag)
        Call At3d_WriteFlag(61, textPlusCoreFlag)
        Call At3d_WriteFlag(267, textReverseOutlinesFlag)

        If textFaceName <> Nothing Then
            If Not (textFaceName.Length = 0) Then
                data1 = AE.GetBytes(textFaceName)
                Call At3d_TTF_SetFaceName(data1(0))      ' Set font face name to be used in conversion.
            End If
        End If

        If fontPath <> Nothing Then
            If Not (fontPath.Length = 0) Then
                data1 = AE.GetBytes(fontPath)
                Call At3d_TTF_SetFontPath(data1(0))      ' Set font path to be used in conversion.
            End If
        End If

        Call At3d_TTF_SetHeight(textHeight)
        Call At3d_TTF_SetDepth(textDepth)
        Call At3d_TTF_SetBorder(textBorder)
        ' fileLoaded stays 0 when the chosen text is null or empty, because no conversion is run
        ' then.
        fileLoaded = 0
        If unicodeFlag <> 0 Then
            If textUnicodeText <> Nothing Then
                If Not (textUnicodeText.Length = 0) Then
                    Dim a As Integer, b As Integer
                    Dim char1() As Char = textUnicodeText.ToCharArray()  'Convert unicode text to dll array format.
                    b = char1.Length
                    ' The buffer holds 257 UInt16 slots (0 to 256). At most 256 characters are
                    ' copied and the terminator lands at index b or at 255. "Hi" gives 72, 105, 0.
                    ' A 300-character text keeps 255 characters, because slot 255 is then
                    ' overwritten with 0.
                    Dim char2() As UInt16 = New UInt16(256) {}
                    For a = 0 To b - 1
                        If (a < 256) Then char2(a) = AscW(char1(a))
                    Next
                    If (b < 255) Then
                        char2(b) = 0
                    Else
                        char2(255) = 0
                    End If
                    fileLoaded = At3d_TTF_Unicode_To_3D(char2(0))
                End If
            End If
        Else
            If textText <> Nothing Then
                If Not (textText.Length = 0) Then
                    ' ASCIIEncoding turns every character above 127 into "?", so text outside
                    ' ASCII has to go through the unicode branch with unicodeFlag set.
                    data1 = AE.GetBytes(textText & vbNullChar)
                    fileLoaded = At3d_TTF_To3D(data1(0))           ' Convert text to 3d.
                End If
            End If

        End If

    End Sub


    Sub GetDefaultMaterials()      ' This sub is used to find out what the default
        '     values are for te same variables in the .ini file.
        Call At3d_GetDefaultMaterial_I1(100, Me.defaultDxfColor)
        Call At3d_GetDefaultMaterial_I1(101, Me.defaultDoubleSided)
        Call At3d_GetDefaultMaterial_I1(102, Me.defaultRwxGeometrySampling)
        Call At3d_GetDefaultMaterial_I1(103, Me.defaultRwxLightSampling)
        Call At3d_GetDefaultMaterial_I1(104, Me.defaultRwxTextureModes)
        Call At3d_GetDefaultMaterial_I1(105, Me.defaultRwxClumpTag)

        Call At3d_GetDefaultMaterial_F1(0, Me.defaultAmbient1)
        Call At3d_GetDefaultMaterial_F1(2, Me.defaultDiffuse1)
        Call At3d_GetDefaultMaterial_F1(4, Me.defaultSpecular1)
        Call At3d_GetDefaultMaterial_F1(7, Me.defaultRoughness)
        Call At3d_GetDefaultMaterial_F1(8, Me.defaultShininess)
        Call At3d_GetDefaultMaterial_F1(9, Me.defaultTransparency1)
        Call At3d_GetDefaultMaterial_F1(11, Me.defaultIndexOfRefraction)
        Call At3d_GetDefaultMaterial_F1(12, Me.defaultCreaseAngle)

        Call At3d_GetDefaultMaterial_F3(1, Me.defaultAmbientRGB.red)
        Call At3d_GetDefaultMaterial_F3(15, Me.defaultColorRGB.red)
        Call At3d_GetDefaultMaterial_F3(3, Me.defaultDiffuseRGB.red)
        Call At3d_GetDefaultMaterial_F3(5, Me.defaultSpecularRGB.red)
        Call At3d_GetDefaultMaterial_F3(6, Me.defaultEmissiveRGB.red)
        Call At3d_GetDefaultMaterial_F3(10, Me.defaultTransparencyRGB.red)

    End Sub

    Sub StartStopAlign()  ' This command is somewhat like CAt3D_MERGE_OBJECTS because it
        '    spins, aligns, and flips an layer to a parent user selected layer.


        Call At3d_AlignActivate()      ' This toggles between setting one layer as a parent or
        '                                   activating the align process between the parent and
        '                                   non selected layers.

        Dim layerName() As Byte

        layerName = New Byte(LEN_LAYER_NAME - 1) {}
        ' Storing the returned cursor lets SelectAlignLayer step on from this layer.
        alignNextLayer = At3d_GetNextLayer(0, layerName(0)) ' Get name of layer to use as parent.
        alignName = AE.GetString(layerName)
        Call At3d_AlignSelectLayer(layerName(0))     ' Set this layer as the new parent
        '                                   layer and start the alignment activated.
    End Sub

    Sub SelectAlignLayer()
        '																****************************************************
        '																* This function selects a new layer to be the parent
        '																*   layer in align mode.
        '																****************************************************

        Dim layerName() As Byte

        layerName = New Byte(LEN_LAYER_NAME - 1) {}
        ' alignNextLayer is the cursor from the previous call. After the last layer it becomes 0,
        ' and the next call then starts again from the first layer.
        alignNextLayer = At3d_GetNextLayer(alignNextLayer, layerName(0))    ' Get name of layer to use as parent.
        alignName = AE.GetString(layerName)
        Call At3d_AlignSelectLayer(layerName(0))                ' Set this layer as the new parent layer.
    End Sub


    Sub FlipAlignLayer() ' If a layer was selected in StartStopAlign() using the displayed parent layer name
        '       this function will flip it also as if it was the parent layer in edit mode.

        Dim layerName() As Byte

        layerName = New Byte(LEN_LAYER_NAME - 1) {}
        ' alignName came from an 80-byte GetString in StartStopAlign or SelectAlignLayer. GetBytes
        ' therefore returns the same zero-padded 80 bytes the dll handed out.
        layerName = AE.GetBytes(alignName)
        Call At3d_AlignDoLayerFlip(layerName(0))   ' Spin and flip the selected layer onto the parent layer.
    End Sub


    Sub SpecialTransferFromDll(ByVal fastFlag As Integer)        ' This merges all layers and
        '     then moves the results to the layer matrix.
        Dim a As Integer, b As Integer
        Dim temp_Integer As Integer

        Dim layerName() As Byte

        ClearTransferData()                                      ' Clears out the data in the layer matrix.

        dataCount = At3d_LayerCount()

        If (dataCount = 0) Then Exit Sub        ' Nothing in dll to transfer so quit.

        layerName = New Byte(LEN_LAYER_NAME - 1) {}

        a = 0

        ' fastFlag selects marking all layers at once. Otherwise each layer is marked by name.
        If fastFlag <> 0 Then
            Call At3d_MarkObjectFaceColor()  ' Need to merge all layers by faceColor.
        Else
            For b = 0 To dataCount - 1          ' Go through all layers in the dll.

                a = At3d_GetNextLayer(a, layerName(0))       ' Get next layer to test.
                If (a <> 0) Then
                    Call At3d_MarkFaceColor(layerName(0))    ' Change faceColor of layerName to a marked state.
                End If
            Next
        End If

        ' Flag 93 is cleared only for the merge. Afterwards it is written as 1, not back to
        ' whatever it held before.
        At3d_WriteFlag(93, 0)
        Call At3d_MergeObjects(1)       ' Tell dll to merge all marked faceColor layers into one layer.
        At3d_WriteFlag(93, 1)

        ' The merge changes the layer count, so it is read again. dataList is sized to this count,
        ' but only entry 0 is filled.
        dataCount = At3d_LayerCount()          ' Now if all layers were merged the layerCount is now 1.

        If dataCount = 0 Then Exit Sub        ' OOpps, all layers were lost in merge so quit.

        ReDim dataList(dataCount - 1)         ' Make the dim in the layer structure the right size for the one layer.

        temp_Integer = Me.transferFromTypeFlag                      ' Save original transferFromTypeFlag value.
        Me.transferFromTypeFlag = At3d_TransferFrom_Start(Me.transferFromTypeFlag)   '  then tell dll what type of objects to transfer.

        a = At3d_GetNextLayer(0, layerName(0))       ' Get first layerName from dll.
        If (a <> 0) Then

            dataList(0).name = AE.GetString(layerName)    ' Now transfer data from just changed layer.
            b = 0
            b = Transfer_Face_Verts_FromDll(fastFlag, 0)      ' Get face verts for layer.
            If (b = 0) Then
                ' This path moves face verts and face colours only, with no UVs, normals, lines,
                ' clouds or material.
                b = Transfer_Face_Colors_FromDll(fastFlag, 0)     ' Get face colors for layer.
            End If
            If (b <> 0) Then
                ClearTransferData()                   ' TRANSFER must have been bad so clear layer matrix.
            End If
        End If

        Call At3d_TransferFrom_Stop()                   ' Done transfering everything from the dll

        Me.transferFromTypeFlag = temp_Integer        ' Reset transferFromTypeFlag.
    End Sub

    Sub SpecialTransferToDll(ByVal fastFlag As Integer) ' Unmerges the one layer in the layer matrix and puts its
        '      new faces back into the dll.

        If (dataCount = 0) Then Exit Sub                ' Nothing to transfer.

        ' The dll is emptied before the name check, so it stays empty when entry 0 has no face
        ' data.
        Call Clear_All_Objects()           ' Need to start with object completely empty.

        Dim a As Integer
        Dim b As Integer

        b = 0
        If (dataList(0).name Is Nothing) Then b = 1     ' No layer name so don't write to dll.

        a = 1
        If ((dataList(0).xyz3D Is Nothing) And (dataList(0).xyzFloat3D Is Nothing) And (dataList(0).xyz_uv Is Nothing) And (dataList(0).xyzFloat_uv Is Nothing)) Then a = 0
        If (dataList(0).xyzIndex Is Nothing) Then a = 0

        If (a <> 0) Then                  ' Layer must be transfered so go ahead.

            Dim layerName() As Byte = AE.GetBytes(dataList(0).name)
            If (At3d_CreateLayer(layerName(0)) = 0) Then b = b + 1  ' Set up a layer to be filled with a obj.

            If (b = 0) Then b = Transfer_Face_Verts_ToDll(fastFlag, 0)     ' Transfer face verts to dll.
            If (b = 0) Then b = Transfer_Face_Colors_ToDll(fastFlag, 0)     ' Transfer face colors to dll.

            Me.fileLoaded = 1

            Call At3d_TransferDone()    ' Finished transfering everything to the dll.

            If b <> 0 Then
                Call Clear_All_Objects()      ' The transfer did not work so return dll to empty.
            Else
                ' The layer is divided only when both transfers succeeded. On failure the dll is
                ' emptied instead.
                Call At3d_DivideFaceColors(layerName(0))  ' Cause dll to unmerge the layer.
            End If
        End If
    End Sub             ' Note that the faceColor merge and divide has nothing to do with an faceColor.

    Sub TransferTextureSquareToDll1()  ' Creates a layer, vertex, faces, and uv arrays and sets the texture name
        Dim a As Integer, b As Integer, c As Integer, d As Integer
        Dim e As Integer, f As Integer
        Dim vertFace1() As Triangle1
        Dim layerName() As Byte
        Dim numbVerts As Integer
        Dim numbFaces As Integer


        'Setup indexed verts and faces.
        Dim Vert3(,) As Single = {{-1, 0, -1}, {-1, 0, 1}, {1, 0, -1}, {1, 0, 1}}         ' Four indexed verts that make a square.
        numbFaces = 2
        ' First triangle made from verts 2, 0 and 1, second triangle from verts 3, 2 and 1, each with its own uvs.
        vertFace1 = {New Triangle1(2, 0, 1, 1, 0, 0, 0, 0, 1),
                     New Triangle1(3, 2, 1, 1, 1, 1, 0, 0, 1)}

        numbVerts = 4               ' Number of verts that make up the square.

        layerName = New Byte(LEN_LAYER_NAME - 1) {}
        AE.GetBytes("Square", 0, "Square".Length, layerName, 0)    ' Transfer layer name "Square" to dll.
        Call At3d_CheckName(layerName(0))      ' Must use on name to get rid of illegal chars.

        Call Clear_All_Objects()                ' Need to start with object completely empty.

        ' Flag 51 is saved here and written back at the end on both the success and the failure
        ' path.
        e = At3d_ReadFlag(51)                   ' Save faces/obj index flag's state to be restored later.
        Call At3d_WriteFlag(51, 0)              ' Change faces/obj indexes flag to 0 (using verts).

        b = 0

        ' b counts failures. Each later stage runs only while b is still 0, so the first failure
        ' stops all further building.
        If At3d_CreateLayer(layerName(0)) = 0 Then   ' Set up a layer to be filled with a obj.
            b = b + 1
        End If

        If (b = 0) Then                                 ' Transfer the vert array to the dll.

            If (At3d_AllocVertexs(layerName(0), numbVerts) = 0) Then       ' Set up vert array.
                b = b + 1
            Else
                Dim yy1 As Integer
                For a = 0 To numbVerts - 1                               ' Put verts individually into dll array.

                    yy1 = 0
                    ' Any nonzero flag sends Single coordinates. Zero copies them into Double
                    ' values first.
                    If (vertexFloatTransferFlag) Then
                        ' .NET stores a two-dimensional array row by row, so Vert3(a, 0), Vert3(a,
                        ' 1) and Vert3(a, 2) sit next to each other. Passing the first one by
                        ' reference hands the dll the x, y and z of vertex a.
                        yy1 = At3d_SetFloatVertex(a, layerName(0), Vert3(a, 0))  ' Sets indexed vert in dll using a float array.
                    Else
                        Dim temp_Double(2) As Double
                        temp_Double(0) = Vert3(a, 0)                         ' Moves x to a temp double var to send to dll.
                        temp_Double(1) = Vert3(a, 1)
                        temp_Double(2) = Vert3(a, 2)
                        yy1 = At3d_SetVertex(a, layerName(0), temp_Double(0))    ' Sets indexed vert in dll using a double array.
                    End If

                    If yy1 = 0 Then
                        b = b + 1
                        Exit For
                    End If
                Next
            End If
        End If

        If (b = 0) Then         ' Transfer the face array to the dll.

            If (At3d_AllocFaces(layerName(0), numbFaces) = 0) Then        ' Set up face array.
                b = b + 1
            Else
                Dim zz1 As Integer
                For d = 0 To numbFaces - 1                          ' Now put faces individually into dll array.

                    Dim faceVerts(2) As Integer
                    faceVerts(0) = vertFace1(d).vertIndex(0)    ' Next three lines move the 3 vertIndexes from an indexed face to a temp int var to send to dll.
                    faceVerts(1) = vertFace1(d).vertIndex(1)
                    faceVerts(2) = vertFace1(d).vertIndex(2)
                    zz1 = At3d_SetFace(d, layerName(0), faceVerts(0))    ' Sets the face in dll using the 3 vertIndexes above.

                    If (zz1 = 0) Then
                        b = b + 1
                        Exit For
                    End If
                Next
            End If
        End If

        If (b = 0) Then                                 ' Now put uvs individually into dll array.

            For d = 0 To numbFaces - 1
                Dim uv_Int As Integer = At3d_SetUV_Face(d, layerName(0), vertFace1(d).uv(0, 0))
                If uv_Int = 0 Then
                    b = b + 1
                    Exit For
                End If

            Next
        End If

        If (b = 0) Then
            Dim texturePath2() As Byte = New Byte(MAX_PATH - 1) {}
            texturePath2 = AE.GetBytes("RedHelm.bmp")    ' Set texture path/name.
            At3d_SetTextureName(layerName(0), texturePath2(0))    ' if its a good file name it will turn the texture on for the layer.
        End If

        ' On failure the dll is emptied and TransferDone is not called, so fileLoaded and inName
        ' keep their earlier values.
        If (b > 0) Then                                 ' Trouble so get rid of badly constructed layer.
            Call Clear_All_Objects()
        Else
            Call At3d_TransferDone()                        ' Done transfering everything to the dll.
            fileLoaded = 1
            ' inName is set to a fixed name, although no file was read.
            inName = "TextureSquare.cob"
        End If

        Call At3d_WriteFlag(51, e)                      ' Reset faces/obj index or verts output flag to original state.
    End Sub


    Sub TransferTextureSquareToDll2()  ' Creates a layer, vertex, faces, and uv arrays and sets the texture name
        Dim a As Integer, b As Integer, c As Integer
        Dim d As Integer, e As Integer, f As Integer
        Dim vertFace1() As Triangle2
        Dim layerName() As Byte
        Dim numbVerts As Integer
        Dim numbFaces As Integer


        'Setup indexed verts, uvs, and faces.
        Dim Vert3(,) As Single = {{-1, 0, -1}, {-1, 0, 1}, {1, 0, -1}, {1, 0, 1}}         ' Four indexed verts that make a square.
        ' Each row of uv2 is one u, v pair, picked out by a face's uvIndex entries. Values run
        ' from 0 to 2.
        Dim uv2(,) As Single = {{0, 0}, {2, 0}, {2, 2}, {0, 2}}
        numbFaces = 2
        vertFace1 = {New Triangle2(2, 0, 1, 1, 0, 3),
                     New Triangle2(3, 2, 1, 2, 1, 3)}

        numbVerts = 4               ' Number of verts that make up the square.

        layerName = New Byte(LEN_LAYER_NAME - 1) {}
        AE.GetBytes("Square", 0, "Square".Length, layerName, 0)    ' Transfer layer name "Square" to dll.
        Call At3d_CheckName(layerName(0))      ' Must use on name to get rid of illegal chars.

        Call Clear_All_Objects()                ' Need to start with object completely empty.

        e = At3d_ReadFlag(51)                   ' Save faces/obj index flag's state to be restored later.
        Call At3d_WriteFlag(51, 0)              ' Change faces/obj indexes flag to 0 (using verts).

        b = 0

        If At3d_CreateLayer(layerName(0)) = 0 Then   ' Set up a layer to be filled with a obj.
            b = b + 1
        End If

        If (b = 0) Then                                 ' Transfer the vert array to the dll.

            If (At3d_AllocVertexs(layerName(0), numbVerts) = 0) Then       ' Set up vert array.
                b = b + 1
            Else
                Dim yy1 As Integer
                For a = 0 To numbVerts - 1                               ' Put verts individually into dll array.

                    yy1 = 0
                    If (vertexFloatTransferFlag) Then
                        yy1 = At3d_SetFloatVertex(a, layerName(0), Vert3(a, 0))  ' Sets indexed vert in dll using a float array.
                    Else
                        Dim temp_Double(2) As Double
                        temp_Double(0) = Vert3(a, 0)                         ' Moves x to a temp double var to send to dll.
                        temp_Double(1) = Vert3(a, 1)
                        temp_Double(2) = Vert3(a, 2)
                        yy1 = At3d_SetVertex(a, layerName(0), temp_Double(0))    ' Sets indexed vert in dll using a double array.
                    End If

                    If yy1 = 0 Then
                        b = b + 1
                        Exit For
                    End If
                Next
            End If
        End If

        If (b = 0) Then         ' Transfer the face array to the dll.

            If (At3d_AllocFaces(layerName(0), numbFaces) = 0) Then        ' Set up face array.
                b = b + 1
            Else
                Dim zz1 As Integer
                For d = 0 To numbFaces - 1                          ' Now put faces individually into dll array.

                    Dim faceVerts(2) As Integer
                    faceVerts(0) = vertFace1(d).vertIndex(0)    ' Next three lines move the 3 vertIndexes from an indexed face to a temp int var to send to dll.
                    faceVerts(1) = vertFace1(d).vertIndex(1)
                    faceVerts(2) = vertFace1(d).vertIndex(2)
                    zz1 = At3d_SetFace(d, layerName(0), faceVerts(0))    ' Sets the face in dll using the 3 vertIndexes above.

                    If (zz1 = 0) Then
                        b = b + 1
                        Exit For
                    End If
                Next
            End If
        End If

        If (b = 0) Then                                 ' Now put uvs individually into dll array.

            Dim uv1 As Integer
            Dim uvIndex0 As Integer, uvIndex1 As Integer, uvIndex2 As Integer

            For d = 0 To numbFaces - 1
                uvIndex0 = vertFace1(d).uvIndex(0)
                uvIndex1 = vertFace1(d).uvIndex(1)
                uvIndex2 = vertFace1(d).uvIndex(2)
                Dim uv3(5) As Single
                ' The six values are u, v for each of the face's three corners, in uvIndex order.
                ' For uvIndex 1, 0, 3 they are 2,0, 0,0, 0,2.
                uv3(0) = uv2(uvIndex0, 0)
                uv3(1) = uv2(uvIndex0, 1)
                uv3(2) = uv2(uvIndex1, 0)
                uv3(3) = uv2(uvIndex1, 1)
                uv3(4) = uv2(uvIndex2, 0)
                uv3(5) = uv2(uvIndex2, 1)

                uv1 = At3d_SetUV_Face(d, layerName(0), uv3(0))
                If uv1 = 0 Then
                    b = b + 1
                    Exit For
                End If
            Next
        End If

        If (b = 0) Then
            Dim texturePath1() As Byte = New Byte(MAX_PATH - 1) {}
            texturePath1 = AE.GetBytes("GreenHelm.bmp")    ' Set texture path/name.
            At3d_SetTextureName(layerName(0), texturePath1(0))    ' if its a good file name it will turn the texture on for the layer.
        End If

        ' Same failure handling as TransferTextureSquareToDll1.
        If (b > 0) Then                                 ' Trouble so get rid of badly constructed layer.
            Call Clear_All_Objects()
        Else
            Call At3d_TransferDone()                        ' Done transfering everything to the dll.
            fileLoaded = 1
            inName = "TextureSquare.cob"
        End If

        Call At3d_WriteFlag(51, e)                      ' Reset faces/obj index or verts output flag to original state.
    End Sub

End Class

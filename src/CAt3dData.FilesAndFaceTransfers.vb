' Moves 3D model data between the application and the At3d dll. ReadFile and WriteFile each show a
' file dialog, push the user's option fields to the dll as numbered flags and setter calls, then
' load or save the model. They do this either by handing the dll a file name or by moving the
' whole file through a byte buffer. ReadAndRotateFile wraps ReadFile with a rotate, zoom reset and
' redraw. The three Transfer_ functions copy one layer's vertices, faces and UVs, picked by
' dataList(index).name, between the dll and that dataList entry, and return a count of failed
' calls. fileLoaded, set by a read, gates WriteFile and the extra steps of ReadAndRotateFile,
' while bufferReadFlag and bufferWriteFlag are one-shot switches that each call clears.
Option Strict Off
Option Explicit On

Imports System.IO

Partial Public Class CAt3dData
    '
    Public Sub ReadFile() '
        '
        Dim ctrlOfd As OpenFileDialog
        ' Asks for an input file of the format at inIndex, sends the read options to the dll and
        ' then loads the file; fileLoaded takes the dll's result, and it is left as it was if the
        ' dialog is cancelled.
        Dim fileFilter As String
        Dim initialDirectory As String
        '
        Dim scaleFactor As Double
        '
        scaleFactor = 1.0 'default for now 4-4-15

        '
        If dllOpen = 0 Then
            ' With no dll open nothing is read, but the buffer switch is still cleared so a
            ' pending buffered request does not carry over to a later call.
            bufferReadFlag = 0 '1-29-14
            Exit Sub
        End If
        '
        initialDirectory = "c:\"
        ' The dialog starts in the folder of the last file read and falls back to the root of
        ' drive C; in VB an empty string also equals Nothing, so an empty name falls back too.
        If inName <> Nothing Then '3-6-15
            initialDirectory = Path.GetDirectoryName(inName)
        End If
        '
        readType = inType(inIndex)
        ' The filter has the format's own entry first, then an All entry; for example a label "DXF
        ' files" with extension ".dxf" gives "DXF files|*.dxf|All|*.*".
        fileFilter = inLabel(inIndex)
        fileFilter = fileFilter & "|*" & inExt(inIndex)
        fileFilter = fileFilter & "|All|*.*"
        '
        ctrlOfd = New OpenFileDialog
        ctrlOfd.InitialDirectory = initialDirectory
        ctrlOfd.Filter = fileFilter
        ' FilterIndex is 1-based, so the format's own entry is preselected; RestoreDirectory puts
        ' the process's current directory back after the dialog closes.
        ctrlOfd.FilterIndex = 1
        ctrlOfd.CheckFileExists = True
        ctrlOfd.CheckPathExists = True
        ctrlOfd.RestoreDirectory = True
        '
        If ctrlOfd.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' Kept in inName so the next ReadFile opens in this folder and WriteFile takes its
            ' default name and folder from it.
            inName = ctrlOfd.FileName
            '
            At3d_WriteFlag(134, removeVerticesFlag)
            ' All option flags are written before the read call at the end of this branch;
            ' format-specific ones are sent only for the matching readType.
            At3d_WriteFlag(77, removeFacesFlag)
            At3d_WriteFlag(91, showReadMessagesFlag)
            '
            At3d_WriteFlag(203, vrmlByChiefArchitectFlag)
            '
            At3d_WriteFlag(271, vrmlMiterJointExtrusionFlag)
            '
            '
            At3d_WriteFlag(87, textureSearchFlag)
            '
            '

            Dim s, ex, dem As Integer
            ' chrBuffer starts at LEN_LAYER_NAME bytes but is replaced by each GetBytes result, so
            ' the preset size has no bearing on the strings passed.
            Dim chrBuffer() As Byte = New Byte(LEN_LAYER_NAME - 1) {}
            '
            If readType = At3d_InType.INTYPE_DXF Then
                ' The font name is sent only when DXF text is enabled and a name is set, while
                ' flag 90 is written either way.
                If useDxfTextFlag > 0 And dxfFontName <> Nothing Then
                    chrBuffer = AE.GetBytes(dxfFontName)
                    At3d_SetDxfFontName(chrBuffer(0))
                End If
                At3d_WriteFlag(90, useDxfTextFlag)
            End If
            '
            '
            '
            At3d_WriteFlag(264, checkFixTransparenciesFlag)
            '
            At3d_WriteFlag(265, kmzInputModelFactorsFlag)
            '
            If readType = At3d_InType.INTYPE_VRML Then
                ' The three font names are sent only when VRML text is on, each passed as element
                ' 0 of its own byte array.
                If vrmlTextFlag Then
                    '
                    chrBuffer = AE.GetBytes(vrmlSerifFontName)
                    At3d_SetVrmlSerifFontName(chrBuffer(0))
                    '
                    chrBuffer = AE.GetBytes(vrmlSansFontName)
                    At3d_SetVrmlSansFontName(chrBuffer(0))
                    '
                    chrBuffer = AE.GetBytes(vrmlTypewriterFontName)
                    At3d_SetVrmlTypewriterFontName(chrBuffer(0))
                End If
                '
                At3d_WriteFlag(62, vrmlTextFlag)
            End If
            '
            At3d_WriteFlag(204, xyzSkipDlgFlag)
            ' ex is 1 only for the two XYZ types; for an integer flag the And below is bitwise, so
            ' a skip flag of 1 runs the block while 2 gives 0 and skips it.
            ex = 0
            If readType = At3d_InType.INTYPE_XYZ Then ex = 1
            If readType = At3d_InType.INTYPE_XYZ_NO_MESH Then ex = 1
            If (xyzSkipDlgFlag And ex) Then
                Dim c() As Byte
                c = AE.GetBytes(xyzDelimiters)
                At3d_XYZ_SetDelimiters(c(0))
                ' These settings replace the XYZ import dialog and are sent only when that dialog
                ' is skipped.
                At3d_WriteFlag(211, xyzAxisFlag)
                If readType = At3d_InType.INTYPE_XYZ Then
                    ' The scan flag is sent only for meshed XYZ input, never for
                    ' INTYPE_XYZ_NO_MESH.
                    At3d_WriteFlag(205, xyzScanFlag)
                End If
                At3d_WriteFlag(206, xyzBinaryFileFlag)
                '
                If xyzBinaryFileFlag Then
                    At3d_WriteFlag(207, xyzMotorolaFlag)
                    At3d_WriteFlag(208, xyzDoubleFlag)
                ElseIf readType = At3d_InType.INTYPE_XYZ_NO_MESH Then
                    At3d_WriteFlag(217, xyzHasIdFlag)
                    At3d_WriteFlag(218, xyzUseIdFlag)
                End If
                ' With xyzScanFlag 0 on a meshed XYZ read, the dll gets the row and column counts,
                ' the by-column order, the optional DXF export and the optional clip rectangle.
                If xyzScanFlag = 0 And readType = At3d_InType.INTYPE_XYZ Then
                    At3d_XYZ_SetRowsColumns(xyzRows, xyzColumns)
                    At3d_WriteFlag(209, xyzByColumnFlag)
                    '
                    If bufferReadFlag Then  '1-29-14
                        At3d_WriteFlag(212, 0)
                    Else
                        At3d_WriteFlag(212, xyzSaveDxfFlag)
                        If xyzSaveDxfFlag Then
                            Dim dxfFileName As String
                            Dim dxfBytes() As Byte
                            'make up some dxf file name
                            dxfFileName = Path.ChangeExtension(inName, ".dxf")
                            dxfBytes = AE.GetBytes(dxfFileName)
                            At3d_XYZ_SetDxfOutFile(dxfBytes(0), 1.0)
                            At3d_WriteFlag(213, xyzDxfReleaseFlag)
                        End If
                    End If
                    At3d_WriteFlag(210, xyzClipFlag)
                    If xyzClipFlag Then
                        ' The clip range goes only when clipping is on, in from-row, to-row,
                        ' from-column, to-column order, as stored.
                        At3d_XYZ_SetClipRectangle(xyzFromRow, xyzToRow, xyzFromColumn, xyzToColumn)
                    End If
                End If
                ' For an integer scan flag, comparing against readType yields -1 or 0, so any
                ' nonzero scan flag on a meshed XYZ read takes this branch; only a value of 1 also
                ' sends the no-data settings, and any other value writes flag 214 as 0.
                If xyzScanFlag And readType = At3d_InType.INTYPE_XYZ Then
                    At3d_WriteFlag(216, xyzScaleZFlag)
                    If xyzScaleZFlag Then
                        At3d_XYZ_SetScaleFactorZ(xyzScaleFactorZ)
                    End If
                    If xyzScanFlag = 1 Then
                        At3d_WriteFlag(214, xyzNoDataFlag)
                        If xyzNoDataFlag Then
                            At3d_XYZ_SetNoDataValue(xyzNoDataValue)
                            ' The replace value is sent whenever no-data handling is on, even when
                            ' replacement itself is switched off.
                            At3d_WriteFlag(215, xyzNoDataReplaceFlag)
                            At3d_XYZ_SetNoDataReplaceValue(xyzNoDataReplaceValue)
                        End If
                    Else
                        At3d_WriteFlag(214, 0)
                    End If
                End If
            End If
            '
            '
            '
            At3d_WriteFlag(241, bitmapTo3D_SkipDlg_Flag)
            ' s marks the two bitmap-to-3D input types; their settings are sent only when that
            ' dialog is skipped, using the same bitwise test as the XYZ block.
            s = 0
            If readType = At3d_InType.INTYPE_BMP Then s = 1
            If readType = At3d_InType.INTYPE_IFF Then s = 1
            If (bitmapTo3D_SkipDlg_Flag And s) Then
                At3d_WriteFlag(242, bitmapTo3D_Decode0_Flag)
                At3d_WriteFlag(243, bitmapTo3D_SaveOutlines_Flag)
                At3d_WriteFlag(253, bitmapTo3D_JoinOutlines_Flag)
                At3d_WriteFlag(244, bitmapTo3D_AddFaces_Flag)
                At3d_WriteFlag(245, bitmapTo3D_Extrude_Flag)
                At3d_SetBitmapTo3D_ExtrudeHeight(bitmapTo3D_ExtrudeHeight)
            End If
            '
            '
            '
            At3d_WriteFlag(246, bitmapToDem_SkipDlg_Flag)
            ' dem marks the two bitmap-to-landscape input types; the multipliers, minimum height
            ' and spacing go in one call.
            dem = 0
            If readType = At3d_InType.INTYPE_BMP_DEM Then dem = 1
            If readType = At3d_InType.INTYPE_IFF_DEM Then dem = 1
            If (bitmapToDem_SkipDlg_Flag And dem) Then
                At3d_WriteFlag(247, bitmapToDem_SeaLevel_Flag)
                '
                At3d_SetBitmapToLandscapeValues(bitmapToDem_BelowMultiplier, bitmapToDem_AboveMultiplier, bitmapToDem_MinHeight, bitmapToDem_XY_Spacing)
                '
            End If
            '
            If bufferReadFlag Then '1-29-14
                ' Buffered read: the whole file is loaded into memory and handed to
                ' At3d_BufferRead with its length.
                Dim fi As New FileInfo(inName)
                Dim buffer() As Byte
                ' ReDim takes an upper bound, so Length - 1 gives exactly Length bytes; a
                ' zero-length file gives an empty array, and buffer(0) below then raises
                ' IndexOutOfRangeException.
                ReDim buffer(fi.Length - 1)
                '
                Dim fs As New FileStream(inName, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.Read)
                Dim br As New System.IO.BinaryReader(fs)
                '
                br.Read(buffer, 0, fi.Length)
                ' Closing the BinaryReader also closes fs, so the next Close has no further
                ' effect.
                br.Close()
                fs.Close()
                '
                fileLoaded = At3d_BufferRead(readType, scaleFactor, buffer(0), fi.Length)
            Else
                Dim buffer() As Byte
                ' Unbuffered read: only the path bytes, the read type and the scale factor are
                ' passed.
                buffer = AE.GetBytes(inName) 'convert to bytes for dll
                fileLoaded = At3d_Read(readType, buffer(0), scaleFactor)
            End If
            '
        End If
        ' Reached whether or not the dialog was accepted, so buffered mode lasts one call and must
        ' be requested again before each buffered read.
        bufferReadFlag = 0 '1-29-14

        '
        ctrlOfd = Nothing
    End Sub
    '
    Public Sub ReadAndRotateFile() '2-2-17 from old at3d
        '2-2-15 from old at3d
        At3d_WriteFlag(120, 1)
        ' Flag 120 is raised for the read and cleared afterward whatever the outcome; the
        ' rotation, zoom reset and redraw run only when the read set fileLoaded.
        ReadFile()
        If fileLoaded Then
            ' Flag 181 is held at 1 only while At3d_RotateObjectX_90Minus and At3d_ZoomReset run.
            At3d_WriteFlag(181, 1)
            At3d_RotateObjectX_90Minus()
            At3d_ZoomReset()
            At3d_WriteFlag(181, 0)
        End If
        At3d_WriteFlag(120, 0)
        ' The wireframe is drawn after flag 120 is cleared.
        If fileLoaded Then At3d_DrawWireframe()
    End Sub


    ''' <summary>
    ''' Saves the loaded model in the format at outIndex after a save dialog; it returns at once
    ''' when nothing is loaded and writes nothing if the dialog is cancelled.
    ''' </summary>
    Public Sub WriteFile()
        '
        Dim ctrlOfd As SaveFileDialog
        Dim fileFilter As String
        Dim defaultFileName As String
        Dim initialDirectory As String
        '
        Dim scaleFactor As Double
        '
        scaleFactor = 1.0 'for now 4-13-15
        '
        If fileLoaded = 0 Then
            ' Nothing to save, but the buffer switch is still cleared.
            bufferWriteFlag = 0 '1-29-14
            Exit Sub
        End If
        ' Without an input name a placeholder supplies the base name noname, and its directory
        ' part is empty.
        If inName = Nothing Then inName = "noname.lwo"
        '
        defaultFileName = Path.GetFileNameWithoutExtension(inName)
        ' The dialog opens in the folder of the last save if there was one, otherwise in the input
        ' file's folder.
        If outName = Nothing Then
            initialDirectory = Path.GetDirectoryName(inName)
        Else
            initialDirectory = Path.GetDirectoryName(outName)
        End If
        ' For example, inName C:\models\house.3ds with output extension .obj gives the default
        ' name house.obj.
        defaultFileName = defaultFileName & outExt(outIndex)
        '
        writeType = outType(outIndex)
        '
        fileFilter = outLabel(outIndex)
        ' Only the chosen output format is offered; unlike ReadFile there is no All entry.
        fileFilter = fileFilter & "|*" & outExt(outIndex)
        '
        ctrlOfd = New SaveFileDialog
        ctrlOfd.InitialDirectory = initialDirectory
        ctrlOfd.Filter = fileFilter
        ctrlOfd.FilterIndex = 1
        ctrlOfd.FileName = defaultFileName
        '
        ctrlOfd.CheckPathExists = True
        ' OverwritePrompt asks before replacing an existing file, and CheckPathExists rejects a
        ' folder that does not exist.
        ctrlOfd.OverwritePrompt = True
        ctrlOfd.RestoreDirectory = True
        '
        If ctrlOfd.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' Kept in outName so the next save opens in this folder; it is also used below for
            ' texture relocation and the material file name.
            outName = ctrlOfd.FileName
            '
            At3d_WriteFlag(39, outputAvatarFlag)
            At3d_WriteFlag(259, outputHierarchyFlag)
            At3d_WriteFlag(180, oneLayerPerFileFlag)
            At3d_WriteFlag(155, multiMaterialFlag)
            '
            At3d_WriteFlag(17, quadFlag)
            At3d_WriteFlag(74, uvFlag)
            At3d_WriteFlag(86, vnormFlag)
            At3d_WriteFlag(149, vcolorFlag)
            At3d_WriteFlag(92, showSaveMessagesFlag)

            If writeType = At3d_OutType.OUTTYPE_WAVEFRONT Then  '3-31-16
                At3d_WriteFlag(75, 1) 'was False '3-20-13 prob for stand alone wmf file
            End If
            '
            Dim s As Integer = 0
            ' s is 1 for either 3D metafile variant, and both then send the same type and pixel
            ' flags.
            If writeType = At3d_OutType.OUTTYPE_3DMETAFILE_ASCII Then s = 1
            If writeType = At3d_OutType.OUTTYPE_3DMETAFILE_BINARY Then s = 1
            If s = 1 Then
                At3d_WriteFlag(LEN_LAYER_NAME, outType3dmf)
                At3d_WriteFlag(119, pixelFlag3dmf)
            End If
            If writeType = At3d_OutType.OUTTYPE_COLLADA Then
                ' Transparency and up-axis flags are sent only for COLLADA output.
                At3d_WriteFlag(266, alwaysWriteColladaTransparencyFlag)
                '
                At3d_WriteFlag(262, colladaOutputUpAxisFlag)
                '
            End If
            ' KML output: the folder, placemark, look-at view, model placement and model/image
            ' subfolders are each sent in one call before the write.
            If writeType = At3d_OutType.OUTTYPE_GOOGLE_EARTH Then
                Dim chrBuffer() As Byte
                'folder and placemark info
                If kmlFolderName = Nothing Then
                    chrBuffer = AE.GetBytes("null")
                Else
                    chrBuffer = AE.GetBytes(kmlFolderName)
                End If
                Dim chrBuffer2() As Byte
                If kmlFolderDescription = Nothing Then
                    chrBuffer2 = AE.GetBytes("null")
                Else
                    chrBuffer2 = AE.GetBytes(kmlFolderDescription)
                End If
                At3d_Set_KML_Folder(chrBuffer(0), chrBuffer2(0))

                '
                Dim chrBuffer3() As Byte 'name
                Dim chrBuffer4() As Byte 'description
                '
                If kmlPlacemarkName = Nothing Then
                    chrBuffer3 = AE.GetBytes("null")
                Else
                    chrBuffer3 = AE.GetBytes(kmlPlacemarkName)
                End If
                If kmlPlacemarkDescription = Nothing Then
                    chrBuffer4 = AE.GetBytes("null")
                Else
                    chrBuffer4 = AE.GetBytes(kmlPlacemarkDescription)
                End If

                At3d_Set_KML_Placemark(chrBuffer3(0), chrBuffer4(0))
                '
                '

                Dim t_Latitude, t_Longitude As Double
                ' The look-at latitude and longitude are each built by Combine_DMS from their
                ' degree, minute, second and sign fields; altitude, mode, heading, tilt and range
                ' are passed as stored.
                t_Latitude = Combine_DMS( _
                kmlLookAt_Latitude_Degrees, _
                kmlLookAt_Latitude_Minutes, _
                kmlLookAt_Latitude_Seconds, _
                kmlLookAt_Latitude_Sign)
                t_Longitude = Combine_DMS( _
                kmlLookAt_Longitude_Degrees, _
                kmlLookAt_Longitude_Minutes, _
                kmlLookAt_Longitude_Seconds, _
                kmlLookAt_Longitude_Sign)
                At3d_Set_KML_LookAt(t_Latitude, t_Longitude, kmlLookAt_Altitude, kmlLookAt_Altitude_Mode_Flag, kmlLookAt_Heading, kmlLookAt_Tilt, kmlLookAt_Range)
                '
                Dim t_Latitude2, t_Longitude2 As Double
                ' The model's own position is built the same way and sent with its altitude, mode,
                ' heading, tilt, roll and per-axis scale.
                t_Latitude2 = Combine_DMS( _
                kmlModel_Latitude_Degrees, _
                kmlModel_Latitude_Minutes, _
                kmlModel_Latitude_Seconds, _
                kmlModel_Latitude_Sign)
                t_Longitude2 = Combine_DMS( _
                kmlModel_Longitude_Degrees, _
                kmlModel_Longitude_Minutes, _
                kmlModel_Longitude_Seconds, _
                kmlModel_Longitude_Sign)

                At3d_Set_KML_ModelEx(t_Latitude2, t_Longitude2, kmlModel_Altitude, _
                                     kmlModel_Altitude_Mode_Flag, kmlModel_Heading, _
                                     kmlModel_Tilt, kmlModel_Roll, kmlModel_Scale_X, kmlModel_Scale_Y, kmlModel_Scale_Z)
                '
                Dim chrBuffer5() As Byte 'folder name
                Dim chrBuffer6() As Byte 'image folder name
                '
                If kmlModelsFolderName = Nothing Then '3-7-15
                    chrBuffer5 = AE.GetBytes("null")
                Else
                    chrBuffer5 = AE.GetBytes(kmlModelsFolderName)
                End If
                If kmlImagesFolderName = Nothing Then '3-7-15
                    chrBuffer6 = AE.GetBytes("null")
                Else
                    chrBuffer6 = AE.GetBytes(kmlImagesFolderName)
                End If
                ' Each subfolder name is paired with its own use flag.
                At3d_Set_KML_ModelImage_Folders(kmlUseModelsFolderFlag, chrBuffer5(0), kmlUseImagesFolderFlag, chrBuffer6(0))
                '
            End If
            If writeType = At3d_OutType.OUTTYPE_MODO Then
                ' Camera/sunlight, hierarchy and joint flags are sent only for MODO output.
                At3d_WriteFlag(248, modoCameraSunlightFlag)
                At3d_WriteFlag(249, modoHierarchyFlag)
                At3d_WriteFlag(250, modoWithJointsFlag)
            End If
            '
            '
            '
            At3d_WriteFlag(117, savePointCloudFlag)
            '
            At3d_WriteFlag(12, save2DFlag)
            '
            'if relative texture paths specified, relocate and rename textures to the directory of the main new file name
            If relocateTexturesFlag Then
                'selectFlag = 0 all textures (other types = 1 = VRML, 2 = Collada)
                'dirFlag = 0 absolute, dirFlag = 1 relative, dirflag = 2 relative to new name
                Dim c() As Byte
                ' outName is passed so relocation works against the file about to be written, and
                ' it happens before either write path below.
                c = AE.GetBytes(outName)
                At3d_Relocate_Textures(c(0), 0, 2)
            End If
            '
            If bufferWriteFlag Then  '1-29-14
                ' Buffered write: the value from At3d_PreBufferWrite sizes objBytes and sets the
                ' byte count written; 0 ends the method with the switch cleared and no file
                ' written.
                Dim objBytes() As Byte
                Dim t As Integer
                t = At3d_PreBufferWrite(writeType)
                If t = 0 Then
                    bufferWriteFlag = 0
                    Exit Sub
                End If
                '
                Dim mtlBytes() As Byte
                ' Only Wavefront output has a companion material buffer; for other formats mtlSize
                ' stays 0, so no .mtl file is written.
                Dim mtlSize As Integer = 0
                If writeType = At3d_OutType.OUTTYPE_WAVEFRONT Then
                    mtlSize = At3d_GetMtlSize()
                End If
                ' An upper bound of t - 1 gives exactly t bytes.
                ReDim objBytes(t - 1)
                mtlBytes = Nothing
                Dim mtlName As String
                Dim chrBuffer() As Byte
                Dim flag As Integer = 0
                ' When a material buffer exists, the dll is given it along with the output's base
                ' name, e.g. house for C:\models\house.obj; flag records that a .mtl file must
                ' also be written.
                If writeType = At3d_OutType.OUTTYPE_WAVEFRONT And mtlSize > 0 Then
                    ReDim mtlBytes(mtlSize)
                    At3d_SetMtlBuffer(mtlBytes(0), mtlSize)
                    mtlName = Path.GetFileNameWithoutExtension(outName)
                    chrBuffer = AE.GetBytes(mtlName)
                    At3d_BufferName(chrBuffer(0))
                    flag = 1
                End If
                ' The dll fills objBytes, and also the material buffer when one was set above.
                At3d_BufferWrite(writeType, scaleFactor, objBytes(0), t)
                'then read buffer and write file
                Dim fs As New FileStream(outName, System.IO.FileMode.Create, System.IO.FileAccess.Write, System.IO.FileShare.None)
                Dim bw As New System.IO.BinaryWriter(fs)
                '
                bw.Write(objBytes, 0, t)
                bw.Close()
                fs.Close()
                '
                If flag Then
                    'write mtl file 'was obj 4-19-13
                    mtlName = Path.ChangeExtension(outName, ".mtl") 'was obj 1-23-17
                    '
                    fs = New FileStream(mtlName, System.IO.FileMode.Create, System.IO.FileAccess.Write, System.IO.FileShare.None)
                    bw = New System.IO.BinaryWriter(fs)
                    '
                    bw.Write(mtlBytes, 0, mtlSize)
                    bw.Close()
                    fs.Close()
                End If
                '  
            Else
                Dim buffer() As Byte
                ' Unbuffered write: the dll gets the output path bytes, the write type and the
                ' scale factor.
                buffer = AE.GetBytes(outName) 'convert to bytes for dll
                At3d_Write(writeType, buffer(0), scaleFactor)
            End If
            '
        End If
        '
        bufferWriteFlag = 0 '1-29-14
        '
        '
        ctrlOfd = Nothing
        '
    End Sub
    '
    Public Function Transfer_Face_Verts_FromDll(ByVal fastFlag As Integer, ByVal index As Integer) As Integer
        '
        Dim useXyzFlag As Integer
        ' Copies the layer named dataList(index).name from the dll into that entry and returns the
        ' number of failed dll calls, 0 on success. fastFlag picks one bulk call per array over
        ' one call per element, and vertexFloatTransferFlag picks the FLOAT_ record arrays.
        Dim errorCount As Integer = 0
        Dim i As Integer
        Dim layerName() As Byte = New Byte(LEN_LAYER_NAME - 1) {}
        '
        layerName = AE.GetBytes(dataList(index).name)
        ' Values 0 and 1 both read plain vertex positions and 2 reads combined position-and-UV
        ' records; any other value leaves useXyzFlag at 0, the same as 2.
        If transferFromTypeFlag = 0 Then
            useXyzFlag = 1
        ElseIf transferFromTypeFlag = 1 Then
            useXyzFlag = 1
        ElseIf transferFromTypeFlag = 2 Then
            useXyzFlag = 0
        End If
        '
        Dim vertexCount, faceCount, dataFlag, vResult, uvResult, fResult As Integer
        If useXyzFlag Then
            ' A count of 0 or less leaves the entry's vertex arrays and PCount3D as they were.
            vertexCount = At3d_VertexCount(layerName(0))
            If vertexCount > 0 Then
                dataList(index).PCount3D = vertexCount
                If vertexFloatTransferFlag Then
                    ' The arrays are sized to exactly vertexCount before the dll fills them.
                    dataList(index).xyzFloat3D = New FLOAT_XYZ(vertexCount - 1) {}
                Else
                    dataList(index).xyz3D = New XYZ(vertexCount - 1) {}
                End If
                vResult = 0
                If fastFlag Then
                    If vertexFloatTransferFlag Then
                        ' Passing element 0's x field together with the count lets a single call
                        ' fill every record.
                        vResult = At3d_GetAllFloatVertices(layerName(0), vertexCount, dataList(index).xyzFloat3D(0).x)
                    Else
                        vResult = At3d_GetAllVertices(layerName(0), vertexCount, dataList(index).xyz3D(0).x)
                    End If
                    If vResult = 0 Then
                        errorCount += 1
                    End If
                Else
                    ' The per-element path stops at the first failure and adds exactly one error,
                    ' leaving later records at their default values.
                    For i = 0 To vertexCount - 1
                        If vertexFloatTransferFlag Then
                            vResult = At3d_GetFloatVertex(i, layerName(0), dataList(index).xyzFloat3D(i).x)
                        Else
                            vResult = At3d_GetVertex(i, layerName(0), dataList(index).xyz3D(i).x)
                        End If
                        If vResult = 0 Then
                            errorCount += 1
                            Exit For
                        End If
                    Next
                End If
            End If
        Else
            ' fastFlag has no effect on this branch: each record is fetched on its own, with its x
            ' and u fields passed separately, and uvPresentFlag stores whether the dll has UVs for
            ' the layer.
            vertexCount = At3d_XYZ_UV_Array_Count(layerName(0))
            If vertexCount <> 0 Then
                dataList(index).xyz_uvCount = vertexCount
                If vertexFloatTransferFlag Then
                    dataList(index).xyzFloat_uv = New FLOAT_XYZ_UV(vertexCount - 1) {}
                Else
                    dataList(index).xyz_uv = New XYZ_UV(vertexCount - 1) {}
                End If
                dataList(index).uvPresentFlag = At3d_UVPresent(layerName(0))
                uvResult = 0
                For i = 0 To vertexCount - 1
                    If vertexFloatTransferFlag Then
                        uvResult = At3d_GetFloatXYZ_UV_Array(i, layerName(0), dataList(index).xyzFloat_uv(i).x, dataList(index).xyzFloat_uv(i).u)
                    Else
                        uvResult = At3d_GetXYZ_UV_Array(i, layerName(0), dataList(index).xyz_uv(i).x, dataList(index).xyz_uv(i).u)
                    End If
                    If uvResult = 0 Then
                        errorCount += 1
                        Exit For
                    End If
                Next
            End If
        End If
        '
        dataFlag = 1
        ' Faces are fetched only when some vertex array exists in the entry (possibly left from an
        ' earlier transfer), the dll reports faces, and no vertex step failed.
        If dataList(index).xyz3D Is Nothing And dataList(index).xyzFloat3D Is Nothing And dataList(index).xyz_uv Is Nothing And dataList(index).xyzFloat_uv Is Nothing Then
            dataFlag = 0
        End If
        faceCount = At3d_FaceCount(layerName(0))
        If dataFlag > 0 And faceCount > 0 And errorCount = 0 Then
            dataList(index).TCount = faceCount
            dataList(index).xyzIndex = New TRIANGLE(faceCount) {}
            If useXyzFlag Then
                If fastFlag Then
                    ' Plain-vertex layers use the face calls and position-and-UV layers use the
                    ' XYZ_UV_Array face calls; both fill each TRIANGLE starting at p0.
                    fResult = At3d_GetAllFaces(layerName(0), faceCount, dataList(index).xyzIndex(0).p0)
                    If fResult = 0 Then
                        errorCount += 1
                    End If
                Else
                    For i = 0 To faceCount - 1
                        fResult = At3d_GetFace(i, layerName(0), dataList(index).xyzIndex(i).p0)
                        If fResult = 0 Then
                            errorCount += 1
                            Exit For
                        End If
                    Next
                End If
            ElseIf fastFlag Then
                fResult = At3d_GetXYZ_UV_Array_AllFaces(layerName(0), faceCount, dataList(index).xyzIndex(0).p0)
                If fResult = 0 Then
                    errorCount += 1
                End If
            Else
                For i = 0 To faceCount - 1
                    fResult = At3d_GetXYZ_UV_Array_Face(i, layerName(0), dataList(index).xyzIndex(i).p0)
                    If fResult = 0 Then
                        errorCount += 1
                        Exit For
                    End If
                Next
            End If
        End If
        ' A nonzero result means the entry may hold only part of the layer.
        Return errorCount
    End Function
    '
    Public Function Transfer_Face_Verts_ToDll(ByVal fastFlag As Integer, ByVal index As Integer) As Integer
        '
        Dim dataFlag As Integer = 1
        ' Pushes the entry's vertices and faces into the dll layer of the same name, allocating
        ' storage there first, and returns the count of failed calls.
        Dim errorCount As Integer = 0
        Dim i As Integer
        Dim layerName() As Byte = New Byte(LEN_LAYER_NAME - 1) {}
        '
        layerName = AE.GetBytes(dataList(index).name)
        ' The plain-vertex path needs both a position array and xyzIndex; if either is missing,
        ' the position-and-UV arrays are tried instead.
        If dataList(index).xyz3D Is Nothing And dataList(index).xyzFloat3D Is Nothing Then
            dataFlag = 0
        End If
        If dataList(index).xyzIndex Is Nothing Then
            dataFlag = 0
        End If
        '
        Dim vResult, floatFlag, fResult, uvResult, uvFaceResult As Integer
        If dataFlag > 0 Then
            ' Storage is allocated for PCount3D vertices, so PCount3D has to match the array's
            ' length; a failed allocation skips everything else.
            If At3d_AllocVertexs(layerName(0), dataList(index).PCount3D) = 0 Then
                errorCount += 1
            Else
                vResult = 0
                floatFlag = 0
                ' The FLOAT_XYZ array is used only when the XYZ array is absent, so XYZ takes
                ' precedence when both exist.
                If dataList(index).xyz3D Is Nothing Then
                    floatFlag = 1
                End If
                If fastFlag Then
                    If floatFlag Then
                        vResult = At3d_SetAllFloatVertices(layerName(0), dataList(index).PCount3D, dataList(index).xyzFloat3D(0).x)
                    Else
                        vResult = At3d_SetAllVertices(layerName(0), dataList(index).PCount3D, dataList(index).xyz3D(0).x)
                    End If
                    If vResult = 0 Then
                        errorCount += 1
                    End If
                Else
                    For i = 0 To dataList(index).PCount3D - 1
                        If floatFlag Then
                            vResult = At3d_SetFloatVertex(i, layerName(0), dataList(index).xyzFloat3D(i).x)
                        Else
                            vResult = At3d_SetVertex(i, layerName(0), dataList(index).xyz3D(i).x)
                        End If
                        If vResult = 0 Then
                            errorCount += 1
                            Exit For
                        End If
                    Next
                End If
                ' Faces are sent only after every vertex went in, with TCount as their count.
                If errorCount = 0 Then
                    If At3d_AllocFaces(layerName(0), dataList(index).TCount) = 0 Then
                        errorCount += 1
                    ElseIf fastFlag Then
                        fResult = At3d_SetAllFaces(layerName(0), dataList(index).TCount, dataList(index).xyzIndex(0).p0)
                        If fResult = 0 Then
                            errorCount += 1
                        End If
                    Else
                        For i = 0 To dataList(index).TCount - 1
                            fResult = At3d_SetFace(i, layerName(0), dataList(index).xyzIndex(i).p0)
                            If fResult = 0 Then
                                errorCount += 1
                                Exit For
                            End If
                        Next
                    End If
                End If
            End If
        Else
            ' Fallback path: if neither position-and-UV array nor xyzIndex is usable, nothing is
            ' sent and 0 is returned.
            dataFlag = 1
            If dataList(index).xyz_uv Is Nothing And dataList(index).xyzFloat_uv Is Nothing Then
                dataFlag = 0
            End If
            If dataList(index).xyzIndex Is Nothing Then
                dataFlag = 0
            End If
            If dataFlag Then
                If At3d_AllocVertexs(layerName(0), dataList(index).xyz_uvCount) = 0 Then
                    errorCount += 1
                Else
                    uvResult = 0
                    ' Vertices are sent one at a time here whatever fastFlag holds, passing only
                    ' each record's x field; only the faces below can use the bulk call.
                    For i = 0 To dataList(index).xyz_uvCount - 1
                        ' The XYZ_UV array is used when present, otherwise the FLOAT_XYZ_UV array.
                        If dataList(index).xyz_uv Is Nothing Then
                            uvResult = At3d_SetFloatVertex(i, layerName(0), dataList(index).xyzFloat_uv(i).x)
                        Else
                            uvResult = At3d_SetVertex(i, layerName(0), dataList(index).xyz_uv(i).x)
                        End If
                        If uvResult = 0 Then
                            errorCount += 1
                            Exit For
                        End If
                    Next
                    If errorCount = 0 Then
                        If At3d_AllocFaces(layerName(0), dataList(index).TCount) = 0 Then
                            errorCount += 1
                        ElseIf fastFlag Then
                            uvFaceResult = At3d_SetAllFaces(layerName(0), dataList(index).TCount, dataList(index).xyzIndex(0).p0)
                            If uvFaceResult = 0 Then
                                errorCount += 1
                            End If
                        Else
                            For i = 0 To dataList(index).TCount - 1
                                uvFaceResult = At3d_SetFace(i, layerName(0), dataList(index).xyzIndex(i).p0)
                                If uvFaceResult = 0 Then
                                    errorCount += 1
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                End If
            End If
        End If
        Return errorCount
    End Function
    '
    Public Function Transfer_Face_UVs_FromDll(ByVal fastFlag As Integer, ByVal index As Integer) As Integer
        '
        Dim result As Integer
        ' Reads UVs for the layer only when the dll reports that it has some, in the layout chosen
        ' by transferFromTypeFlag, and returns the failed-call count; that count is also 0 when no
        ' UVs exist.
        Dim errorCount As Integer = 0
        Dim layerName() As Byte = New Byte(LEN_LAYER_NAME - 1) {}
        '
        layerName = AE.GetBytes(dataList(index).name)
        If At3d_UVPresent(layerName(0)) Then
            Dim dataFlag As Integer
            ' The face count comes from the entry's TCount, so the vertex and face transfer has to
            ' run first to set TCount and xyzIndex.
            Dim faceCount As Integer = dataList(index).TCount
            dataFlag = 1
            If dataList(index).xyzIndex Is Nothing Then
                dataFlag = 0
            End If
            '
            Dim i, arrayCount, j As Integer
            ' Layout 0 stores one UV_TRI record per face, filled starting at u0, and needs
            ' xyzIndex to exist.
            If dataFlag And transferFromTypeFlag = 0 Then
                dataList(index).uv_tri = New UV_TRI(faceCount - 1) {}
                If fastFlag Then
                    result = At3d_GetUV_AllFaces(layerName(0), faceCount, dataList(index).uv_tri(0).u0)
                    If result = 0 Then
                        errorCount += 1
                    End If
                Else
                    For i = 0 To faceCount - 1
                        result = At3d_GetUV_Face(i, layerName(0), dataList(index).uv_tri(i).u0)
                        If result = 0 Then
                            errorCount += 1
                            Exit For
                        End If
                    Next
                End If
            ElseIf transferFromTypeFlag = 1 Then
                arrayCount = At3d_UV_Array_Count(layerName(0))
                ' A zero array count leaves uv, uvIndex and uvCount as they were.
                If arrayCount <> 0 Then
                    dataList(index).uvCount = arrayCount
                    dataList(index).uv = New UV(arrayCount - 1) {}
                    dataList(index).uvIndex = New TRIANGLE(faceCount - 1) {}
                    ' The UV array is always fetched in one call; fastFlag affects only the face
                    ' indices, which are fetched only if that call succeeded.
                    result = At3d_GetUV_Array(layerName(0), arrayCount, dataList(index).uv(0).u)
                    If result = 0 Then
                        errorCount += 1
                    End If
                    If errorCount = 0 Then
                        If fastFlag Then
                            result = At3d_GetUV_Array_AllFaces(layerName(0), faceCount, dataList(index).uvIndex(0).p0)
                            If result = 0 Then
                                errorCount += 1
                            End If
                        Else
                            For j = 0 To faceCount - 1
                                result = At3d_GetUV_Array_Face(j, layerName(0), dataList(index).uvIndex(j).p0)
                                If result = 0 Then
                                    errorCount += 1
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                End If
            End If
        End If
        ' A nonzero count means uv_tri or uvIndex may be only partly filled.
        Return errorCount
    End Function
    '
End Class

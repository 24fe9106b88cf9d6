' Sets up bevel profiles and then triggers native extrusion through the At3d calls. Each of those
' runs sits between a write-flag on and off pair and only goes ahead when At3d_Extrude_Mouse
' returns nonzero. The file also lets the user pick stage and background images and passes the
' chosen paths as zero-terminated byte buffers. It walks layers for polygon reduction, pulls KML
' names, positions and folder paths from the native side, and splits latitude and longitude into
' degrees, minutes and seconds. Transfer_2D_Outlines builds two sample outlines as layers, and the
' structures at the end define the data layouts these calls use.
Option Strict Off
Option Explicit On

Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Text
Imports System.Threading

#Region "At3d Class !!!"

Partial Public Class CAt3dData


    ' BEVELS ========= !!!

    Sub ApplyBevels2()

        ' Note:  Specific to Thread Show Class 2 for Bevel Sets Demo :-)

        ' top surface of thread
        upperBevelsCount = 5
        ' Upper widths and heights are parallel arrays read as pairs, and upperBevelsCount = 5
        ' means entries 0 to 4 are used. Widths here add up to 9 thou (0+3+3+3+0), which is 0.009
        ' inch after the division by 1000.
        upperBevelsWidth(0) = 0.0
        upperBevelsWidth(1) = 3.0 / 1000.0 ' need to convert THOU to INCHES
        upperBevelsWidth(2) = 3.0 / 1000.0 ' need to convert THOU to INCHES
        upperBevelsWidth(3) = 3.0 / 1000.0 ' need to convert THOU to INCHES
        upperBevelsWidth(4) = 0.0
        upperBevelsHeight(0) = 50.0 / 1000.0 ' need to convert THOU to INCHES
        upperBevelsHeight(1) = 3.0 / 1000.0 ' need to convert THOU to INCHES
        upperBevelsHeight(2) = 0.0
        upperBevelsHeight(3) = -3.0 / 1000.0 ' need to convert THOU to INCHES
        ' The upper heights in this set sum to 20 thou (50+3+0-3-30); ApplyBevels3 uses -50 here,
        ' so its sum is zero.
        upperBevelsHeight(4) = -30.0 / 1000.0 ' need to convert THOU to INCHES

        ' lower surface count
        lowerBevelsCount = 2
        ' lower surface of thread
        lowerBevelsWidth(0) = -8.0 / 1000.0 ' need to convert THOU to INCHES
        ' With lowerBevelsCount = 2, only entries 0 and 1 of the lower arrays count, whatever is
        ' left in higher slots.
        lowerBevelsWidth(1) = 0.0
        ' lower surface of thread
        lowerBevelsHeight(0) = -9.0 / 1000.0 ' need to convert THOU to INCHES
        lowerBevelsHeight(1) = -20.0 / 1000.0 ' need to convert THOU to INCHES

        Dim doneFlag As Integer

        ' write buffer active flag on
        At3d_WriteFlag(120, 1)

        ' A zero result skips every edit below, but the Else branch still turns the write flag
        ' off, so both paths leave it at 0.
        doneFlag = At3d_Extrude_Mouse
        If doneFlag <> 0 Then
            ' select bevel set if already made
            If bevelSetsFlag And (textName(0) > 0) Then
                ' Reached when bevelSetsFlag And (textName(0) > 0) is nonzero. With Option Strict
                ' Off the And is bitwise and True becomes -1, so the test yields bevelSetsFlag
                ' itself when the name check passes and 0 when it fails.
                At3d_Edit_Select_Bevel_Set(textName(0))
            End If
            ' The bevel arrays must already be filled when these two run, which is why every
            ' assignment above comes before the extrude test.
            EditSetUpperBevels()
            EditSetLowerBevels()
            ' set flags
            At3d_Edit_Set_Extrude_Flag(0, 1)
            ' Together with the line before, this sets indices 0 to 3 all to 1. ApplyBevels3
            ' differs by setting indices 0 and 2 to 0.
            At3d_Edit_Set_Extrude_Flag(1, 1)
            At3d_Edit_Set_Extrude_Flag(2, 1)
            At3d_Edit_Set_Extrude_Flag(3, 1)

            ' redraw, write buffer active flag off
            At3d_WriteFlag(120, 0)
            At3d_Edit_Extrude_Now()
        Else
            ' write buffer active flag off
            At3d_WriteFlag(120, 0)
        End If
    End Sub
    ''' <summary>
    ''' Same flow as ApplyBevels2, with a deeper last upper height, four lower entries instead of
    ''' two, and extrude flags 0 and 2 cleared.
    ''' </summary>
    Sub ApplyBevels3()

        ' Note:  Specific to Thread Show Class 2 - Gear Demo for Bevel Sets Demo :-)

        ' top surface of thread
        upperBevelsCount = 5
        upperBevelsWidth(0) = 0.0
        upperBevelsWidth(1) = 3.0 / 1000.0 ' need to convert THOU to INCHES
        upperBevelsWidth(2) = 3.0 / 1000.0 ' need to convert THOU to INCHES
        upperBevelsWidth(3) = 3.0 / 1000.0 ' need to convert THOU to INCHES
        upperBevelsWidth(4) = 0.0
        upperBevelsHeight(0) = 50.0 / 1000.0 ' need to convert THOU to INCHES
        upperBevelsHeight(1) = 3.0 / 1000.0 ' need to convert THOU to INCHES
        upperBevelsHeight(2) = 0.0
        upperBevelsHeight(3) = -3.0 / 1000.0 ' need to convert THOU to INCHES
        ' The upper heights now sum to zero: 50+3+0-3-50 thou.
        upperBevelsHeight(4) = -50.0 / 1000.0 ' need to convert THOU to INCHES

        ' lower surface count
        lowerBevelsCount = 4
        ' lower surface of box  
        lowerBevelsWidth(0) = -8.0 / 1000.0     ' need to convert THOU to INCHES
        lowerBevelsWidth(1) = 0.0
        ' The lower widths sum to 9 thou (-8+0+17+0), matching the upper widths. The lower heights
        ' sum to zero (-9-20+0+29).
        lowerBevelsWidth(2) = 17.0 / 1000.0
        lowerBevelsWidth(3) = 0.0
        ' lower surface of  box
        lowerBevelsHeight(0) = -9.0 / 1000.0 ' need to convert THOU to INCHES
        lowerBevelsHeight(1) = -20.0 / 1000.0 ' need to convert THOU to INCHES
        lowerBevelsHeight(2) = 0.0
        lowerBevelsHeight(3) = 29.0 / 1000.0 ' need to convert THOU to INCHES

        Dim doneFlag As Integer

        ' write buffer active flag on
        At3d_WriteFlag(120, 1)

        doneFlag = At3d_Extrude_Mouse
        If doneFlag <> 0 Then
            ' select bevel set if already made
            If bevelSetsFlag And (textName(0) > 0) Then
                At3d_Edit_Select_Bevel_Set(textName(0))
            End If
            EditSetUpperBevels()
            EditSetLowerBevels()
            ' set flags
            At3d_Edit_Set_Extrude_Flag(0, 0)
            ' Index 0 was set to 0 above and index 2 is set to 0 next, while indices 1 and 3 get
            ' 1.
            At3d_Edit_Set_Extrude_Flag(1, 1)
            At3d_Edit_Set_Extrude_Flag(2, 0)
            At3d_Edit_Set_Extrude_Flag(3, 1)

            ' redraw, write buffer active flag off
            At3d_WriteFlag(120, 0)
            At3d_Edit_Extrude_Now()

        Else
            ' write buffer active flag off
            At3d_WriteFlag(120, 0)
        End If

    End Sub
    ''' <summary>
    ''' Stores the result of At3d_Edit_Make_Bevel_Sets in bevelSetsFlag. ApplyBevels2 and
    ''' ApplyBevels3 select a set by textName(0) only while that value is nonzero.
    ''' </summary>
    Sub Text_MakeBevelSets()
        Dim doneFlag As Integer

        ' write buffer active flag on
        At3d_WriteFlag(120, 1)

        doneFlag = At3d_Extrude_Mouse
        If doneFlag <> 0 Then
            bevelSetsFlag = At3d_Edit_Make_Bevel_Sets()
            ' Unlike the ApplyBevels routines, the extrude here runs while the write flag is still
            ' 1, and the flag is cleared afterwards.
            At3d_Edit_Extrude_Now()
        End If

        ' write buffer active flag off
        At3d_WriteFlag(120, 0)

    End Sub


    ' STAGE BACKGROUND IMAGE ========= !!!

    Sub GetStageImage()
        ' Used only until an image has been chosen; after that the dialog opens in the folder of
        ' the last file.
        Dim defaultPath As String = "c:\"
        Dim filterString As String
        Dim dlg As System.Windows.Forms.OpenFileDialog

        ' For a String, comparing with Nothing also matches "", so an empty name keeps the default
        ' folder instead of passing "" to GetDirectoryName.
        If stageImageName <> Nothing Then
            defaultPath = Path.GetDirectoryName(stageImageName)
        End If

        ' The filter is built as description|pattern pairs separated by |, giving two entries: the
        ' image types and All.
        filterString = "Texture"
        filterString = filterString & "|*"
        filterString = filterString & "*.bmp;*.gif;*.iff;*.jpg;*.png;*.tga;*.tif"
        filterString = filterString & "|All|*.*"

        dlg = New System.Windows.Forms.OpenFileDialog

        dlg.InitialDirectory = defaultPath
        dlg.Filter = filterString
        ' FilterIndex is 1-based, so the image-type entry is preselected.
        dlg.FilterIndex = 1
        dlg.CheckFileExists = True
        dlg.CheckPathExists = True
        ' Puts the process's current directory back after the dialog closes, so relative paths
        ' elsewhere are not moved by the user's browsing.
        dlg.RestoreDirectory = True


        ' On Cancel, stageImageName and the native stage image are left unchanged.
        If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            stageImageName = dlg.FileName
            ' do At3d stuff
            Dim fname_bytes() As Byte
            ' Chr(0) adds a terminating zero so the native side can find the end of the path.
            ' Passing element 0 by reference hands over the start of the buffer.
            fname_bytes = AE.GetBytes(stageImageName & Chr(0))
            At3d_SetStageImage(fname_bytes(0))
        End If

    End Sub


    ' Reduce POlygons ========= !!!

    Sub StartReducePolygons()
        ' Resets the reduction state before the layer cursor is started at 0.
        At3d_StartReducePolygons(1)
        ' starts at layerNum = 0 - we want to skip the 0 layer for the cad parts
        Dim name_bytes(LEN_LAYER_NAME - 1) As Byte
        ' The returned value is kept as a cursor; SelectReducePolygonsLayer passes it back in to
        ' move to the next layer.
        reducePolygonsNextLayer = At3d_GetNextLayer(0, name_bytes(0))
        reducePolygonsName = AE.GetString(name_bytes)
        GetReducePolygonsLayerData()
    End Sub

    Sub SelectReducePolygonsLayer()
        Dim name_bytes(LEN_LAYER_NAME - 1) As Byte
        ' Each call moves one layer on from the stored cursor and replaces the current name, then
        ' refreshes the counts for that layer.
        reducePolygonsNextLayer = At3d_GetNextLayer(reducePolygonsNextLayer, name_bytes(0))
        reducePolygonsName = AE.GetString(name_bytes)
        GetReducePolygonsLayerData()
    End Sub

    Sub GetReducePolygonsLayerData()
        Dim name_bytes() As Byte
        name_bytes = AE.GetBytes(reducePolygonsName)
        ' The four count fields are passed ByRef and filled by the call. The 0 fields and 1 fields
        ' are stored as separate pairs of vertex and triangle counts.
        At3d_GetReducePolygonsData(name_bytes(0) _
            , reducePolygonsVertices0 _
            , reducePolygonsTriangles0 _
            , reducePolygonsVertices1 _
            , reducePolygonsTriangles1)
    End Sub

    ''' <summary>
    ''' Sends reducePolygonsVertices1 as the target for the current layer, then reads all four
    ''' counts back, so the fields show what the native side applied rather than what was asked for.
    ''' </summary>
    Sub DoReducePolygons()
        Dim name_bytes() As Byte
        name_bytes = AE.GetBytes(reducePolygonsName)
        At3d_SetReducePolygonsNumber(name_bytes(0) _
            , reducePolygonsVertices1)
        GetReducePolygonsLayerData()
    End Sub


    ' BACKSPLASH IMAGE  !!!

    Sub GetBackgroundImage()
        ' Works the same way as GetStageImage but reads and writes backgroundImageName, labels the
        ' filter Image and calls At3d_SetBackgroundImage.
        Dim defaultPath As String = "c:\"
        Dim filterString As String
        Dim dlg As System.Windows.Forms.OpenFileDialog

        If backgroundImageName <> Nothing Then
            defaultPath = Path.GetDirectoryName(backgroundImageName)
        End If

        filterString = "Image"
        filterString = filterString & "|*"
        filterString = filterString & "*.bmp;*.gif;*.iff;*.jpg;*.png;*.tga;*.tif"
        filterString = filterString & "|All|*.*"

        dlg = New System.Windows.Forms.OpenFileDialog

        dlg.InitialDirectory = defaultPath
        dlg.Filter = filterString
        dlg.FilterIndex = 1
        dlg.CheckFileExists = True
        dlg.CheckPathExists = True
        dlg.RestoreDirectory = True


        If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            backgroundImageName = dlg.FileName
            ' do At3d stuff
            Dim fname_bytes() As Byte
            ' Zero-terminated for the same reason as in GetStageImage.
            fname_bytes = AE.GetBytes(backgroundImageName & Chr(0))
            At3d_SetBackgroundImage(fname_bytes(0))
        End If
    End Sub

#Region "KML !!!"

    ' KML DATA:  SIMPLE DATA ============= !!!

    ' KML DATA:  LONG DATA - USE VB STRING ========= !!!

    ' KML DATA:  LONG DATA - NEED BYTE ARRAY TO PASS TO At3dDll.dll ========= !!!

    Sub Calculate_DMS(ByVal location As Double, ByRef degreesPtr As Integer, ByRef minutesPtr As Integer _
                            , ByRef secondsPtr As Double, ByRef signPtr As Integer)

        ' Splits decimal degrees into whole degrees, whole minutes and fractional seconds. For
        ' example, -122.5125 gives sign 1 and degrees 122, then min = 0.5125*60 = 30.75, so
        ' minutes is 30 and seconds is 0.75*60 = 45.0.
        Dim deg As Double
        Dim min As Double

        ' The sign is kept in its own output because the parts are taken from the absolute value.
        ' Without it, -0.5 would give degrees 0 and the minus would be lost.
        If (location < 0.0) Then
            signPtr = 1
        Else
            signPtr = 0
        End If
        deg = Math.Abs(location)
        ' Floor already gives a whole number, so CInt only changes the type and does not round.
        degreesPtr = CInt(Math.Floor(deg))
        min = (deg - Math.Floor(deg)) * 60.0
        minutesPtr = CInt(Math.Floor(min))
        secondsPtr = (min - Math.Floor(min)) * 60.0

    End Sub

    ''' <summary>
    ''' The inverse of Calculate_DMS. With 122, 30, 45.0 and sign 1: absSeconds = 30*60+45 = 1845,
    ''' location = 122 + 1845/3600 = 122.5125, which is then negated to -122.5125.
    ''' </summary>
    Function Combine_DMS(ByVal degrees As Integer, _
                                      ByVal minutes As Integer, _
                                      ByVal seconds As Double, _
                                      ByVal sign As Integer) As Double

        Dim absMins As Double
        Dim absSeconds As Double
        Dim location As Double

        ' Each part goes through Abs, so a stray negative minutes or seconds value cannot cancel
        ' part of the degrees; only sign decides the direction.
        absMins = Math.Abs(CDbl(minutes))
        absSeconds = (absMins * 60.0) + Math.Abs(seconds)
        location = Math.Abs(CDbl(degrees)) + (absSeconds / 3600.0)
        If (sign <> 0) Then
            location = location * -1.0
        End If

        Combine_DMS = location

    End Function

    ''' <summary>
    ''' Pulls KML folder and placemark strings, LookAt and Model positions, and the models and
    ''' images folders from the native side into the class fields. Each latitude and longitude is
    ''' converted with Calculate_DMS.
    ''' </summary>
    Sub Get_KML_Data_From_DLL()

        ' Both string pairs share these buffers: up to 100 bytes for names and LEN_FILE_FNAME
        ' bytes for descriptions.
        Dim nameString_bytes(99) As Byte
        Dim fileName_bytes(LEN_FILE_FNAME - 1) As Byte

        Dim array_size As Integer = 100
        Dim file_size As Integer = LEN_FILE_FNAME

        Dim return_flag As Integer
        Dim array_size_wanted, file_size_wanted As Integer
        Dim result As Integer

        ' GET KML FOLDER STRINGS ============ !!!

        array_size_wanted = 0
        file_size_wanted = 0

        ' Asks only for the lengths needed, so they can be checked against the buffer sizes before
        ' any string is copied.
        return_flag = At3d_Get_KML_Length_Folder(array_size_wanted, file_size_wanted)

        ' SET UP DEFAULT CASE AS SUCCESS !!! - THEN
        ' TEST FOR FAILURE FOR EACH CASE ===  !!!
        result = 1

        ' With Option Strict Off, an Integer in If counts as True when nonzero. If either length
        ' is too large, result drops to 0, the fetch is skipped and the old field values stay.
        If (return_flag) Then
            ' SEE IF WE PASSED IN LARGE ENOUGH ARRAYS
            If (array_size_wanted > array_size) Then
                result = 0
            End If
            If (file_size_wanted > file_size) Then
                result = 0
            End If

            If (result <> 0) Then
                ' The real sizes of the buffers are passed so the native side knows the room it
                ' has.
                return_flag = At3d_Get_KML_Folder(nameString_bytes(0), array_size, fileName_bytes(0), file_size)
                If (return_flag) Then
                    ' The whole buffer is converted, so the string covers all 100 bytes, including
                    ' anything after the text.
                    kmlFolderName = AE.GetString(nameString_bytes)
                    kmlFolderDescription = AE.GetString(fileName_bytes)
                End If
            End If
        End If

        ' GET KML PLACEMARK STRINGS ============ !!!

        return_flag = At3d_Get_KML_Length_Placemark(array_size_wanted, file_size_wanted)

        ' SET UP DEFAULT CASE AS SUCCESS !!! - THEN
        ' TEST FOR FAILURE FOR EACH CASE ===  !!!
        result = 1

        ' Same size check as for the folder strings, reusing array_size_wanted and
        ' file_size_wanted as filled by the placemark length call.
        If (return_flag) Then
            ' SEE IF WE PASSED IN LARGE ENOUGH ARRAYS
            If (array_size_wanted > array_size) Then
                result = 0
            End If
            If (file_size_wanted > file_size) Then
                result = 0
            End If

            If (result <> 0) Then
                return_flag = At3d_Get_KML_Placemark(nameString_bytes(0), array_size, fileName_bytes(0), file_size)
                If (return_flag) Then
                    kmlPlacemarkName = AE.GetString(nameString_bytes)
                    kmlPlacemarkDescription = AE.GetString(fileName_bytes)
                End If
            End If
        End If


        ' GET LOOKAT DATA ============ !!!

        Dim locationLatitude As Double
        Dim locationLongitude As Double

        locationLatitude = 0.0
        locationLongitude = 0.0

        ' Only latitude and longitude come back into locals, because they are split into parts
        ' next. The other values are written straight into the kmlLookAt fields by reference.
        At3d_Get_KML_LookAt(locationLatitude, locationLongitude _
         , kmlLookAt_Altitude _
         , kmlLookAt_Altitude_Mode_Flag _
         , kmlLookAt_Heading _
         , kmlLookAt_Tilt _
         , kmlLookAt_Range)

        ' Fills the four latitude fields from one decimal value, for example 45.5 gives 45
        ' degrees, 30 minutes, 0 seconds, sign 0.
        Calculate_DMS(locationLatitude _
        , kmlLookAt_Latitude_Degrees _
        , kmlLookAt_Latitude_Minutes _
        , kmlLookAt_Latitude_Seconds _
        , kmlLookAt_Latitude_Sign)

        Calculate_DMS(locationLongitude _
        , kmlLookAt_Longitude_Degrees _
        , kmlLookAt_Longitude_Minutes _
        , kmlLookAt_Longitude_Seconds _
        , kmlLookAt_Longitude_Sign)

        ' GET MODEL DATA ============ !!!

        Dim modelLatitude As Double
        Dim modelLongitude As Double

        modelLatitude = 0.0
        modelLongitude = 0.0

        ' Same pattern as the LookAt call, with roll and three scale values also written straight
        ' into fields.
        At3d_Get_KML_Model(modelLatitude _
                    , modelLongitude _
                    , kmlModel_Altitude _
                    , kmlModel_Altitude_Mode_Flag _
                    , kmlModel_Heading _
                    , kmlModel_Tilt _
                    , kmlModel_Roll _
                    , kmlModel_Scale_X _
                    , kmlModel_Scale_Y _
                    , kmlModel_Scale_Z)


        Calculate_DMS(modelLatitude _
        , kmlModel_Latitude_Degrees _
        , kmlModel_Latitude_Minutes _
        , kmlModel_Latitude_Seconds _
        , kmlModel_Latitude_Sign)

        Calculate_DMS(modelLongitude _
        , kmlModel_Longitude_Degrees _
        , kmlModel_Longitude_Minutes _
        , kmlModel_Longitude_Seconds _
        , kmlModel_Longitude_Sign)

        ' GET FOLDER STRINGS MODELS_FOLDER, IMAGES_FOLDER ============ !!!

        Dim modelsFolder_bytes(LEN_FILE_FNAME - 1) As Byte
        Dim imagesFolder_bytes(LEN_FILE_FNAME - 1) As Byte

        ' The two use-folder flags are written into fields by reference, and the two folder names
        ' arrive as byte buffers.
        At3d_Get_KML_ModelImage_Folders(kmlUseModelsFolderFlag _
            , modelsFolder_bytes(0) _
            , kmlUseImagesFolderFlag _
            , imagesFolder_bytes(0))

        kmlModelsFolderName = AE.GetString(modelsFolder_bytes)
        kmlImagesFolderName = AE.GetString(imagesFolder_bytes)

    End Sub

#End Region

#Region "TRANSFER 2D OUTLINE TO THREAD SHOW !!!"

    ''' <summary>
    ''' Each of the two blocks below builds a named layer, sets its material and hands over its
    ''' outline. Any failure clears every object and skips the completion call.
    ''' </summary>
    Sub Transfer_2D_Outlines(ByVal flag As Integer)
        'flag = 1, create shape1, skip shape2
        'flag = 2, create shape2, skip shape1
        'flag = 3, create shape1 and shape2

        Dim badFlag As Integer
        Dim nameString As Byte()
        Dim redGreenBlue As RGB
        Dim xyzFromMain() As XYZ
        Dim uvFromMain() As FLOAT_XYZ
        Dim pointCount As Integer
        Dim closedFlag As Integer
        Dim pointCountF As Integer
        Dim closedFlagF As Integer
        Dim result As Integer

        ' Values other than 1, 2 or 3 return before Clear_All_Objects, so existing objects are
        ' kept.
        If ((flag < 1) Or (flag > 3)) Then
            Return
        End If

        ' Clears all objects first, so the transfer starts from an empty set of layers.
        Clear_All_Objects()
        badFlag = 0

        ' Bit 0 of flag selects Shape1: true for flags 1 and 3, so flag 2 skips straight to the
        ' second block with badFlag still 0.
        If (((flag And 1) = 1)) Then

            ' CREATE TRANSFER LAYER = !!!
            ReDim nameString(LEN_LAYER_NAME - 1)
            ' Writes the 6 name bytes into the start of a buffer from ReDim, so every byte after
            ' them stays zero.
            AE.GetBytes("Shape1", 0, 6, nameString, 0)
            ' The return value of At3d_CheckName is not used, so whatever it does to the buffer is
            ' what At3d_CreateLayer receives.
            At3d_CheckName(nameString(0))
            redGreenBlue.red = 1.0
            redGreenBlue.green = 1.0
            redGreenBlue.blue = 1.0
            ' Shape1 is the unit square (0,0)-(1,0)-(1,1)-(0,1) in the z = 0 plane, closed by
            ' closedFlag = 1.
            ReDim xyzFromMain(3)
            xyzFromMain(0) = New XYZ(0.0, 0.0, 0.0)
            xyzFromMain(1) = New XYZ(1.0, 0.0, 0.0)
            xyzFromMain(2) = New XYZ(1.0, 1.0, 0.0)
            xyzFromMain(3) = New XYZ(0.0, 1.0, 0.0)
            pointCount = 4
            closedFlag = 1

            result = At3d_CreateLayer(nameString(0))
            If (result = 0) Then
                badFlag = 1
            Else
                ' SET SOME DEFAULTS FOR LAYER CIRCLE TRANSFER, CAN CHANGE, DELETE ===!!!
                At3d_SetMaterial_F3(nameString(0), 3, redGreenBlue.red)
                ' The outline is handed over as xyzFromMain(0).x, the first Double of the array,
                ' with pointCount telling how many XYZ entries follow.
                result = At3d_Set_2D_Outline(nameString(0) _
                           , pointCount _
                           , xyzFromMain(0).x _
                           , closedFlag)
                If (result = 0) Then
                    badFlag = 1
                End If
            End If
        End If

        ' Shape2 is built only when Shape1 succeeded or was not requested.
        If (badFlag = 0) Then


            If (((flag And 2) = 2)) Then

                ' CREATE TRANSFER LAYER ===== !!!
                ReDim nameString(LEN_LAYER_NAME - 1)
                AE.GetBytes("Shape2", 0, 6, nameString, 0)
                At3d_CheckName(nameString(0))
                redGreenBlue.red = 1.0
                redGreenBlue.green = 1.0
                redGreenBlue.blue = 0.0

                ' Points 10 to 13 repeat points 6, 5, 3 and 2 in reverse order. The outline runs
                ' in to (1.6,0.4), goes round the rectangle through points 7 to 9, then returns
                ' partly along the same route before ending at (1.2,0.0).
                Dim xyzShape2(14) As XYZ
                xyzShape2(0) = New XYZ(2.2, 0.0, 0.0)
                xyzShape2(1) = New XYZ(2.2, 1.0, 0.0)
                xyzShape2(2) = New XYZ(1.2, 1.0, 0.0)
                xyzShape2(3) = New XYZ(1.7, 0.8, 0.0)
                xyzShape2(4) = New XYZ(2.0, 0.6, 0.0)
                xyzShape2(5) = New XYZ(1.4, 0.5, 0.0)
                xyzShape2(6) = New XYZ(1.6, 0.4, 0.0)
                xyzShape2(7) = New XYZ(1.9, 0.4, 0.0)
                xyzShape2(8) = New XYZ(1.9, 0.2, 0.0)
                xyzShape2(9) = New XYZ(1.6, 0.2, 0.0)
                xyzShape2(10) = New XYZ(1.6, 0.4, 0.0)
                xyzShape2(11) = New XYZ(1.4, 0.5, 0.0)
                xyzShape2(12) = New XYZ(1.7, 0.8, 0.0)
                xyzShape2(13) = New XYZ(1.2, 1.0, 0.0)
                xyzShape2(14) = New XYZ(1.2, 0.0, 0.0)
                xyzFromMain = xyzShape2
                pointCount = 15
                closedFlag = 1

                ' With Option Strict Off, these Double literals are narrowed to Single by the
                ' FLOAT_XYZ constructor. Every point has z = 1.0, and x spans 2.4 to 3.4 to the
                ' right of the XYZ outline.
                Dim xyzFloat(11) As FLOAT_XYZ
                xyzFloat(0) = New FLOAT_XYZ(2.4, 0.0, 1.0)
                xyzFloat(1) = New FLOAT_XYZ(3.4, 0.0, 1.0)
                xyzFloat(2) = New FLOAT_XYZ(3.4, 0.2, 1.0)
                xyzFloat(3) = New FLOAT_XYZ(3.1, 0.4, 1.0)
                xyzFloat(4) = New FLOAT_XYZ(3.1, 0.6, 1.0)
                xyzFloat(5) = New FLOAT_XYZ(3.4, 0.8, 1.0)
                xyzFloat(6) = New FLOAT_XYZ(3.4, 1.0, 1.0)
                xyzFloat(7) = New FLOAT_XYZ(2.4, 1.0, 1.0)
                xyzFloat(8) = New FLOAT_XYZ(2.4, 0.8, 1.0)
                xyzFloat(9) = New FLOAT_XYZ(2.7, 0.6, 1.0)
                xyzFloat(10) = New FLOAT_XYZ(2.7, 0.4, 1.0)
                xyzFloat(11) = New FLOAT_XYZ(2.4, 0.2, 1.0)
                uvFromMain = xyzFloat
                pointCountF = 12
                ' closedFlagF = 0 leaves this outline open, unlike both XYZ outlines.
                closedFlagF = 0

                ' The float outline is sent only after the layer and its XYZ outline have both
                ' succeeded.
                result = At3d_CreateLayer(nameString(0))
                If (result = 0) Then
                    badFlag = 1
                Else
                    ' SET SOME DEFAULTS FOR LAYER CIRCLE TRANSFER, CAN CHANGE, DELETE ===!!!
                    At3d_SetMaterial_F3(nameString(0), 3, redGreenBlue.red)
                    result = At3d_Set_2D_Outline(nameString(0) _
                           , pointCount _
                           , xyzFromMain(0).x _
                           , closedFlag)
                    If (result = 0) Then
                        badFlag = 1
                    Else
                        result = At3d_Set_2D_FloatOutline(nameString(0) _
                               , pointCountF _
                               , uvFromMain(0).x _
                               , closedFlagF)
                        If (result = 0) Then
                            badFlag = 1
                        End If
                    End If
                End If
            End If
        End If
        ' One failed step is enough to clear everything, including a Shape1 that did succeed.
        If (badFlag) Then
            Clear_All_Objects()
        Else
            ' Stores the native result of finishing the transfer in fileLoaded.
            fileLoaded = At3d_Transfer_2D_Outline_Done(0.25)
        End If

        Return
    End Sub

#End Region

#Region "At3d Structs !!!"

    ''' <summary>
    ''' Double-precision point; outline callers pass element 0's x as the start of a point list, so
    ''' x, y, z must stay in this order.
    ''' </summary>
    Structure XYZ

        Dim x As Double
        Dim y As Double
        Dim z As Double

        Sub New(ByVal x As Double, ByVal y As Double, ByVal z As Double)
            Me.x = x
            Me.y = y
            Me.z = z
        End Sub

    End Structure

    ''' <summary>
    ''' Single-precision counterpart of XYZ, handed over the same way by At3d_Set_2D_FloatOutline.
    ''' </summary>
    Structure FLOAT_XYZ
        Dim x As Single
        Dim y As Single
        Dim z As Single

        Sub New(ByVal x As Single, ByVal y As Single, ByVal z As Single)
            Me.x = x
            Me.y = y
            Me.z = z
        End Sub

    End Structure


    ''' <summary>
    ''' Three integer vertex indices for one triangle; Data_3D also uses this layout for its uv,
    ''' normal and colour index lists.
    ''' </summary>
    Structure TRIANGLE
        Dim p0 As Integer
        Dim p1 As Integer
        Dim p2 As Integer
    End Structure

    ''' <summary>
    ''' One u,v pair for each of a triangle's three corners, stored corner by corner.
    ''' </summary>
    Structure UV_TRI
        Dim u0 As Single
        Dim v0 As Single
        Dim u1 As Single
        Dim v1 As Single
        Dim u2 As Single
        Dim v2 As Single
    End Structure

    ''' <summary>
    ''' One normal per triangle corner, stored as x,y,z for corner 0, then 1, then 2.
    ''' </summary>
    Structure VNORMAL_TRI
        Dim x0 As Single
        Dim y0 As Single
        Dim z0 As Single
        Dim x1 As Single
        Dim y1 As Single
        Dim z1 As Single
        Dim x2 As Single
        Dim y2 As Single
        Dim z2 As Single
    End Structure

    ''' <summary>
    ''' RGBA per triangle corner, four Singles per corner in corner order.
    ''' </summary>
    Structure VCOLOR_TRI
        Dim red0 As Single
        Dim green0 As Single
        Dim blue0 As Single
        Dim alpha0 As Single
        Dim red1 As Single
        Dim green1 As Single
        Dim blue1 As Single
        Dim alpha1 As Single
        Dim red2 As Single
        Dim green2 As Single
        Dim blue2 As Single
        Dim alpha2 As Single
    End Structure

    ''' <summary>
    ''' Transfer_2D_Outlines passes the red field to At3d_SetMaterial_F3, so red, green and blue
    ''' must stay in this order.
    ''' </summary>
    Structure RGB
        Public red As Single
        Public green As Single
        Public blue As Single

        Sub New(ByVal red As Single, ByVal green As Single, ByVal blue As Single)
            Me.red = red
            Me.green = green
            Me.blue = blue
        End Sub
    End Structure

    Structure RGBA
        Public red As Single
        Public green As Single
        Public blue As Single
        Public alpha As Single
    End Structure

    ''' <summary>
    ''' uv is 3 by 2: row i holds corner i, column 0 is u and column 1 is v, so uv2 and uv3 land in
    ''' row 1.
    ''' </summary>
    Public Class Triangle1
        Public vertIndex() As Integer
        Public uv(,) As Single

        Sub New(ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As Integer _
                , ByVal uv0 As Single, ByVal uv1 As Single, ByVal uv2 As Single _
                , ByVal uv3 As Single, ByVal uv4 As Single, ByVal uv5 As Single)
            ReDim vertIndex(2)
            ReDim uv(2, 1)
            vertIndex(0) = p0
            vertIndex(1) = p1
            vertIndex(2) = p2
            uv(0, 0) = uv0
            uv(0, 1) = uv1
            uv(1, 0) = uv2
            uv(1, 1) = uv3
            uv(2, 0) = uv4
            uv(2, 1) = uv5
        End Sub
    End Class

    ''' <summary>
    ''' Keeps separate index arrays for vertices and uv entries; element i of each belongs to corner
    ''' i.
    ''' </summary>
    Public Class Triangle2
        Public vertIndex() As Integer
        Public uvIndex() As Integer

        Sub New(ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As Integer _
                , ByVal uv0 As Integer, ByVal uv1 As Integer, ByVal uv2 As Integer)
            ReDim vertIndex(2)
            ReDim uvIndex(2)
            vertIndex(0) = p0
            vertIndex(1) = p1
            vertIndex(2) = p2
            uvIndex(0) = uv0
            uvIndex(1) = uv1
            uvIndex(2) = uv2
        End Sub
    End Class

    ''' <summary>
    ''' Holds vertex indices only, with no texture data.
    ''' </summary>
    Public Class Triangle3
        Public vertIndex() As Integer

        Sub New(ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As Integer)
            ReDim vertIndex(2)
            vertIndex(0) = p0
            vertIndex(1) = p1
            vertIndex(2) = p2
        End Sub
    End Class


    ''' <summary>
    ''' Two vertex indices; Data_3D uses it for edge2D.
    ''' </summary>
    Structure EDGE
        Dim p0 As Integer
        Dim p1 As Integer
    End Structure

    ''' <summary>
    ''' The position stays Double while u and v are Single; FLOAT_XYZ_UV below is all Single.
    ''' </summary>
    Structure XYZ_UV
        Dim x As Double
        Dim y As Double
        Dim z As Double
        Dim u As Single
        Dim v As Single
    End Structure

    Structure FLOAT_XYZ_UV
        Dim x As Single
        Dim y As Single
        Dim z As Single
        Dim u As Single
        Dim v As Single
    End Structure

    Structure UV
        Dim u As Single
        Dim v As Single
    End Structure

    Structure VNORMAL
        Dim x As Single
        Dim y As Single
        Dim z As Single
    End Structure

    Structure VCOLOR
        Dim red As Single
        Dim green As Single
        Dim blue As Single
        Dim alpha As Single
    End Structure

    ''' <summary>
    ''' The three colour terms are RGBA and the position is single precision.
    ''' </summary>
    Structure OGL_LIGHT
        Dim enabledFlag As Integer
        Dim ambient As RGBA
        Dim diffuse As RGBA
        Dim specular As RGBA
        Dim position As FLOAT_XYZ
    End Structure

    ''' <summary>
    ''' Bounds on each axis for one object.
    ''' </summary>
    Structure Object_MinMax
        'data for 1 object
        Dim minX As Double
        Dim maxX As Double
        Dim minY As Double
        Dim maxY As Double
        Dim minZ As Double
        Dim maxZ As Double
    End Structure
    ''' <summary>
    ''' Carries vertex counts for clouds, lines and meshes, plus line and triangle counts, next to
    ''' the bounds.
    ''' </summary>
    Structure Layer_MinMax
        ' data for one layer - mesh minmax are in model coords
        Dim cloudVertexCount As Integer
        Dim lineVertexCount As Integer
        Dim meshVertexCount As Integer
        Dim lineCount As Integer
        Dim triangleCount As Integer
        Dim minX As Double
        Dim maxX As Double
        Dim minY As Double
        Dim maxY As Double
        Dim minZ As Double
        Dim maxZ As Double
    End Structure

    ''' <summary>
    ''' Holds one object's data: triangle mesh, 2D outline and point cloud arrays, each with its own
    ''' count field, followed by material values.
    ''' </summary>
    Structure Data_3D
        Dim name As String
        Dim parentName As String
        Dim pivotPoint As XYZ

        ''' <summary>
        ''' PCount3D and TCount are stored separately from the arrays, so they have to be kept in
        ''' step with xyz3D and xyzIndex by whatever fills them.
        ''' </summary>
        Dim PCount3D As Integer
        Dim TCount As Integer
        Dim xyz3D() As XYZ
        Dim xyzFloat3D() As FLOAT_XYZ
        Dim xyzIndex() As TRIANGLE
        Dim uv_tri() As UV_TRI
        Dim vnorm_tri() As VNORMAL_TRI
        Dim vcolor_tri() As VCOLOR_TRI
        Dim rgb() As RGB

        Dim uvCount As Integer
        Dim vnormCount As Integer
        Dim vcolorCount As Integer
        Dim xyz_uvCount As Integer
        Dim uvPresentFlag As Integer

        Dim uv() As UV
        Dim vnorm() As VNORMAL
        Dim vcolor() As VCOLOR
        Dim xyz_uv() As XYZ_UV
        Dim xyzFloat_uv() As FLOAT_XYZ_UV
        Dim uvIndex() As TRIANGLE
        Dim vnormIndex() As TRIANGLE
        Dim vcolorIndex() As TRIANGLE

        Dim PCount2D As Integer
        Dim ECount2D As Integer
        Dim xyz2D() As XYZ
        Dim xyzFloat2D() As FLOAT_XYZ
        Dim edge2D() As EDGE

        Dim PCountCloud As Integer
        Dim xyzCloud() As XYZ
        Dim xyzFloatCloud() As FLOAT_XYZ

        Dim dxfColor As Integer
        Dim doubleSided As Integer
        Dim rwxGeometrySampling As Integer
        Dim rwxLightSampling As Integer
        Dim rwxTextureModes As Integer
        Dim rwxTag As Integer

        Dim ambient1 As Single
        Dim ambientRGB As RGB
        Dim colorRGB As RGB
        Dim diffuse1 As Single
        Dim diffuseRGB As RGB
        Dim reflection1 As Single
        Dim reflectionRGB As RGB
        Dim specular1 As Single
        Dim specularRGB As RGB
        Dim emissiveRGB As RGB
        Dim roughness As Single
        Dim shininess As Single
        Dim transparency1 As Single
        Dim transparencyRGB As RGB
        Dim indexRefraction As Single
        Dim creaseAngle As Single
        Dim texturePathName As String
        Dim maskPathName As String
    End Structure

    ''' <summary>
    ''' Integer flags for each option, followed by the bounds, spacing, grid counts and output sizes
    ''' of the conversion.
    ''' </summary>
    Structure Mesh_To_Landscape
        Dim stretchXFlag As Integer
        Dim stretchYFlag As Integer
        Dim convertFlag As Integer
        Dim addCloudFlag As Integer
        Dim dropFacesFlag As Integer
        Dim addBaseFlag As Integer
        Dim addUVFlag As Integer
        Dim writeXYZFlag As Integer
        Dim minX As Double
        Dim maxX As Double
        Dim sizeX As Double
        Dim minY As Double
        Dim maxY As Double
        Dim sizeY As Double
        Dim minZ As Double
        Dim maxZ As Double
        Dim sizeZ As Double
        Dim xSpacing As Double
        Dim ySpacing As Double
        Dim xCount As Integer
        Dim yCount As Integer
        Dim vertCount As Integer
        Dim edgeCount As Integer
        Dim triangleCount As Integer
        Dim newSizeX As Double
        Dim newSizeY As Double
        Dim lastXSpacing As Double
        Dim lastYSpacing As Double
        Dim dropElevation As Double
        Dim baseThickness As Double
    End Structure

#End Region

End Class

#End Region

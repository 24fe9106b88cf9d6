Option Strict Off
Option Explicit On

Imports System
Imports System.Runtime.InteropServices.Marshal
Imports System.Drawing.Image
Imports System.Drawing
Imports Microsoft.VisualBasic.ControlChars

Partial Public Class CAt3dData
    '===========================================================================
    '===========================================================================
    '===========================================================================
    'local constant integers

    'ADD for uv user check details

    '===========================================================================

    '===========================================================================
    Function Transfer_Face_UVs_ToDll(ByVal fastFlag As Integer, ByVal index As Integer) As Integer
        ' Sends per-face UVs for dataList(index). The result counts failed calls, and a library
        ' status of 0 counts as a failure. Each loop stops at the first failure, so the result is
        ' 0 or 1. A non-zero fastFlag sends all faces in one call; zero makes one call per face.
        Dim error_status As Integer
        Dim uvFormat As Integer
        Dim t As Integer
        Dim uv_flatFloat() As Single
        Dim xyz_uv_float() As Single

        Transfer_Face_UVs_ToDll = 0
        ' GetBytes replaces this array with one sized to the name, so the LEN_LAYER_NAME bound
        ' does not carry over. Passing name(0) hands the library the first byte.
        Dim name(LEN_LAYER_NAME - 1) As Byte
        name = AE.GetBytes(dataList(index).name)


        'Figure out the following
        '   UV data format, direct structure or two separate arrays using xyz data
        '   UV exists
        '   UV is present flag is set
        uvFormat = 0
        ' The first match wins. Format 1 is used when uv_tri is set. Format 2 needs both uv and
        ' uvIndex. Format 3 needs uvPresentFlag, xyzIndex, and either xyz_uv or xyzFloat_uv.
        ' Otherwise the format is 0, nothing is sent and the result is 0.
        If (dataList(index).uv_tri Is Nothing) Then
            uvFormat = 2 'twon data arrays format
            If (dataList(index).uv Is Nothing) Then uvFormat = 0 'no data present
            If (dataList(index).uvIndex Is Nothing) Then uvFormat = 0 'no data present
            ' The xyz-indexed source is tried only after format 2 has been ruled out and only when
            ' uvPresentFlag is set.
            If ((uvFormat = 0) And dataList(index).uvPresentFlag) Then
                uvFormat = 3 'two data arrays format
                If (dataList(index).xyz_uv Is Nothing And dataList(index).xyzFloat_uv Is Nothing) Then uvFormat = 0 '  Only no uv data array if both are nothing
                If (dataList(index).xyzIndex Is Nothing) Then uvFormat = 0 'no data present
            End If
        Else
            uvFormat = 1 'direct structure format
        End If

        'Transfer our data
        If (uvFormat = 1) Then ' we are using uv triangle structure
            If (fastFlag <> 0) Then
                ' The all-faces call takes TCount and the u0 field of element 0, so uv_tri must
                ' hold at least TCount entries.
                error_status = At3dPrototypes.At3d_SetUV_AllFaces(name(0), dataList(index).TCount, dataList(index).uv_tri(0).u0)
                If (error_status = 0) Then Transfer_Face_UVs_ToDll = Transfer_Face_UVs_ToDll + 1
            Else
                ' On a failure, the faces before t have already been sent; the library keeps that
                ' partial update.
                For t = 0 To dataList(index).TCount - 1
                    error_status = At3dPrototypes.At3d_SetUV_Face(t, name(0), dataList(index).uv_tri(t).u0)
                    If (error_status = 0) Then
                        Transfer_Face_UVs_ToDll = Transfer_Face_UVs_ToDll + 1
                        Exit For
                    End If
                Next t
            End If
        ElseIf (uvFormat = 2) Then  ' uses .uv for the vertex values and .uvIndex for the xyzIndex of the triangle
            For t = 0 To dataList(index).TCount - 1
                ' Each face packs six singles as u,v pairs for corners p0, p1 and p2. For
                ' uvIndex(t) = (4, 7, 2) the buffer is uv(4).u, uv(4).v, uv(7).u, uv(7).v,
                ' uv(2).u, uv(2).v. Every value in uvIndex must be a valid index into uv.
                uv_flatFloat = New Single(5) {}
                uv_flatFloat(0) = dataList(index).uv(dataList(index).uvIndex(t).p0).u
                uv_flatFloat(1) = dataList(index).uv(dataList(index).uvIndex(t).p0).v
                uv_flatFloat(2) = dataList(index).uv(dataList(index).uvIndex(t).p1).u
                uv_flatFloat(3) = dataList(index).uv(dataList(index).uvIndex(t).p1).v
                uv_flatFloat(4) = dataList(index).uv(dataList(index).uvIndex(t).p2).u
                uv_flatFloat(5) = dataList(index).uv(dataList(index).uvIndex(t).p2).v
                error_status = At3dPrototypes.At3d_SetUV_Face(t, name(0), uv_flatFloat(0))
                If (error_status = 0) Then
                    Transfer_Face_UVs_ToDll = Transfer_Face_UVs_ToDll + 1
                    Exit For
                End If
            Next t
        ElseIf (uvFormat = 3) Then  ' uses xyz_uv for the vertex values and xyzIndex for the xyzIndex of the triangle
            For t = 0 To dataList(index).TCount - 1
                xyz_uv_float = New Single(5) {}
                ' When both are set, xyz_uv is used; xyzFloat_uv is read only when xyz_uv is
                ' Nothing. Both are addressed through xyzIndex and use the same six-single layout
                ' as format 2.
                If (dataList(index).xyz_uv Is Nothing) Then
                    xyz_uv_float(0) = dataList(index).xyzFloat_uv(dataList(index).xyzIndex(t).p0).u
                    xyz_uv_float(1) = dataList(index).xyzFloat_uv(dataList(index).xyzIndex(t).p0).v
                    xyz_uv_float(2) = dataList(index).xyzFloat_uv(dataList(index).xyzIndex(t).p1).u
                    xyz_uv_float(3) = dataList(index).xyzFloat_uv(dataList(index).xyzIndex(t).p1).v
                    xyz_uv_float(4) = dataList(index).xyzFloat_uv(dataList(index).xyzIndex(t).p2).u
                    xyz_uv_float(5) = dataList(index).xyzFloat_uv(dataList(index).xyzIndex(t).p2).v
                Else
                    xyz_uv_float(0) = dataList(index).xyz_uv(dataList(index).xyzIndex(t).p0).u
                    xyz_uv_float(1) = dataList(index).xyz_uv(dataList(index).xyzIndex(t).p0).v
                    xyz_uv_float(2) = dataList(index).xyz_uv(dataList(index).xyzIndex(t).p1).u
                    xyz_uv_float(3) = dataList(index).xyz_uv(dataList(index).xyzIndex(t).p1).v
                    xyz_uv_float(4) = dataList(index).xyz_uv(dataList(index).xyzIndex(t).p2).u
                    xyz_uv_float(5) = dataList(index).xyz_uv(dataList(index).xyzIndex(t).p2).v
                End If
                error_status = At3dPrototypes.At3d_SetUV_Face(t, name(0), xyz_uv_float(0))
                If (error_status = 0) Then
                    Transfer_Face_UVs_ToDll = Transfer_Face_UVs_ToDll + 1
                    Exit For
                End If
            Next t
        End If
    End Function 'Transfer_Face_UVs_ToDll
    '===========================================================================
    Function Transfer_Face_VNormals_FromDll(ByVal fastFlag As Integer, ByVal index As Integer) As Integer
        ' Fetches vertex normals for dataList(index), taking the face count from TCount rather
        ' than from the library. The result is 0 on success and 1 after the first failed call.
        ' Later stages run only while the result is still 0.
        Dim error_status As Integer
        Dim vertNormCount As Integer
        Dim vertNormCountAllFaces As Integer
        Dim t As Integer
        Dim vertNormFormat As Integer

        Transfer_Face_VNormals_FromDll = 0
        Dim name(LEN_LAYER_NAME - 1) As Byte
        name = AE.GetBytes(dataList(index).name)

        're - dimension parameters

        'Add checks so As3d_GetVertNorm_Array only transfer 1 if possible
        vertNormCountAllFaces = dataList(index).TCount
        vertNormFormat = 1 'transfer to VNormal_Tri
        ' vertNormFormat is 0 or 1. The test below Ands it bitwise with True (-1) or False (0), so
        ' it is non-zero only when xyzIndex is set, the library reports normals present and
        ' transferFromTypeFlag is 0. Any other case takes the indexed path.
        If (dataList(index).xyzIndex Is Nothing) Then vertNormFormat = 0

        'Figure out the following
        '   VNormal_Tri data format, direct structure or two separate arrays using uv data
        '   VNormal_Tri exists
        'only setup the Vnorm_Tri can be used
        If (vertNormFormat And (At3dPrototypes.At3d_VertNormPresent(name(0)) > 0) And (transferFromTypeFlag = 0)) Then
            ' ReDim without Preserve discards any earlier vnorm_tri and makes one entry per face,
            ' TCount in all.
            ReDim dataList(index).vnorm_tri(vertNormCountAllFaces - 1)
            If (fastFlag <> 0) Then
                'Get all of the Vert Norms
                error_status = At3dPrototypes.At3d_GetVertNorm_AllFaces(name(0), vertNormCountAllFaces, dataList(index).vnorm_tri(0).x0, 0)
                If (error_status = 0) Then Transfer_Face_VNormals_FromDll = Transfer_Face_VNormals_FromDll + 1
            Else
                For t = 0 To vertNormCountAllFaces - 1
                    error_status = At3dPrototypes.At3d_GetVertNorm_Face(t, name(0), dataList(index).vnorm_tri(t).x0, 0)
                    If (error_status = 0) Then
                        Transfer_Face_VNormals_FromDll = Transfer_Face_VNormals_FromDll + 1
                        Exit For
                    End If
                Next t
            End If
            'This gets done if there is no Vnorm_tri
        Else 'we are using .norm(index).x, .norm.y, .norm.z's direct structure maybe with triangle indexes
            'Get Vnorm Array Count of unique vert norms
            'For AutoCAD use and OpenGl they are all surface normals and are indexed using vertNormIndex
            'Each vertice name has method to count unique number of normals that are used
            vertNormCount = At3dPrototypes.At3d_VertNorm_Array_Count(name(0))
            ' A count of 0 leaves vnorm, vnormIndex and vnormCount as they were and returns 0.
            If (vertNormCount <> 0) Then

                're - dimension parameters
                dataList(index).vnormCount = vertNormCount
                ' vnorm holds the vnormCount unique normals. vnormIndex holds three indexes into
                ' vnorm for each face, TCount entries in all.
                ReDim dataList(index).vnorm(vertNormCount - 1)
                ReDim dataList(index).vnormIndex(vertNormCountAllFaces - 1)

                'Get Vnorm Array of unique vert norms
                'The array is the array of unique vertex normals
                error_status = At3dPrototypes.At3d_GetVertNorm_Array(name(0), vertNormCount, dataList(index).vnorm(0).x, 0)
                If (error_status = 0) Then Transfer_Face_VNormals_FromDll = Transfer_Face_VNormals_FromDll + 1

                'Get vert norm index array

                'A triangle vnorm uses three indexes into the vnorm array
                'The vnorm index array contains these indexes
                If (Transfer_Face_VNormals_FromDll = 0) Then
                    ' The index fetch runs only if the unique-normal fetch succeeded. After a
                    ' failure, vnormIndex stays freshly allocated with all indexes 0.
                    If (fastFlag <> 0) Then
                        error_status = At3dPrototypes.At3d_GetVertNorm_Array_AllFaces _
                                    (name(0), vertNormCountAllFaces, dataList(index).vnormIndex(0).p0)
                        If (error_status = 0) Then Transfer_Face_VNormals_FromDll = Transfer_Face_VNormals_FromDll + 1
                    Else
                        For t = 0 To vertNormCountAllFaces - 1
                            error_status = At3dPrototypes.At3d_GetVertNorm_Array_Face _
                                        (t, name(0), dataList(index).vnormIndex(t).p0)
                            If (error_status = 0) Then
                                Transfer_Face_VNormals_FromDll = Transfer_Face_VNormals_FromDll + 1
                                Exit For
                            End If
                        Next t 'For t
                    End If
                End If
            End If
        End If
    End Function 'Transfer_Face_VNormals_FromDll
    '===========================================================================
    Function Transfer_Face_VNormals_ToDll(ByVal fastFlag As Integer, ByVal index As Integer) As Integer
        ' Sends vertex normals. Format 1 uses vnorm_tri when it is set. Format 2 needs both vnorm
        ' and vnormIndex. Otherwise nothing is sent and the result is 0. A status of 0 counts as a
        ' failure, and the result is at most 1.
        Dim error_status As Integer
        Dim vnormFormat As Integer
        Dim t As Integer
        Dim vert_norm_flatFloat() As Single

        Transfer_Face_VNormals_ToDll = 0
        Dim name(LEN_LAYER_NAME - 1) As Byte
        name = AE.GetBytes(dataList(index).name)

        're - dimension parameters

        'Add checks so As3d_SetVertNorm_Array only transfer 1 if possible
        'Figure out the following
        '   VNormal_Tri data format, direct structure or two separate arrays using norm or uv data
        '   VNormal_Tri_Face data exists
        vnormFormat = 1
        If (dataList(index).vnorm_tri Is Nothing) Then
            vnormFormat = 2 'two data arrays format
            If (dataList(index).vnorm Is Nothing) Then vnormFormat = 0
            If (dataList(index).vnormIndex Is Nothing) Then vnormFormat = 0
        End If

        'Transfer our data
        If (vnormFormat = 1) Then ' we are using .vnorm_tri direct structure format
            If (fastFlag <> 0) Then
                ' The all-faces call takes TCount and element 0, so vnorm_tri must hold at least
                ' TCount entries.
                error_status = At3dPrototypes.At3d_SetVertNorm_AllFaces _
                            (name(0), dataList(index).TCount, dataList(index).vnorm_tri(0).x0, 0)
                If (error_status = 0) Then Transfer_Face_VNormals_ToDll = Transfer_Face_VNormals_ToDll + 1
            Else
                For t = 0 To dataList(index).TCount - 1
                    error_status = At3dPrototypes.At3d_SetVertNorm_Face(t, name(0), dataList(index).vnorm_tri(t).x0, 0)
                    If (error_status = 0) Then
                        Transfer_Face_VNormals_ToDll = Transfer_Face_VNormals_ToDll + 1
                        Exit For
                    End If
                Next t 'For t
            End If
        ElseIf (vnormFormat = 2) Then 'we are using .vnorm and .vnormIndex with triangle indexes
            'Figure out the following
            '   Vnorm triangle indexes are present flag is set
            '   VNormal_Tri dataTotal count of all triangles
            For t = 0 To dataList(index).TCount - 1
                ' Each face packs nine singles: x, y and z for corners p0, p1 and p2. For
                ' vnormIndex(t) = (0, 0, 3), the first two corners both send vnorm(0).
                vert_norm_flatFloat = New Single(8) {}
                vert_norm_flatFloat(0) = dataList(index).vnorm(dataList(index).vnormIndex(t).p0).x
                vert_norm_flatFloat(1) = dataList(index).vnorm(dataList(index).vnormIndex(t).p0).y
                vert_norm_flatFloat(2) = dataList(index).vnorm(dataList(index).vnormIndex(t).p0).z
                vert_norm_flatFloat(3) = dataList(index).vnorm(dataList(index).vnormIndex(t).p1).x
                vert_norm_flatFloat(4) = dataList(index).vnorm(dataList(index).vnormIndex(t).p1).y
                vert_norm_flatFloat(5) = dataList(index).vnorm(dataList(index).vnormIndex(t).p1).z
                vert_norm_flatFloat(6) = dataList(index).vnorm(dataList(index).vnormIndex(t).p2).x
                vert_norm_flatFloat(7) = dataList(index).vnorm(dataList(index).vnormIndex(t).p2).y
                vert_norm_flatFloat(8) = dataList(index).vnorm(dataList(index).vnormIndex(t).p2).z
                error_status = At3dPrototypes.At3d_SetVertNorm_Face(t, name(0), vert_norm_flatFloat(0), 0)
                If (error_status = 0) Then
                    Transfer_Face_VNormals_ToDll = Transfer_Face_VNormals_ToDll + 1
                    Exit For
                End If
            Next t 'For t
        End If
    End Function 'Transfer_Face_VNormals_ToDll

    '===========================================================================
    Function Transfer_Face_VColors_FromDll(ByVal fastFlag As Integer, ByVal index As Integer) As Integer
        ' Fetches vertex colors. When the library reports none, nothing changes and the result is
        ' 0. The result is 1 after the first failed call.
        Dim error_status As Integer
        Dim vertColorCount As Integer
        Dim vertColorCountAllFaces As Integer
        Dim vertColorFormat As Integer
        Dim t As Integer

        Transfer_Face_VColors_FromDll = 0
        Dim name(LEN_LAYER_NAME - 1) As Byte
        name = AE.GetBytes(dataList(index).name)

        'Add checks so As3d_GetVertColor_Array only transfer 1 if possible
        If (At3dPrototypes.At3d_VertColorPresent(name(0)) <> 0) Then

            vertColorCountAllFaces = dataList(index).TCount
            vertColorFormat = 1 'transfer to VColor_Tri
            ' vertColorFormat is 0 or 1. Anded with the True (-1) of transferFromTypeFlag = 0 it
            ' stays 1, so the per-face path needs both xyzIndex and transferFromTypeFlag 0.
            If (dataList(index).xyzIndex Is Nothing) Then vertColorFormat = 0
            'Figure out the following
            '   VColor_Tri data format, direct structure or two separate arrays using data structures i.e. uv
            '   VColor_Tri data exists

            'Get vertex color data for all of the faces
            'AutoCAD only uses named face colors not vertex colors
            'One coul get more complicated and have each face as a separate named face
            If ((vertColorFormat) And (transferFromTypeFlag = 0)) Then
                ' This discards any earlier vcolor_tri and makes TCount entries, one per face.
                ReDim dataList(index).vcolor_tri(vertColorCountAllFaces - 1)
                If (fastFlag <> 0) Then
                    error_status = At3dPrototypes.At3d_GetVertColor_AllFaces _
                                        (name(0), vertColorCountAllFaces, dataList(index).vcolor_tri(0).red0)
                    If (error_status = 0) Then Transfer_Face_VColors_FromDll = Transfer_Face_VColors_FromDll + 1
                Else
                    For t = 0 To vertColorCountAllFaces - 1
                        error_status = At3dPrototypes.At3d_GetVertColor_Face _
                                    (t, name(0), dataList(index).vcolor_tri(t).red0)
                        If (error_status = 0) Then
                            Transfer_Face_VColors_FromDll = Transfer_Face_VColors_FromDll + 1
                            Exit For
                        End If
                    Next t 'For t
                End If
                'This gets done if there is no VColor_Tri
            Else 'we are using .vcolor(index) direct structure maybe with triangle indexes
                'Get vert color Array Count of unique vertex colors
                'Each vertice name has method to count unique number of colors that are used
                vertColorCount = At3dPrototypes.At3d_VertColor_Array_Count(name(0))
                ' A count of 0 leaves vcolor, vcolorIndex and vcolorCount as they were.
                If (vertColorCount <> 0) Then
                    're - dimension parameters
                    dataList(index).vcolorCount = vertColorCount
                    ReDim dataList(index).vcolor(vertColorCount - 1)
                    ' vcolorIndex holds three indexes into vcolor for each face, TCount entries in
                    ' all.
                    ReDim dataList(index).vcolorIndex(vertColorCountAllFaces - 1)

                    'Get Array of unique vert colors
                    'Call the At3d Dll for the function
                    error_status = At3dPrototypes.At3d_GetVertColor_Array(name(0), vertColorCount, dataList(index).vcolor(0).red)
                    If (error_status = 0) Then Transfer_Face_VColors_FromDll = Transfer_Face_VColors_FromDll + 1

                    'Transfer all vert color indexes
                    'A triangle vert color uses three indexes into the vert color array The vert color index
                    'array contains these indexes
                    If (Transfer_Face_VColors_FromDll = 0) Then
                        ' The index fetch runs only if the unique-color fetch succeeded. Otherwise
                        ' vcolorIndex stays freshly allocated with all indexes 0.
                        If (fastFlag <> 0) Then
                            'Get Vert Color indexes for all faces
                            'Call the At3d Dll for the function
                            error_status = At3dPrototypes.At3d_GetVertColor_Array_AllFaces _
                                (name(0), vertColorCountAllFaces, dataList(index).vcolorIndex(0).p0)
                            If (error_status = 0) Then Transfer_Face_VColors_FromDll = Transfer_Face_VColors_FromDll + 1
                        Else
                            For t = 0 To vertColorCountAllFaces - 1
                                'Get Vert Color indexes for the face
                                'Call the At3d Dll for the function
                                error_status = At3dPrototypes.At3d_GetVertColor_Array_Face _
                                    (t, name(0), dataList(index).vcolorIndex(t).p0)
                                If (error_status = 0) Then
                                    Transfer_Face_VColors_FromDll = Transfer_Face_VColors_FromDll + 1
                                    Exit For
                                End If
                            Next t
                        End If
                    End If
                End If
            End If
        End If
    End Function
    '===========================================================================
    Function Transfer_Face_VColors_ToDll(ByVal fastFlag As Integer, ByVal index As Integer) As Integer
        ' Sends vertex colors. Format 1 uses vcolor_tri when it is set. Format 2 needs both vcolor
        ' and vcolorIndex. Otherwise nothing is sent and the result is 0.
        Dim error_status As Integer
        Dim vcolorFormat As Integer
        Dim t As Integer
        Dim vert_color_flatFloat() As Single

        Transfer_Face_VColors_ToDll = 0
        Dim name(LEN_LAYER_NAME - 1) As Byte
        name = AE.GetBytes(dataList(index).name)


        'Add checks so As3d_SetVertColor_Array only transfer 1 if possible

        'Figure out the following
        '   VColor_Tri data format, direct structure or two separate arrays using uv data
        '   VColor_Tri exists
        vcolorFormat = 0
        If (dataList(index).vcolor_tri Is Nothing) Then
            vcolorFormat = 2 'two data arrays format
            If (dataList(index).vcolor Is Nothing) Then vcolorFormat = 0
            If (dataList(index).vcolorIndex Is Nothing) Then vcolorFormat = 0
        Else
            vcolorFormat = 1 'direct structure format
        End If

        'Transfer our data
        If (vcolorFormat = 1) Then ' we are using .vcolor_tri direct structure format
            If (fastFlag <> 0) Then
                error_status = At3dPrototypes.At3d_SetVertColor_AllFaces _
                        (name(0), dataList(index).TCount, dataList(index).vcolor_tri(0).red0)
                If (error_status = 0) Then Transfer_Face_VColors_ToDll = Transfer_Face_VColors_ToDll + 1
            Else
                For t = 0 To dataList(index).TCount - 1
                    error_status = At3dPrototypes.At3d_SetVertColor_Face _
                                    (t, name(0), dataList(index).vcolor_tri(t).red0)
                    If (error_status = 0) Then
                        Transfer_Face_VColors_ToDll = Transfer_Face_VColors_ToDll + 1
                        Exit For
                    End If
                Next t 'For t
            End If
        ElseIf (vcolorFormat = 2) Then 'we are using .vcolor and .vcolorIndex with triangle indexes
            'Figure out the following
            '   Vcolor triangle indexes are present flag is set
            '   VColor_Tri data Total count of all triangles
            For t = 0 To dataList(index).TCount - 1
                ' Each face packs twelve singles: red, green, blue and alpha for corners p0, p1
                ' and p2. For example, vert_color_flatFloat(4) is the red of the p1 corner.
                vert_color_flatFloat = New Single(11) {}
                vert_color_flatFloat(0) = dataList(index).vcolor(dataList(index).vcolorIndex(t).p0).red
                vert_color_flatFloat(1) = dataList(index).vcolor(dataList(index).vcolorIndex(t).p0).green
                vert_color_flatFloat(2) = dataList(index).vcolor(dataList(index).vcolorIndex(t).p0).blue
                vert_color_flatFloat(3) = dataList(index).vcolor(dataList(index).vcolorIndex(t).p0).alpha
                vert_color_flatFloat(4) = dataList(index).vcolor(dataList(index).vcolorIndex(t).p1).red
                vert_color_flatFloat(5) = dataList(index).vcolor(dataList(index).vcolorIndex(t).p1).green
                vert_color_flatFloat(6) = dataList(index).vcolor(dataList(index).vcolorIndex(t).p1).blue
                vert_color_flatFloat(7) = dataList(index).vcolor(dataList(index).vcolorIndex(t).p1).alpha
                vert_color_flatFloat(8) = dataList(index).vcolor(dataList(index).vcolorIndex(t).p2).red
                vert_color_flatFloat(9) = dataList(index).vcolor(dataList(index).vcolorIndex(t).p2).green
                vert_color_flatFloat(10) = dataList(index).vcolor(dataList(index).vcolorIndex(t).p2).blue
                vert_color_flatFloat(11) = dataList(index).vcolor(dataList(index).vcolorIndex(t).p2).alpha
                error_status = At3dPrototypes.At3d_SetVertColor_Face(t, name(0), vert_color_flatFloat(0))
                If (error_status = 0) Then
                    Transfer_Face_VColors_ToDll = Transfer_Face_VColors_ToDll + 1
                    Exit For
                End If
            Next t 'For t
        End If
    End Function 'Transfer_Face_VColors_ToDll
    '===========================================================================
    Function Transfer_Face_Colors_FromDll(ByVal fastFlag As Integer, ByVal index As Integer) As Integer
        ' Fetches one color per face into rgb. xyzIndex being set is the only gate. rgb is
        ' reallocated to TCount entries without Preserve, so earlier face colors are lost.
        Dim error_status As Integer
        Dim faceColorCountAllFaces As Integer
        Dim colorFormat As Integer
        Dim t As Integer

        'AutoCAD and OpenGL use surface normals, i.e. facets
        'Each face does not have a vertice norm available, only one norm for the face
        '
        'So DXF does not provide a way to modify the face color across the face.

        Transfer_Face_Colors_FromDll = 0
        Dim name(LEN_LAYER_NAME - 1) As Byte
        name = AE.GetBytes(dataList(index).name)


        'Add checks so As3d_GetFaceColor only transfer 1 if possible
        faceColorCountAllFaces = dataList(index).TCount
        colorFormat = 1
        If (dataList(index).xyzIndex Is Nothing) Then colorFormat = 0

        'Figure out the following
        '   color data format, direct structure or two separate arrays using data structures i.e. uv
        '   color data exists

        'Get color data for all of the faces using face color only
        If (colorFormat <> 0) Then
            ReDim dataList(index).rgb(faceColorCountAllFaces - 1)
            If (fastFlag <> 0) Then
                error_status = At3dPrototypes.At3d_GetAllFaceColors _
                        (name(0), faceColorCountAllFaces, dataList(index).rgb(0).red)
                If (error_status = 0) Then Transfer_Face_Colors_FromDll = Transfer_Face_Colors_FromDll + 1
            Else
                For t = 0 To faceColorCountAllFaces - 1
                    error_status = At3dPrototypes.At3d_GetFaceColor _
                                    (t, name(0), dataList(index).rgb(t).red)
                    If (error_status = 0) Then
                        Transfer_Face_Colors_FromDll = Transfer_Face_Colors_FromDll + 1
                        Exit For
                    End If
                Next t
            End If
        End If
    End Function 'Transfer_Face_Colors_FromDll
    '===========================================================================
    Function Transfer_Face_Colors_ToDll(ByVal fastFlag As Integer, ByVal index As Integer) As Integer
        ' Sends one rgb entry per face, TCount in all, so rgb must hold at least that many.
        ' Nothing is sent and the result is 0 when rgb is Nothing.
        Dim error_status As Integer
        Dim colorFormat As Integer
        Dim t As Integer

        Transfer_Face_Colors_ToDll = 0
        Dim name(LEN_LAYER_NAME - 1) As Byte
        name = AE.GetBytes(dataList(index).name)


        'Figure out the following
        '   color data format, direct structure or two separate arrays using data structures i.e. uv
        '   color data exists
        colorFormat = 1
        If (dataList(index).rgb Is Nothing) Then colorFormat = 0

        If (colorFormat <> 0) Then
            If (fastFlag <> 0) Then
                error_status = At3dPrototypes.At3d_SetAllFaceColors _
                                (name(0), dataList(index).TCount, dataList(index).rgb(0).red)
                If (error_status = 0) Then Transfer_Face_Colors_ToDll = Transfer_Face_Colors_ToDll + 1
            Else
                For t = 0 To dataList(index).TCount - 1
                    error_status = At3dPrototypes.At3d_SetFaceColor _
                        (t, name(0), dataList(index).rgb(t).red)
                    If (error_status = 0) Then
                        Transfer_Face_Colors_ToDll = Transfer_Face_Colors_ToDll + 1
                        Exit For
                    End If
                Next t 'For t
            End If
        End If
    End Function 'Transfer_Face_Colors_ToDll
    '===========================================================================
    Function Transfer_2DLines_FromDll(ByVal fastFlag As Integer, ByVal index As Integer) As Integer
        ' Fetches 2D line vertices, then 2D edges. The result is 0 on success and 1 after the
        ' first failed call. The edge stage is skipped after a vertex failure.
        Dim error_status As Integer
        Dim edge2DCount As Integer
        Dim pCount2D As Integer
        Dim e As Integer
        Dim v As Integer
        Dim dataFormat As Integer

        Transfer_2DLines_FromDll = 0
        Dim name(LEN_LAYER_NAME - 1) As Byte
        name = AE.GetBytes(dataList(index).name)

        'Transfer vertexes from the At3d.dll
        'Add checks so As3d_GetAllVertices only transfer 1 if possible
        pCount2D = At3dPrototypes.At3d_2DVertexCount(name(0))
        ' A vertex count of 0 or less skips the vertex stage and leaves PCount2D and both vertex
        ' arrays as they were.
        If (pCount2D > 0) And (Transfer_2DLines_FromDll = 0) Then 'Transfer vertex info
            dataList(index).PCount2D = pCount2D
            'Need to get the data format for 2D vertexes
            If (vertexFloatTransferFlag <> 0) Then
                ' Only the array matching vertexFloatTransferFlag is reallocated; the other keeps
                ' whatever it held.
                ReDim dataList(index).xyzFloat2D(pCount2D - 1)
            Else
                ReDim dataList(index).xyz2D(pCount2D - 1)
            End If
            'Get all fo the vertex information
            error_status = 0
            If (fastFlag <> 0) Then
                If (vertexFloatTransferFlag <> 0) Then
                    error_status = At3dPrototypes.At3d_2DGetAllFloatVertices(name(0), pCount2D, dataList(index).xyzFloat2D(0).x)
                Else
                    error_status = At3dPrototypes.At3d_2DGetAllVertices(name(0), pCount2D, dataList(index).xyz2D(0).x)
                End If
                If (error_status = 0) Then Transfer_2DLines_FromDll = Transfer_2DLines_FromDll + 1
            Else
                For v = 0 To pCount2D - 1
                    'There are more vertices to do
                    '
                    'Get vertice at the current index from At3d.dll based on the vertex type
                    'Call the At3d Dl function to get vertices
                    If (vertexFloatTransferFlag <> 0) Then
                        error_status = At3dPrototypes.At3d_2DGetFloatVertex(v, name(0), dataList(index).xyzFloat2D(v).x)
                    Else
                        error_status = At3dPrototypes.At3d_2DGetVertex(v, name(0), dataList(index).xyz2D(v).x)
                    End If
                    If (error_status = 0) Then
                        Transfer_2DLines_FromDll = Transfer_2DLines_FromDll + 1
                        Exit For
                    End If
                Next ' end of get 2d vertices
            End If
        End If 'end of vertices transfers

        'Transfer edges from the At3d.dll
        'Get edge count
        'Add checks so As3d_GetAllTriangles only transfer 1 if possible
        edge2DCount = At3dPrototypes.At3d_2DEdgeCount(name(0))
        dataFormat = 1 'Get data back from the At3d.dll into the same structures as in AutoCAD
        ' Edges are fetched when either 2D vertex array is set. That includes one kept from before
        ' when this call fetched no vertices.
        If (dataList(index).xyz2D Is Nothing And dataList(index).xyzFloat2D Is Nothing) Then dataFormat = 0
        If ((dataFormat And (edge2DCount > 0)) And (Transfer_2DLines_FromDll = 0)) Then
            'We have 2D vertexes and we have 2D edges to transfer
            '
            'Redim the edge data array
            dataList(index).ECount2D = edge2DCount
            ' ECount2D and edge2D are replaced together, so the count always matches the array
            ' after a fetch.
            ReDim dataList(index).edge2D(edge2DCount - 1)
            'Get all edge data
            If (fastFlag <> 0) Then
                error_status = At3dPrototypes.At3d_2DGetAllEdges(name(0), edge2DCount, dataList(index).edge2D(0).p0)
                If (error_status = 0) Then Transfer_2DLines_FromDll = Transfer_2DLines_FromDll + 1
            Else
                For e = 0 To edge2DCount - 1
                    'There are more 2D edges to do
                    'Call the At3d Dll function to get edges
                    error_status = At3dPrototypes.At3d_2DGetEdge(e, name(0), dataList(index).edge2D(e).p0)
                    If (error_status = 0) Then
                        Transfer_2DLines_FromDll = Transfer_2DLines_FromDll + 1
                        Exit For
                    End If
                Next
            End If
        End If 'end of edges transfers

    End Function 'Transfer_2DLines_FromDll
    '===========================================================================
    Function Transfer_2DLines_ToDll(ByVal fastFlag As Integer, ByVal index As Integer) As Integer
        ' Sends 2D vertices, then edges, and needs both edge2D and a vertex array. PCount2D and
        ' ECount2D supply the counts, so they must not exceed the lengths of those arrays.
        Dim countError As Integer
        Dim v As Integer
        Dim e As Integer
        Dim dataFormat As Integer

        Transfer_2DLines_ToDll = 0
        Dim name(LEN_LAYER_NAME - 1) As Byte
        name = AE.GetBytes(dataList(index).name)

        'Transfer vertexes to the At3d.dll
        'Add checks so As3d_GetAllVertices only transfer 1 if possible
        dataFormat = 1 'Get data back from the At3d.dll into the same structures as in AutoCAD
        If (dataList(index).xyz2D Is Nothing And dataList(index).xyzFloat2D Is Nothing) Then dataFormat = 0
        If (dataList(index).edge2D Is Nothing) Then dataFormat = 0
        If (dataFormat) Then

            'We have data of some kind so first allocate the vertexs
            If (At3dPrototypes.At3d_2DAllocVertexs(name(0), dataList(index).PCount2D) = 0) Then
                ' An allocation result of 0 counts as a failure. It ends the transfer at once with
                ' 1, and nothing is sent.
                Transfer_2DLines_ToDll = Transfer_2DLines_ToDll + 1
                Exit Function
            End If 'end of memory allocation check

            countError = 0
            If (fastFlag <> 0) Then
                ' xyz2D is used whenever it is set, even if xyzFloat2D is set too, and
                ' vertexFloatTransferFlag is not consulted.
                If (dataList(index).xyz2D Is Nothing) Then
                    countError = At3dPrototypes.At3d_2DSetAllFloatVertices(name(0), dataList(index).PCount2D, dataList(index).xyzFloat2D(0).x)
                Else
                    countError = At3dPrototypes.At3d_2DSetAllVertices(name(0), dataList(index).PCount2D, dataList(index).xyz2D(0).x)
                End If
                If (countError = 0) Then Transfer_2DLines_ToDll = Transfer_2DLines_ToDll + 1
            Else
                For v = 0 To dataList(index).PCount2D - 1

                    'There are more vertices to do
                    '
                    'Check the vertex tpye
                    If (dataList(index).xyz2D Is Nothing) Then
                        ' we are using the BigMap xyzFloat data type so we use xyz floats as the vertex data
                        'Send vertice at the current index from At3d.dll with xyzFloat data to the board
                        countError = At3dPrototypes.At3d_2DSetFloatVertex(v, name(0), dataList(index).xyzFloat2D(v).x)
                    Else
                        'We are using xyz data in the BigBoard format
                        'Send vertice at the current index from At3d.dll with xyz data to the board
                        countError = At3dPrototypes.At3d_2DSetVertex(v, name(0), dataList(index).xyz2D(v).x)
                    End If
                    If (countError = 0) Then
                        Transfer_2DLines_ToDll = Transfer_2DLines_ToDll + 1
                        Exit For 'trying to send things
                    End If
                Next v 'end of sending vertexes
            End If

            ' Edge memory is allocated and edges are sent only if every vertex call succeeded.
            If (Transfer_2DLines_ToDll = 0) Then
                'We have data of some kind so first allocate the edge memory
                If (At3dPrototypes.At3d_2DAllocEdges(name(0), dataList(index).ECount2D) = 0) Then
                    Transfer_2DLines_ToDll = Transfer_2DLines_ToDll + 1
                    Exit Function
                End If 'end of memory allocation check
                If (fastFlag <> 0) Then
                    'Send back edge data to the At3d.dll
                    'Call the At3d Dll function to send back all edges
                    countError = At3dPrototypes.At3d_2DSetAllEdges(name(0), dataList(index).ECount2D, dataList(index).edge2D(0).p0)
                    If (countError = 0) Then Transfer_2DLines_ToDll = Transfer_2DLines_ToDll + 1
                Else
                    'Send back edge data to the At3d.dll
                    'Call the At3d Dll function to send back edge information
                    For e = 0 To dataList(index).ECount2D - 1
                        'There are more edges to do
                        countError = At3dPrototypes.At3d_2DSetEdge(e, name(0), dataList(index).edge2D(e).p0)
                        If (countError = 0) Then
                            Transfer_2DLines_ToDll = Transfer_2DLines_ToDll + 1
                            ' Leaving the function here ends the same way as leaving the loop
                            ' would, since nothing follows the loop.
                            Exit Function 'trying to send things
                        End If
                    Next e 'end of 2d lines edge sending
                End If
            End If
        End If
    End Function 'Transfer_2DLines_ToDll
    '===========================================================================
    Function Transfer_PointCloud_FromDll(ByVal fastFlag As Integer, ByVal index As Integer) As Integer
        ' Fetches point cloud vertices. The result is 0 on success and 1 after the first failed
        ' call.
        Dim error_status As Integer
        Dim pCountCloud As Integer
        Dim v As Integer

        Transfer_PointCloud_FromDll = 0
        Dim name(LEN_LAYER_NAME - 1) As Byte
        name = AE.GetBytes(dataList(index).name)

        'Transfer vertexes from the At3d.dll
        'Add checks so As3d_GetAllVertices only transfer 1 if possible
        pCountCloud = At3dPrototypes.At3d_CloudVertexCount(name(0))
        ' A count of 0 or less leaves PCountCloud and both cloud arrays as they were.
        If (pCountCloud > 0) And (Transfer_PointCloud_FromDll = 0) Then 'Transfer vertex info
            dataList(index).PCountCloud = pCountCloud
            'Need to get the data format for PointCloud vertexes
            If (vertexFloatTransferFlag <> 0) Then
                ' Only the array matching vertexFloatTransferFlag is reallocated; the other keeps
                ' whatever it held.
                ReDim dataList(index).xyzFloatCloud(pCountCloud - 1)
            Else
                ReDim dataList(index).xyzCloud(pCountCloud - 1)
            End If
            'Get all fo the vertex information
            error_status = 0
            If (fastFlag <> 0) Then
                If (vertexFloatTransferFlag <> 0) Then
                    error_status = At3dPrototypes.At3d_CloudGetAllFloatVertices(name(0), pCountCloud, dataList(index).xyzFloatCloud(0).x)
                Else
                    error_status = At3dPrototypes.At3d_CloudGetAllVertices(name(0), pCountCloud, dataList(index).xyzCloud(0).x)
                End If
                If (error_status = 0) Then Transfer_PointCloud_FromDll = Transfer_PointCloud_FromDll + 1
            Else
                For v = 0 To pCountCloud - 1
                    'There are more vertices to do
                    '
                    'Get vertice at the current index from At3d.dll based on the vertex type
                    'Call the At3d Dll function to get vertices
                    If (vertexFloatTransferFlag <> 0) Then
                        error_status = At3dPrototypes.At3d_CloudGetFloatVertex(v, name(0), dataList(index).xyzFloatCloud(v).x)
                    Else
                        error_status = At3dPrototypes.At3d_CloudGetVertex(v, name(0), dataList(index).xyzCloud(v).x)
                    End If
                    If (error_status = 0) Then
                        Transfer_PointCloud_FromDll = Transfer_PointCloud_FromDll + 1
                        Exit For
                    End If
                Next ' end of get cloud vertices
            End If
        End If 'end of vertices transfers
    End Function 'Transfer_PointCloud_FromDll
    '===========================================================================
    Function Transfer_PointCloud_ToDll(ByVal fastFlag As Integer, ByVal index As Integer) As Integer
        ' Sends point cloud vertices from xyzCloud or xyzFloatCloud. PCountCloud supplies the
        ' count, so it must not exceed the array length. Nothing is sent and the result is 0 when
        ' both arrays are Nothing.
        Dim countError As Integer
        Dim v As Integer
        Dim dataFormat As Integer

        Transfer_PointCloud_ToDll = 0
        Dim name(LEN_LAYER_NAME - 1) As Byte
        name = AE.GetBytes(dataList(index).name)


        'Transfer vertexes to the At3d.dll
        'Add checks so As3d_GetAllVertices only transfer 1 if possible
        dataFormat = 1 'Get data back from the At3d.dll into the same structures as in AutoCAD
        If (dataList(index).xyzCloud Is Nothing And dataList(index).xyzFloatCloud Is Nothing) Then dataFormat = 0
        If (dataFormat) Then

            'We have data of some kind so first allocate the vertex structures
            If (At3dPrototypes.At3d_CloudAllocVertexs(name(0), dataList(index).PCountCloud) = 0) Then
                ' An allocation result of 0 counts as a failure. It ends the transfer with 1
                ' before any vertex is sent.
                Transfer_PointCloud_ToDll = Transfer_PointCloud_ToDll + 1
                Exit Function
            End If 'end of memory allocation check

            countError = 0
            If (fastFlag <> 0) Then
                ' xyzCloud is used whenever it is set, even if xyzFloatCloud is set too.
                If (dataList(index).xyzCloud Is Nothing) Then
                    countError = At3dPrototypes.At3d_CloudSetAllFloatVertices(name(0), dataList(index).PCountCloud, dataList(index).xyzFloatCloud(0).x)
                Else
                    countError = At3dPrototypes.At3d_CloudSetAllVertices(name(0), dataList(index).PCountCloud, dataList(index).xyzCloud(0).x)
                End If
                If (countError = 0) Then Transfer_PointCloud_ToDll = Transfer_PointCloud_ToDll + 1
            Else
                For v = 0 To dataList(index).PCountCloud - 1
                    'There are more vertices to do
                    'Check the vertex tpye
                    If (dataList(index).xyzCloud Is Nothing) Then
                        ' we are using the BigMap xyzFloat data type so we use xyz floats as the vertex data
                        'Send vertice at the current index from At3d.dll with xyzFloat data to the board
                        countError = At3dPrototypes.At3d_CloudSetFloatVertex(v, name(0), dataList(index).xyzFloatCloud(v).x)
                    Else
                        'We are using xyz data in the BigBoard format
                        'Call the At3d Dll function to send back pointClouds
                        'Send vertice at the current index from At3d.dll with xyz data to the board
                        countError = At3dPrototypes.At3d_CloudSetVertex(v, name(0), dataList(index).xyzCloud(v).x)
                    End If
                    If (countError = 0) Then
                        Transfer_PointCloud_ToDll = Transfer_PointCloud_ToDll + 1
                        Exit For 'We are trying to send things
                    End If
                Next v 'end of sending vertexes
            End If
        End If 'end of pointCloud data transfer
    End Function 'Transfer_PointCloud_ToDll
    '===========================================================================
    Sub Transfer_Material_FromDll(ByVal index As Integer)
        ' Reads material settings and texture and mask names into dataList(index). None of the
        ' call results are checked, so this Sub never reports a failure. The numeric ids are
        ' passed to the library as they stand.
        Dim maskPathName() As Byte ' temporary string to C
        Dim texturePathName() As Byte 'temporary string to dll
        Dim name(LEN_LAYER_NAME - 1) As Byte

        'Transfer our data
        name = AE.GetBytes(dataList(index).name)

        'Get color values
        At3dPrototypes.At3d_GetMaterial_I1(name(0), 100, dataList(index).dxfColor)
        At3dPrototypes.At3d_GetMaterial_I1(name(0), 101, dataList(index).doubleSided)
        At3dPrototypes.At3d_GetMaterial_I1(name(0), 102, dataList(index).rwxGeometrySampling)
        At3dPrototypes.At3d_GetMaterial_I1(name(0), 103, dataList(index).rwxLightSampling)
        At3dPrototypes.At3d_GetMaterial_I1(name(0), 104, dataList(index).rwxTextureModes)
        At3dPrototypes.At3d_GetMaterial_I1(name(0), 105, dataList(index).rwxTag)

        'Get gl real values
        At3dPrototypes.At3d_GetMaterial_F1(name(0), 0, dataList(index).ambient1)
        ' Each F3 call receives the .red field of an RGB member as the start of its output.
        At3dPrototypes.At3d_GetMaterial_F3(name(0), 1, dataList(index).ambientRGB.red)
        At3dPrototypes.At3d_GetMaterial_F3(name(0), 15, dataList(index).colorRGB.red)
        At3dPrototypes.At3d_GetMaterial_F1(name(0), 2, dataList(index).diffuse1)
        At3dPrototypes.At3d_GetMaterial_F3(name(0), 3, dataList(index).diffuseRGB.red)
        At3dPrototypes.At3d_GetMaterial_F1(name(0), 13, dataList(index).reflection1)
        At3dPrototypes.At3d_GetMaterial_F3(name(0), 14, dataList(index).reflectionRGB.red)
        At3dPrototypes.At3d_GetMaterial_F1(name(0), 4, dataList(index).specular1)
        At3dPrototypes.At3d_GetMaterial_F3(name(0), 5, dataList(index).specularRGB.red)
        At3dPrototypes.At3d_GetMaterial_F3(name(0), 6, dataList(index).emissiveRGB.red)
        At3dPrototypes.At3d_GetMaterial_F1(name(0), 7, dataList(index).roughness)
        At3dPrototypes.At3d_GetMaterial_F1(name(0), 8, dataList(index).shininess)
        At3dPrototypes.At3d_GetMaterial_F1(name(0), 9, dataList(index).transparency1)
        At3dPrototypes.At3d_GetMaterial_F3(name(0), 10, dataList(index).transparencyRGB.red)
        At3dPrototypes.At3d_GetMaterial_F1(name(0), 11, dataList(index).indexRefraction)
        At3dPrototypes.At3d_GetMaterial_F1(name(0), 12, dataList(index).creaseAngle)


        'Texture path name
        'Get texture name of any texture that might be on the face
        'this is what is used to locate the file with fopen in openGl
        'THis is the material textureName
        'Renderdware etc deal with levels of .rwx files containing
        'information for meshes below the current level.
        ReDim texturePathName(MAX_PATH - 1)
        ' ReDim gives a MAX_PATH byte buffer filled with zeros. A first byte of 0 means no name
        ' was returned, and texturePathName then keeps its earlier value.
        At3dPrototypes.At3d_GetTextureName(name(0), texturePathName(0))
        If (texturePathName(0) <> 0) Then dataList(index).texturePathName = AE.GetString(texturePathName)

        'Mask path name
        'this is what is used to locate the file with fopen in openGl
        'THis is the material maskMaterialName
        ReDim maskPathName(MAX_PATH - 1)
        ' Same as the texture name. A first byte of 0 leaves maskPathName unchanged.
        At3dPrototypes.At3d_GetMaskName(name(0), maskPathName(0))
        If (maskPathName(0) <> 0) Then dataList(index).maskPathName = AE.GetString(maskPathName)
    End Sub 'Transfer_Material_FromDll
    '===========================================================================

End Class

Option Explicit On
Partial Public Class CAt3dData
    Inherits System.Object

    ''' <summary>
    ''' Sends a textured square made of two triangles as one layer named Square. It carries texture
    ''' coordinates and a bitmap name, but no normals or material settings.
    ''' </summary>
    Public Sub TransferTextureSquareToDll3()

        'transfers a four vertex face to the dll, its a square

        Dim err As Integer
        '
        '
        '   +y    3---------2
        '         |         |
        '         |         |
        '   +x        +z    |          -z
        '         |         |
        '         |         |
        '         0---------1
        '              -y
        '
        Const vertCount As Integer = 6
        'x,y,z, u,v
        Dim vert3(,) As Single = {{1.0F, 0.0F, -1.0F, 3.0F, 0.0F}, _
                                  {-1.0F, 0.0F, -1.0F, 0.0F, 0.0F}, _
                                  {-1.0F, 0.0F, 1.0F, 0.0F, 3.0F}, _
                                  {1.0F, 0.0F, 1.0F, 3.0F, 3.0F}, _
                                  {1.0F, 0.0F, -1.0F, 3.0F, 0.0F}, _
                                  {-1.0F, 0.0F, 1.0F, 0.0F, 3.0F}}
        Const faceCount As Integer = 2
        'the square is made of two triangles
        Dim face3(faceCount - 1) As Triangle3
        ' Each triangle has its own three vertices, so vertex 4 repeats vertex 0 and vertex 5
        ' repeats vertex 2. The four corners of the square become six vertices.
        face3(0) = New Triangle3(0, 1, 2)
        face3(1) = New Triangle3(3, 4, 5)

        Dim cName() As Byte
        Dim index As Integer

        '   zero arrays for reuse
        '
        ReDim cName(LEN_LAYER_NAME - 1)
        '   the dll only takes ASCII characters
        AE.GetBytes("Square", 0, "Square".Length, cName, 0) '   fill the array
        At3d_checkName(cName(0))
        ' Clears whatever model was loaded before, so afterwards the library holds only the
        ' square.
        Clear_All_Objects()

        Dim saveLogging As Integer
        ' The current value of flag 51 is saved and the flag is held at 0 during the transfer. It
        ' is written back at the end of the sub whether the transfer succeeded or failed.
        saveLogging = At3d_readFlag(51)
        At3d_writeFlag(51, 0)
        '
        err = 0
        '   create the layer
        If At3d_createlayer(cName(0)) = 0 Then
            err = err + 1
        End If
        '
        If err = 0 Then
            '   ready vertexes for new transfer
            If At3d_allocVertexs(cName(0), vertCount) = 0 Then
                err = err + 1
            Else
                '   write in new data
                Dim ret As Integer
                For index = 0 To vertCount - 1 '   doing zero based
                    ret = 0
                    If vertexFloatTransferFlag <> 0 Then
                        ' A rectangular array is stored row by row, so the x, y and z of this row
                        ' sit next to the element passed.
                        ret = At3d_setfloatVertex(index, cName(0), _
                        vert3(index, 0))
                    Else
                        ' The double call needs x, y and z as three adjacent Doubles. They are
                        ' copied into a fresh array, and its first element is passed.
                        Dim transVert(2) As Double
                        transVert(0) = vert3(index, 0)
                        transVert(1) = vert3(index, 1)
                        transVert(2) = vert3(index, 2)
                        ret = At3d_setvertex(index, cName(0), transVert(0))
                    End If
                    ' A zero result from any library call marks failure. The first one stops the
                    ' loop, and every later step is skipped because each is guarded by err = 0.
                    If ret = 0 Then
                        err = err + 1
                        Exit For
                    End If
                Next
            End If
        End If
        '
        If err = 0 Then
            If At3d_allocFaces(cName(0), faceCount) = 0 Then
                err = err + 1
            Else
                Dim res As Integer
                For index = 0 To faceCount - 1
                    ' The face call is handed the first of the triangle's three vertex indices.
                    res = At3d_setFace(index, cName(0), face3(index).vertIndex(0))
                    If res = 0 Then
                        err = err + 1
                        Exit For
                    End If
                Next
            End If
        End If
        '
        If err = 0 Then
            Dim v1, v2, v3, res As Integer
            For index = 0 To faceCount - 1
                v1 = face3(index).vertIndex(0)
                v2 = face3(index).vertIndex(1)
                v3 = face3(index).vertIndex(2)
                Dim uv(5) As Single
                ' Texture coordinates are taken per face corner from columns 3 and 4 of that
                ' vertex's row. For face 0 (vertices 0, 1, 2) the six values are 3,0, 0,0, 0,3, so
                ' u and v run from 0 to 3 across the square.
                uv(0) = vert3(v1, 3)
                uv(1) = vert3(v1, 4)
                uv(2) = vert3(v2, 3)
                uv(3) = vert3(v2, 4)
                uv(4) = vert3(v3, 3)
                uv(5) = vert3(v3, 4)
                res = At3d_setuv_face(index, cName(0), uv(0))
                If res = 0 Then
                    err = err + 1
                    Exit For
                End If
            Next
        End If
        '
        If err = 0 Then
            ' set a bitmap file, we are not writing to it
            Dim bmp() As Byte
            ReDim bmp(MAX_PATH - 1)
            bmp = AE.GetBytes("BlueHelm.bmp")
            ' The texture is given by file name only; this code does not open the bitmap.
            At3d_SetTextureName(cName(0), bmp(0))
        End If
        ' On any failure everything is cleared, so a partly built square is never left in the
        ' library. TransferDone, fileLoaded and inName are reached only on success.
        If err > 0 Then
            Clear_All_Objects()
        Else
            At3d_TransferDone()
            fileLoaded = 1
            inName = "TextureSquare.cob"
        End If
        ' Restores flag 51 on both the success and the failure path.
        At3d_writeFlag(51, saveLogging)
    End Sub

    ''' <summary>
    ''' Sends every layer of the red knight. Its texture coordinates and normals are stored inside
    ''' each triangle, and they are only sent when the layer's uvFlag or normalFlag is above zero.
    ''' </summary>
    Public Sub TransferRedKnightToDll()
        redKnight = New CRedKnight()
        Clear_All_Objects()
        Dim err, lay As Integer
        Dim saveLogging As Integer
        saveLogging = At3d_readFlag(51)
        At3d_writeFlag(51, 0)

        err = 0

        '   this is all of the data
        For lay = 0 To redKnight.layerCount - 1
            Dim dataL As CRedKnight.TEST_3D_DATA1 = redKnight.data1(lay)
            '   the polys need to be fanned before trying to send them
            Dim mGood As Integer = 1
            ' A layer missing its name, vertices or triangles is skipped without counting as an
            ' error, so the remaining layers still load.
            If dataL.name Is Nothing Then mGood = 0
            If dataL.xyz Is Nothing Then mGood = 0
            If dataL.triangle Is Nothing Then mGood = 0
            If mGood > 0 Then
                Dim index As Integer
                '   zero arrays for reuse
                '
                Dim cName() As Byte
                ReDim cName(LEN_LAYER_NAME - 1)
                '   the dll only takes ASCII characters
                AE.GetBytes(dataL.name, 0, dataL.name.Length, cName, 0) '   fill the array
                At3d_checkName(cName(0))
                '   create the layer
                If At3d_createlayer(cName(0)) = 0 Then
                    err = err + 1
                End If
                '
                If err = 0 Then
                    '   ready vertexes for new transfer
                    '
                    '   offset can be used with a circular buffer, not used, 0
                    If At3d_allocVertexs(cName(0), dataL.xyzCount) = 0 Then
                        err = err + 1
                    Else
                        '   write in new data
                        Dim reses As Integer
                        ' xyzCount, not the array length, decides how many vertices are sent. It
                        ' is the same count given to allocVertexs, and it must not exceed the
                        ' number of entries in xyz.
                        For index = 0 To dataL.xyzCount - 1 '   doing zero based
                            reses = 0
                            If vertexFloatTransferFlag <> 0 Then
                                reses = At3d_setfloatVertex(index, cName(0), _
                                dataL.xyz(index).x)
                            Else
                                Dim transVert(2) As Double
                                transVert(0) = dataL.xyz(index).x
                                transVert(1) = dataL.xyz(index).y
                                transVert(2) = dataL.xyz(index).z
                                reses = At3d_setvertex(index, cName(0), transVert(0))
                            End If
                            If reses = 0 Then
                                err = err + 1
                                Exit For
                            End If
                        Next
                    End If
                End If

                ''''''''''''''faces start here
                If err = 0 Then
                    If At3d_allocFaces(cName(0), dataL.triangleCount) = 0 Then
                        err = err + 1
                    Else
                        Dim res As Integer
                        For index = 0 To dataL.triangleCount - 1
                            '       no u,v coordinates are usually present with faces or triangles
                            '       the faces are triangles
                            '       vertex index; uv index; material or world index; normal index with triangles
                            '       indexes start with zero
                            res = At3d_setFace(index, cName(0), _
                            dataL.triangle(index).xyzIndex(0))
                            '       uvFlag is the triangle class
                            '       if the value is greater than zero then the triangle class has uv data
                            '       if the value is greater than zero then textures are present
                            '       the texture name is in the layer array data
                            '       the material name is in the triangle array data
                            '       textures are bmps
                            If res = 0 Then
                                err = err + 1
                                Exit For
                            End If
                        Next
                    End If
                End If
                '
                If err = 0 And dataL.uvFlag > 0 Then
                    Dim res As Integer
                    For index = 0 To dataL.triangleCount - 1
                        Dim uv(5) As Single
                        ' Each triangle carries its own three u,v pairs in corner order, packed as
                        ' u0,v0,u1,v1,u2,v2.
                        uv(0) = dataL.triangle(index).uv(0).u
                        uv(1) = dataL.triangle(index).uv(0).v
                        uv(2) = dataL.triangle(index).uv(1).u
                        uv(3) = dataL.triangle(index).uv(1).v
                        uv(4) = dataL.triangle(index).uv(2).u
                        uv(5) = dataL.triangle(index).uv(2).v
                        res = At3d_setuv_face(index, cName(0), uv(0))
                        If res = 0 Then
                            err = err + 1
                            Exit For
                        End If
                    Next
                End If
                If err = 0 And dataL.normalFlag > 0 Then
                    Dim res As Integer
                    For index = 0 To dataL.triangleCount - 1
                        Dim nor(8) As Single
                        ' Nine values per face: the x, y and z of the normal at each of the three
                        ' corners, in corner order.
                        nor(0) = dataL.triangle(index).normal(0).x
                        nor(1) = dataL.triangle(index).normal(0).y
                        nor(2) = dataL.triangle(index).normal(0).z
                        nor(3) = dataL.triangle(index).normal(1).x
                        nor(4) = dataL.triangle(index).normal(1).y
                        nor(5) = dataL.triangle(index).normal(1).z
                        nor(6) = dataL.triangle(index).normal(2).x
                        nor(7) = dataL.triangle(index).normal(2).y
                        nor(8) = dataL.triangle(index).normal(2).z
                        res = At3d_setvertnorm_face(index, cName(0), nor(0), 0)
                        If res = 0 Then
                            err = err + 1
                            Exit For
                        End If
                    Next
                End If
                If err = 0 Then
                    ' Material settings are sent only when every geometry step for this layer
                    ' succeeded.
                    At3d_setmaterial_i1(cName(0), 100, dataL.dxfColor)
                    At3d_setmaterial_f3(cName(0), 1, dataL.ambientRGB.red)
                    At3d_setmaterial_f3(cName(0), 3, dataL.diffuseRGB.red)
                    At3d_setmaterial_f3(cName(0), 5, dataL.specularRGB.red)
                    At3d_setmaterial_f3(cName(0), 6, dataL.emissiveRGB.red)
                    ' A texture path of Nothing and one of "" both skip the texture, since VB
                    ' compares a Nothing string as empty.
                    If dataL.texturePathName <> Nothing Then
                        Dim bmp() As Byte
                        ReDim bmp(MAX_PATH - 1)
                        bmp = AE.GetBytes(dataL.texturePathName)
                        At3d_SetTextureName(cName(0), bmp(0))
                    End If
                End If
                If err = 0 Then
                    fileLoaded = 1
                End If
            End If
            ' A failure in any layer clears all layers sent so far, including the ones that
            ' succeeded, and ends the loop.
            If err > 0 Then
                Clear_All_Objects()
                Exit For
            End If
        Next
        ' TransferDone is called once, after all layers are sent.
        If err = 0 Then
            At3d_TransferDone() 'sets the layer pointer zero
            inName = "RedKnight.lwo"
        End If
        At3d_writeFlag(51, saveLogging)
    End Sub

    ''' <summary>
    ''' Sends every layer of the green knight. Texture coordinates and normals live in shared tables
    ''' per layer, and each triangle corner picks its entry by uvIndex or normalIndex.
    ''' </summary>
    Public Sub TransferGreenKnightToDll()
        greenKnight = New CGreenKnight()
        Clear_All_Objects()
        Dim err, lay As Integer
        Dim saveLogging As Integer
        saveLogging = At3d_readFlag(51)
        At3d_writeFlag(51, 0)

        err = 0

        '   this is all of the data
        For lay = 0 To greenKnight.layerCount - 1
            Dim dataL As CGreenKnight.TEST_3D_DATA2 = greenKnight.data2(lay)
            '   the polys need to be fanned before trying to send them
            Dim mGood As Integer = 1
            If dataL.name Is Nothing Then mGood = 0
            If dataL.xyz Is Nothing Then mGood = 0
            If dataL.triangle Is Nothing Then mGood = 0
            If mGood > 0 Then
                Dim index As Integer
                '   zero arrays for reuse
                '
                Dim cName() As Byte
                ReDim cName(LEN_LAYER_NAME - 1)
                '   the dll only takes ASCII characters
                AE.GetBytes(dataL.name, 0, dataL.name.Length, cName, 0) '   fill the array
                At3d_checkName(cName(0))
                '   create the layer
                If At3d_createlayer(cName(0)) = 0 Then
                    err = err + 1
                End If
                '
                If err = 0 Then
                    '   ready vertexes for new transfer
                    '
                    '   offset can be used with a circular buffer, not used, 0
                    If At3d_allocVertexs(cName(0), dataL.xyzCount) = 0 Then
                        err = err + 1
                    Else
                        '   write in new data
                        Dim reses As Integer
                        For index = 0 To dataL.xyzCount - 1 '   doing zero based
                            reses = 0
                            If vertexFloatTransferFlag <> 0 Then
                                reses = At3d_setfloatVertex(index, cName(0), _
                                dataL.xyz(index).x)
                            Else
                                Dim transVert(2) As Double
                                transVert(0) = dataL.xyz(index).x
                                transVert(1) = dataL.xyz(index).y
                                transVert(2) = dataL.xyz(index).z
                                reses = At3d_setvertex(index, cName(0), transVert(0))
                            End If
                            If reses = 0 Then
                                err = err + 1
                                Exit For
                            End If
                        Next
                    End If

                    ''''''''''''''faces start here
                    If err = 0 Then
                        If At3d_allocFaces(cName(0), dataL.triangleCount) = 0 Then
                            err = err + 1
                        Else
                            Dim res As Integer
                            For index = 0 To dataL.triangleCount - 1
                                '       no u,v coordinates are usually present with faces or triangles
                                '       the faces are triangles
                                '       vertex index; uv index; material or world index; normal index with triangles
                                '       indexes start with zero
                                res = At3d_setFace(index, cName(0), _
                                dataL.triangle(index).xyzIndex(0))
                                '       the texture name is in the layer array data
                                '       the material name is in the triangle array data
                                '       textures are bmps
                                If res = 0 Then
                                    err = err + 1
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                    '
                    mGood = 1
                    ' A layer without a uv table sends no texture coordinates, and that is not an
                    ' error.
                    If dataL.uv Is Nothing Then mGood = 0
                    If err = 0 And mGood > 0 Then
                        Dim res As Integer
                        For index = 0 To dataL.triangleCount - 1
                            Dim uv(5) As Single
                            ' Every uvIndex must lie inside this layer's uv table.
                            uv(0) = dataL.uv(dataL.triangle(index).uvIndex(0)).u
                            uv(1) = dataL.uv(dataL.triangle(index).uvIndex(0)).v
                            uv(2) = dataL.uv(dataL.triangle(index).uvIndex(1)).u
                            uv(3) = dataL.uv(dataL.triangle(index).uvIndex(1)).v
                            uv(4) = dataL.uv(dataL.triangle(index).uvIndex(2)).u
                            uv(5) = dataL.uv(dataL.triangle(index).uvIndex(2)).v
                            res = At3d_setuv_face(index, cName(0), uv(0))
                            If res = 0 Then
                                err = err + 1
                                Exit For
                            End If
                        Next
                    End If
                    '
                    mGood = 1
                    ' Normals are sent only when the layer has a normal table. They keep the same
                    ' corner order as the uvs.
                    If dataL.normal Is Nothing Then mGood = 0
                    If err = 0 And mGood > 0 Then
                        Dim res As Integer
                        For index = 0 To dataL.triangleCount - 1
                            Dim nor(8) As Single
                            nor(0) = dataL.normal((dataL.triangle(index).normalIndex(0))).x
                            nor(1) = dataL.normal((dataL.triangle(index).normalIndex(0))).y
                            nor(2) = dataL.normal((dataL.triangle(index).normalIndex(0))).z
                            '
                            nor(3) = dataL.normal((dataL.triangle(index).normalIndex(1))).x
                            nor(4) = dataL.normal((dataL.triangle(index).normalIndex(1))).y
                            nor(5) = dataL.normal((dataL.triangle(index).normalIndex(1))).z
                            '
                            nor(6) = dataL.normal((dataL.triangle(index).normalIndex(2))).x
                            nor(7) = dataL.normal((dataL.triangle(index).normalIndex(2))).y
                            nor(8) = dataL.normal((dataL.triangle(index).normalIndex(2))).z
                            res = At3d_setvertnorm_face(index, cName(0), nor(0), 0)
                            If res = 0 Then
                                err = err + 1
                                Exit For
                            End If
                        Next
                    End If
                    If err = 0 Then
                        At3d_setmaterial_i1(cName(0), 100, dataL.dxfColor)
                        At3d_setmaterial_f3(cName(0), 1, dataL.ambientRGB.red)
                        At3d_setmaterial_f3(cName(0), 3, dataL.diffuseRGB.red)
                        At3d_setmaterial_f3(cName(0), 5, dataL.specularRGB.red)
                        At3d_setmaterial_f3(cName(0), 6, dataL.emissiveRGB.red)
                        If dataL.texturePathName <> Nothing Then
                            Dim bmp() As Byte
                            ReDim bmp(MAX_PATH - 1)
                            bmp = AE.GetBytes(dataL.texturePathName)
                            At3d_SetTextureName(cName(0), bmp(0))
                        End If
                    End If
                    If err = 0 Then
                        fileLoaded = 1
                    End If
                End If
                ' As with the red knight, one failed layer clears every layer already sent.
                If err > 0 Then
                    Clear_All_Objects()
                    Exit For
                End If
            End If
        Next
        If err = 0 Then
            At3d_TransferDone() 'sets the layer pointer zero
            inName = "GreenKnight.lwo"
        End If
        At3d_writeFlag(51, saveLogging)
    End Sub

    ''' <summary>
    ''' Sends every layer of the blue knight. Each vertex record carries its own u,v, so a corner's
    ''' texture coordinate is read with the same index as its vertex.
    ''' </summary>
    Public Sub TransferBlueKnightToDll()
        blueKnight = New CBlueKnight()
        Clear_All_Objects()
        Dim err, lay As Integer
        Dim saveLogging As Integer
        saveLogging = At3d_readFlag(51)
        At3d_writeFlag(51, 0)

        err = 0

        '   this is all of the data
        For lay = 0 To blueKnight.layerCount - 1
            Dim dataL As CBlueKnight.TEST_3D_DATA3 = blueKnight.data3(lay)
            Dim mGood As Integer = 1
            If dataL.name Is Nothing Then mGood = 0
            If dataL.xyz_uv Is Nothing Then mGood = 0
            If dataL.triangle Is Nothing Then mGood = 0
            ' Only layers with a name, vertex records and triangles are sent; the others are
            ' skipped without error.
            If mGood <> 0 Then
                Dim index As Integer
                '   zero arrays for reuse
                '
                Dim cName() As Byte
                ReDim cName(LEN_LAYER_NAME - 1)
                '   the dll only takes ASCII characters
                AE.GetBytes(dataL.name, 0, dataL.name.Length, cName, 0) '   fill the array
                At3d_checkName(cName(0))
                '   create the layer
                If At3d_createlayer(cName(0)) = 0 Then
                    err = err + 1
                End If
                '
                If err = 0 Then
                    '   ready vertexes for new transfer
                    '
                    '   offset can be used with a circular buffer, not used, 0
                    If At3d_allocVertexs(cName(0), dataL.xyz_uvCount) = 0 Then
                        err = err + 1
                    Else
                        '   write in new data
                        Dim reses As Integer
                        For index = 0 To dataL.xyz_uvCount - 1 '   doing zero based
                            reses = 0
                            If vertexFloatTransferFlag <> 0 Then
                                reses = At3d_setfloatVertex(index, cName(0), _
                                dataL.xyz_uv(index).x)
                            Else
                                Dim transVert(2) As Double
                                transVert(0) = dataL.xyz_uv(index).x
                                transVert(1) = dataL.xyz_uv(index).y
                                transVert(2) = dataL.xyz_uv(index).z
                                reses = At3d_setvertex(index, cName(0), transVert(0))
                            End If
                            If reses = 0 Then
                                err = err + 1
                                Exit For
                            End If
                        Next
                    End If
                End If

                ''''''''''''''faces start here
                If err = 0 Then
                    If At3d_allocFaces(cName(0), dataL.triangleCount) = 0 Then
                        err = err + 1
                    Else
                        Dim res As Integer
                        For index = 0 To dataL.triangleCount - 1
                            '       no u,v coordinates are usually present with faces or triangles
                            '       the faces are triangles
                            '       vertex index; uv index; material or world index; normal index with triangles
                            '       indexes start with zero
                            res = At3d_setFace(index, cName(0), _
                            dataL.triangle(index).xyz_uvIndex(0))
                            '       the texture name is in the layer array data
                            '       the material name is in the triangle array data
                            '       textures are bmps
                            If res = 0 Then
                                err = err + 1
                                Exit For
                            End If
                        Next
                    End If
                End If
                '
                mGood = 1
                If dataL.xyz_uv Is Nothing Then mGood = 0
                If err = 0 And mGood <> 0 And dataL.uvFlag <> 0 Then
                    Dim res As Integer
                    For index = 0 To dataL.triangleCount - 1
                        Dim uv(5) As Single
                        ' The uv lookup uses the corner's vertex index, because position and
                        ' texture coordinate share one record.
                        uv(0) = dataL.xyz_uv(dataL.triangle(index).xyz_uvIndex(0)).u
                        uv(1) = dataL.xyz_uv(dataL.triangle(index).xyz_uvIndex(0)).v
                        uv(2) = dataL.xyz_uv(dataL.triangle(index).xyz_uvIndex(1)).u
                        uv(3) = dataL.xyz_uv(dataL.triangle(index).xyz_uvIndex(1)).v
                        uv(4) = dataL.xyz_uv(dataL.triangle(index).xyz_uvIndex(2)).u
                        uv(5) = dataL.xyz_uv(dataL.triangle(index).xyz_uvIndex(2)).v
                        res = At3d_setuv_face(index, cName(0), uv(0))
                        If res = 0 Then
                            err = err + 1
                            Exit For
                        End If
                    Next
                End If
                mGood = 1
                If dataL.normal Is Nothing Then mGood = 0
                If err = 0 And mGood > 0 Then
                    Dim res As Integer
                    For index = 0 To dataL.triangleCount - 1
                        Dim nor(8) As Single
                        nor(0) = dataL.normal((dataL.triangle(index).normalIndex(0))).x
                        nor(1) = dataL.normal((dataL.triangle(index).normalIndex(0))).y
                        nor(2) = dataL.normal((dataL.triangle(index).normalIndex(0))).z
                        '
                        nor(3) = dataL.normal((dataL.triangle(index).normalIndex(1))).x
                        nor(4) = dataL.normal((dataL.triangle(index).normalIndex(1))).y
                        nor(5) = dataL.normal((dataL.triangle(index).normalIndex(1))).z
                        '
                        nor(6) = dataL.normal((dataL.triangle(index).normalIndex(2))).x
                        nor(7) = dataL.normal((dataL.triangle(index).normalIndex(2))).y
                        nor(8) = dataL.normal((dataL.triangle(index).normalIndex(2))).z
                        res = At3d_setvertnorm_face(index, cName(0), nor(0), 0)
                        If res = 0 Then
                            err = err + 1
                            Exit For
                        End If
                    Next
                End If
                If err = 0 Then
                    At3d_setmaterial_i1(cName(0), 100, dataL.dxfColor)
                    At3d_setmaterial_f3(cName(0), 1, dataL.ambientRGB.red)
                    At3d_setmaterial_f3(cName(0), 3, dataL.diffuseRGB.red)
                    At3d_setmaterial_f3(cName(0), 5, dataL.specularRGB.red)
                    At3d_setmaterial_f3(cName(0), 6, dataL.emissiveRGB.red)
                    If dataL.texturePathName <> Nothing Then
                        Dim bmp() As Byte
                        ReDim bmp(MAX_PATH - 1)
                        bmp = AE.GetBytes(dataL.texturePathName)
                        At3d_SetTextureName(cName(0), bmp(0))
                    End If
                End If
                If err = 0 Then
                    fileLoaded = 1
                End If
            End If
            If err > 0 Then
                Clear_All_Objects()
                Exit For
            End If
        Next
        If err = 0 Then
            At3d_TransferDone() 'sets the layer pointer zero
            inName = "BlueKnight.lwo"
        End If
        At3d_writeFlag(51, saveLogging)
    End Sub

    ''' <summary>
    ''' Sends the monk as one mesh with several materials. Each material first becomes its own
    ''' layer. The mesh is then loaded into one of them, each face is tagged with its material's
    ''' layer pointer, and the library splits the faces into the material layers.
    ''' </summary>
    Public Sub TransferGreenMonkToDLL()
        Clear_All_Objects()

        Dim mGood, err, index, material As Integer
        Dim characterName() As Byte
        Dim lay As Integer
        Dim layerPtr As Integer

        Dim saveLogging As Integer
        saveLogging = At3d_readFlag(51)
        At3d_writeFlag(51, 0)

        '   Create a whole set of materials in a character, get the layer pointers to the materials.
        '   Set the vertexes, uv, normals, name to the character.
        '   Separate out the faces into the materials with the layer pointers (must be given).
        '   

        greenMonk = New CGreenMonk()

        '   make sure that there is data to transfer
        mGood = 1
        ' Without vertices or triangles nothing is sent.
        If greenMonk.xyz Is Nothing Then mGood = 0
        If greenMonk.triangle4 Is Nothing Then mGood = 0
        If mGood = 0 Then
            At3d_writeFlag(51, saveLogging)
            Exit Sub
        End If

        '   initialize strings
        ReDim characterName(LEN_LAYER_NAME - 1)

        '   initialize error flag
        err = 0

        '   create all of the materials first in the character
        '   this has to be a layer because all of the information is contained therein
        For material = 0 To greenMonk.materialCount - 1
            '  make sure that there is material data to transfer
            If greenMonk.dataMaterial(material).name Is Nothing Then mGood = 0
            If mGood = 0 Then
                err += 1 '   do not go on, material data is missing
                Exit For
            End If
            '   the dll only takes ASCII characters
            characterName = AE.GetBytes(greenMonk.dataMaterial(material).name) '   fill the array
            At3d_checkName(characterName(0))
            ' A nonzero result means the layer was created, and the same value is later used as
            ' this material's handle when faces are assigned.
            layerPtr = At3d_createlayer(characterName(0))
            If layerPtr = 0 Then
                err += 1 '   do not go on, the layer could not be created
                Exit For
            End If
            '   keep the layer pointer with the material
            greenMonk.dataMaterial(material).layerPtr = layerPtr
            '   set material data
            At3d_setmaterial_f3(characterName(0), 1, greenMonk.dataMaterial(material).ambientRGB.red)
            At3d_setmaterial_f3(characterName(0), 3, greenMonk.dataMaterial(material).diffuseRGB.red)
            At3d_setmaterial_f3(characterName(0), 5, greenMonk.dataMaterial(material).specularRGB.red)
            At3d_setmaterial_f3(characterName(0), 6, greenMonk.dataMaterial(material).emissiveRGB.red)
            '   set texture name for character
            If greenMonk.dataMaterial(material).texturePathName <> Nothing Then
                Dim bmp() As Byte
                ReDim bmp(MAX_PATH - 1)
                bmp = AE.GetBytes(greenMonk.dataMaterial(material).texturePathName)
                At3d_SetTextureName(characterName(0), bmp(0))
            End If
        Next

        '   each materiel will be treated like a layer in the normal call---
        '   only one material can be displayed at one time---use the flag variable
        '   call each materiel a layer for the time being because there has to be more memory.
        '   please note that lots of memory for each material is used---
        '   if there are skin textures and clothing textures etc, then there has to be lots of memory.

        '   yes body textures can be displayed one at a time by changing this variable

        '   this is the variable that changes the displayed texture
        ' body, skin, white color wash
        '    0
        ' head
        '    1
        ' body, skin, white color wash and bullseye
        '    2
        ' head,  bullseye
        '    3
        ' body, skin, white color wash and hairy
        '    4
        ' head, hairy
        '    5
        ' body, skin, white color wash and head skin
        '    6
        ' Head, head skin
        '    7
        ' body, skin, white color wash with mod and head skin with mod
        '    8
        lay = 2
        'get that material name
        characterName = AE.GetBytes(greenMonk.dataMaterial(lay).name) '   fill the array
        'there is no need to set it into the material, name stays with the layer Ptr

        '   create the layer/materiel/character
        '   offset can be used with a circular buffer, not used, 0
        If err = 0 Then
            If At3d_allocVertexs(characterName(0), greenMonk.xyzCount) = 0 Then
                err = err + 1
            Else
                '   write in new data
                '   write in vertex data
                Dim reses As Integer
                For index = 0 To greenMonk.xyzCount - 1 '   doing zero based
                    reses = 0
                    If vertexFloatTransferFlag <> 0 Then
                        reses = At3d_setfloatVertex(index, characterName(0), _
                        greenMonk.xyz(index).x)
                    Else
                        Dim transVert(2) As Double
                        transVert(0) = greenMonk.xyz(index).x
                        transVert(1) = greenMonk.xyz(index).y
                        transVert(2) = greenMonk.xyz(index).z
                        reses = At3d_setvertex(index, characterName(0), transVert(0))
                    End If
                    If reses = 0 Then
                        err = err + 1
                        Exit For
                    End If
                Next
            End If
        End If

        ''''''''''''''faces start here
        If err = 0 Then
            If At3d_allocFaces(characterName(0), greenMonk.triangleCount) = 0 Then
                err = err + 1
            Else
                Dim res As Integer
                For index = 0 To greenMonk.triangleCount - 1
                    '       no u,v coordinates are usually present with faces or triangles
                    '       the faces are triangles
                    '       vertex index; uv index; material or world index; normal index with triangles
                    '       indexes start with zero
                    res = At3d_setFace(index, characterName(0), _
                    greenMonk.triangle4(index).xyzIndex(0))
                    '       the texture name is in the layer array data
                    '       the material name is in the triangle array data
                    '       textures are bmps
                    If res = 0 Then
                        err = err + 1
                        Exit For
                    End If
                Next
            End If
        End If
        '
        mGood = 1
        If greenMonk.uv Is Nothing Then mGood = 0
        ' The uv values come from a shared table indexed per corner, as with the green knight.
        If err = 0 And mGood Then
            Dim res As Integer
            For index = 0 To greenMonk.triangleCount - 1
                Dim uv(5) As Single
                uv(0) = greenMonk.uv(greenMonk.triangle4(index).uvIndex(0)).u
                uv(1) = greenMonk.uv(greenMonk.triangle4(index).uvIndex(0)).v
                uv(2) = greenMonk.uv(greenMonk.triangle4(index).uvIndex(1)).u
                uv(3) = greenMonk.uv(greenMonk.triangle4(index).uvIndex(1)).v
                uv(4) = greenMonk.uv(greenMonk.triangle4(index).uvIndex(2)).u
                uv(5) = greenMonk.uv(greenMonk.triangle4(index).uvIndex(2)).v
                res = At3d_setuv_face(index, characterName(0), uv(0))
                If res = 0 Then
                    err = err + 1
                    Exit For
                End If
            Next
        End If
        mGood = 1
        If greenMonk.normal Is Nothing Then mGood = 0
        If err = 0 And mGood > 0 Then
            Dim res As Integer
            For index = 0 To greenMonk.triangleCount - 1
                Dim nor(8) As Single
                nor(0) = greenMonk.normal((greenMonk.triangle4(index).normalIndex(0))).x
                nor(1) = greenMonk.normal((greenMonk.triangle4(index).normalIndex(0))).y
                nor(2) = greenMonk.normal((greenMonk.triangle4(index).normalIndex(0))).z
                '
                nor(3) = greenMonk.normal((greenMonk.triangle4(index).normalIndex(1))).x
                nor(4) = greenMonk.normal((greenMonk.triangle4(index).normalIndex(1))).y
                nor(5) = greenMonk.normal((greenMonk.triangle4(index).normalIndex(1))).z
                '
                nor(6) = greenMonk.normal((greenMonk.triangle4(index).normalIndex(2))).x
                nor(7) = greenMonk.normal((greenMonk.triangle4(index).normalIndex(2))).y
                nor(8) = greenMonk.normal((greenMonk.triangle4(index).normalIndex(2))).z
                res = At3d_setvertnorm_face(index, characterName(0), nor(0), 0)
                If res = 0 Then
                    err = err + 1
                    Exit For
                End If
            Next
        End If
        'now set the layer pointer for each face in the layer that interests you
        '   use the original data to make sorting easier (that is assuming that the
        '   data is sorted and you are inserting data
        '
        If err = 0 Then
            Dim res As Integer
            For index = 0 To greenMonk.triangleCount - 1
                ' Each face is tagged with the layer pointer of its own material, taken from the
                ' pointers stored while the material layers were created. This step therefore has
                ' to follow the material loop, and materialIndex must be a valid index into
                ' dataMaterial.
                res = At3d_setFaceLayerPointer(index, characterName(0), _
                greenMonk.dataMaterial((greenMonk.triangle4(index).materialIndex)).layerPtr)
                If res = 0 Then
                    err = err + 1
                    Exit For
                End If
            Next
        End If

        If err = 0 Then
            fileLoaded = 1
        End If

        ' Clearing on failure also removes the material layers created in the first loop.
        If err > 0 Then
            Clear_All_Objects()
        End If

        If err = 0 Then
            At3d_TransferDone() 'sets the layer pointer to zero
            '   separate the faces out into layers
            '   for each face, the layer pointer has to be given for that face
            At3d_DivideFaceLayerPointers(characterName(0))
            '
            '   To remove the uv coordinates from all of the materials that do not have texture,
            '   in general, remove the uv coordinates.
            '   Just remove the uv coordinates w/o textures from all of the other layers/materials/characters
            '   for your animation.
            mGood = 1
            If greenMonk.uv Is Nothing Then mGood = 0
            If mGood <> 0 Then
                ' This runs only after the faces are divided, because before that every face sits
                ' in the one layer of material 2. A texture name of Nothing and one of "" both
                ' count as no texture, since VB compares a Nothing string as empty.
                For index = 0 To greenMonk.materialCount - 1
                    '   the uv coordinates need to be removed from the dll if the material has no texture
                    'but the material has uv coordinates
                    If greenMonk.dataMaterial(index).texturePathName = Nothing Then
                        'set the character name
                        characterName = AE.GetBytes(greenMonk.dataMaterial(index).name) '   fill the array
                        At3d_Remove_UV_Coordinates(characterName(0))
                    End If
                Next
            End If
            inName = "GreenMonk.lwo"
        End If
        At3d_writeFlag(51, saveLogging)
    End Sub

End Class

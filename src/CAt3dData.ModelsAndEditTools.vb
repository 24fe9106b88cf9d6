' Loads two built-in sample models into the At3d library and wraps a set of At3d editing commands.
' The CBlueMonk transfer sends each source layer as one At3d layer. The CMultiMatKnight transfer
' splits each source layer into one At3d layer per material it uses. It puts every vertex and face
' into the first created layer, tags each face with its material layer, and lets the library
' divide them afterwards. Both transfers save flag 51, zero it while loading and restore it at the
' end, and set fileLoaded and inName only on success. WriteDemContourMap needs those two values.
' The smaller routines act on the first layer, on every layer, or on the bevel arrays shared by
' the Get/Set/Apply bevel methods.
Option Strict Off
Option Explicit On
Imports System
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices
Partial Public Class CAt3dData


   '****************************************************
   Public Sub TransferBlueMonkToDLL()
      Dim ilayr As Integer
      Dim ivert As Integer
      Dim itri As Integer
      Dim retcod As Integer
      Dim retflg As Integer
      Dim vectFlg As Integer
      Dim k0 As Integer
      Dim k1 As Integer


      ' A new CBlueMonk is built on every call and supplies all layer data read below.
      blueMonk = New CBlueMonk()


      ' Existing objects are cleared first so the model replaces, rather than merges with,
      ' whatever was loaded before.
      Me.Clear_All_Objects()

      ' Flag 51 is saved and forced to 0 for the whole transfer. Failures leave the loop with Exit
      ' For rather than returning, so the restore at the end runs on every path.
      vectFlg = At3dPrototypes.At3d_ReadFlag(51)
      Call At3dPrototypes.At3d_WriteFlag(51, 0)
      retcod = 0
      retflg = 0
      ' With a layerCount of 0 the loop body never runs, retcod stays 0, and the method still
      ' calls At3d_TransferDone and sets inName.
      For ilayr = 0 To blueMonk.layerCount - 1  'NOTE: "- 1"

         With blueMonk.data4(ilayr)
            ' k0 is a gate: a layer missing its name, vertex array or triangle array is skipped
            ' silently and is not counted as an error.
            k0 = 1
            If .name Is Nothing Then
               k0 = 0
            End If
            If .xyz_uv Is Nothing Then
               k0 = 0
            End If
            If .triangle Is Nothing Then
               k0 = 0
            End If
            If k0 > 0 Then

               'set layer name and create layer
               Dim b80() As Byte = New Byte(LEN_LAYER_NAME - 1) {}
               ' The name is encoded into a zero-filled buffer of LEN_LAYER_NAME bytes, so the
               ' bytes after the name stay zero. This buffer is the layer key for every later call
               ' on this layer.
               AE.GetBytes(.name, 0, .name.Length, b80, 0)
               ' The name is normalized in place before the layer is created, so creation and
               ' every following call use the same adjusted name.
               Call At3dPrototypes.At3d_CheckName(b80(0))

               ' A zero return means the layer was not created. Any nonzero retcod blocks each
               ' later step for this layer and clears all objects after the With block.
               k0 = At3dPrototypes.At3d_CreateLayer(b80(0))
               If k0 = 0 Then
                  retcod = retcod + 1
               End If

               'set transform matrix
               k0 = 1
               If .matrix Is Nothing Then
                  k0 = 0
               End If
               ' Under Option Strict Off, True converts to -1, so (retcod = 0) And k0 is nonzero
               ' exactly when both hold. A layer without a matrix is not an error; it just keeps
               ' whatever transform the library gives it.
               If (retcod = 0) And k0 Then
                  k0 = At3dPrototypes.At3d_SetLayerTransform(b80(0), .matrix(0))
                  If k0 = 0 Then
                     retcod = retcod + 1
                  End If
               End If

               'set vertices
               If retcod = 0 Then
                  ' Storage for all vertices is allocated once, then each vertex is filled by
                  ' index. The first failed set stops the loop and counts as one error.
                  If At3dPrototypes.At3d_AllocVertexs(b80(0), .xyz_uvCount) = 0 Then
                     retcod = retcod + 1
                  Else
                     For ivert = 0 To .xyz_uvCount - 1
                        k0 = 0
                        ' vertexFloatTransferFlag picks the call. The float path hands over the
                        ' stored vertex by its x field. The other path copies x, y and z into a
                        ' three-element Double array and passes its first element.
                        If vertexFloatTransferFlag <> 0 Then
                           k0 = At3dPrototypes.At3d_SetFloatVertex(ivert, b80(0), .xyz_uv(ivert).x)
                        Else
                           Dim dblVert(2) As Double
                           dblVert(0) = .xyz_uv(ivert).x
                           dblVert(1) = .xyz_uv(ivert).y
                           dblVert(2) = .xyz_uv(ivert).z
                           k0 = At3dPrototypes.At3d_SetVertex(ivert, b80(0), dblVert(0))
                        End If
                        If k0 = 0 Then
                           retcod = retcod + 1
                           Exit For
                        End If
                     Next
                  End If
               End If

               'set faces
               If retcod = 0 Then
                  If At3dPrototypes.At3d_AllocFaces(b80(0), .triangleCount) = 0 Then
                     retcod = retcod + 1
                  Else

                     For itri = 0 To .triangleCount - 1
                        ' Each face is passed by the first of its three xyz_uvIndex entries, so
                        ' the three indices go to the library together.
                        k0 = At3dPrototypes.At3d_SetFace(itri, b80(0), .triangle(itri).xyz_uvIndex(0))
                        If k0 = 0 Then
                           retcod = retcod + 1
                           Exit For
                        End If
                     Next

                  End If
               End If

               'set uv's, face map
               k0 = 1
               If .xyz_uv Is Nothing Then
                  k0 = 0
               End If
               ' UVs are sent only when the layer's uvFlag is nonzero. They are sent per face
               ' corner, so a vertex shared by two faces can carry different UVs on each.
               If (retcod = 0) And k0 <> 0 And .uvFlag <> 0 Then

                  For itri = 0 To .triangleCount - 1

                     Dim uvList(5) As Single
                     ' The six floats are u,v for corners 0, 1 and 2, each looked up through that
                     ' corner's xyz_uvIndex. For example, a triangle with indices (4, 7, 9) sends
                     ' u4,v4,u7,v7,u9,v9.
                     uvList(0) = .xyz_uv(.triangle(itri).xyz_uvIndex(0)).u
                     uvList(1) = .xyz_uv(.triangle(itri).xyz_uvIndex(0)).v
                     uvList(2) = .xyz_uv(.triangle(itri).xyz_uvIndex(1)).u
                     uvList(3) = .xyz_uv(.triangle(itri).xyz_uvIndex(1)).v
                     uvList(4) = .xyz_uv(.triangle(itri).xyz_uvIndex(2)).u
                     uvList(5) = .xyz_uv(.triangle(itri).xyz_uvIndex(2)).v
                     k0 = At3dPrototypes.At3d_SetUV_Face(itri, b80(0), uvList(0))
                     If k0 = 0 Then
                        retcod = retcod + 1
                        Exit For
                     End If
                  Next
               End If

               'set face surface normals
               k0 = 1
               If .normal Is Nothing Then
                  k0 = 0
               End If
               ' Normals are optional. When present they are indexed through normalIndex, which is
               ' separate from xyz_uvIndex, so normals can be shared differently from positions.
               If (retcod = 0 And k0 > 0) Then
                  For itri = 0 To .triangleCount - 1

                     ' Nine floats per face: x, y, z of the normal at each of the three corners,
                     ' in corner order.
                     Dim normList(8) As Single
                     normList(0) = .normal(.triangle(itri).normalIndex(0)).x
                     normList(1) = .normal(.triangle(itri).normalIndex(0)).y
                     normList(2) = .normal(.triangle(itri).normalIndex(0)).z
                     normList(3) = .normal(.triangle(itri).normalIndex(1)).x
                     normList(4) = .normal(.triangle(itri).normalIndex(1)).y
                     normList(5) = .normal(.triangle(itri).normalIndex(1)).z
                     normList(6) = .normal(.triangle(itri).normalIndex(2)).x
                     normList(7) = .normal(.triangle(itri).normalIndex(2)).y
                     normList(8) = .normal(.triangle(itri).normalIndex(2)).z
                     k1 = At3dPrototypes.At3d_SetVertNorm_Face(itri, b80(0), normList(0), 0)
                     If k1 = 0 Then
                        retcod = retcod + 1
                        Exit For
                     End If
                  Next
               End If

               'set dxf color and material colors
               If retcod = 0 Then
                  ' Material values are sent by numeric code. Each colour record is passed by its
                  ' red field as the start of the record.
                  Call At3dPrototypes.At3d_SetMaterial_I1(b80(0), 100, .dxfColor)
                  Call At3dPrototypes.At3d_SetMaterial_F3(b80(0), 1, .ambientRGB.red)
                  Call At3dPrototypes.At3d_SetMaterial_F3(b80(0), 3, .diffuseRGB.red)
                  Call At3dPrototypes.At3d_SetMaterial_F3(b80(0), 5, .specularRGB.red)
                  Call At3dPrototypes.At3d_SetMaterial_F3(b80(0), 6, .emissiveRGB.red)

                  ' Comparing a String with Nothing using <> treats Nothing and "" alike, so an
                  ' empty path also skips the texture call.
                  If .texturePathName <> Nothing Then
                     Dim textPath(MAX_PATH - 1) As Byte
                     textPath = AE.GetBytes(.texturePathName)
                     Call At3dPrototypes.At3d_SetTextureName(b80(0), textPath(0))
                  End If
               End If

               ' fileLoaded is set after each layer that finishes without error. It is not lowered
               ' here when a later layer fails.
               If retcod = 0 Then fileLoaded = 1


            End If  'If k0 > 0 Then
            ' On the first failing layer, everything created so far is cleared and the loop stops,
            ' so At3d_TransferDone is not called.
            If retcod > 0 Then
               Me.Clear_All_Objects()
               Exit For
            End If
         End With
      Next

      If retcod = 0 Then
         Call At3dPrototypes.At3d_TransferDone()
         ' inName is a fixed name. WriteDemContourMap checks it and derives its default output
         ' file name from it.
         inName = "BlueMonk.lwo"
      End If

      Call At3dPrototypes.At3d_WriteFlag(51, vectFlg)

   End Sub

   '****************************************************
   Public Sub TransferMultiMatKnightToDll()
      Dim data5 As CMultiMatKnight.TEST_3D_DATA5
      Dim errorFlg As Integer
      Dim ilayr As Integer
      Dim imatr As Integer
      Dim itri As Integer
      Dim ioffs As Integer
      Dim ixyz As Integer
      Dim ifac As Integer
      Dim iface As Integer
      Dim iuvs As Integer
      Dim inorm As Integer
      Dim vectFlg As Integer
      Dim imat(,) As Integer
      Dim imat0 As Integer
      Dim inc() As Integer
      Dim it As Integer
      Dim ico As Integer
      Dim k As Integer
      Dim k2 As Integer
      Dim vFlag As Integer
      Dim layerPtr As Integer
      Dim iret As Integer
      ' A new CMultiMatKnight is built on every call and supplies the layers, triangles and
      ' material table used below.
      multiMatKnight = New CMultiMatKnight()


      Me.Clear_All_Objects()

      vectFlg = At3dPrototypes.At3d_ReadFlag(51)
      Call At3dPrototypes.At3d_WriteFlag(51, 0)

      ' imat is a layers × materials table. It first marks which materials each layer uses (1),
      ' then holds the created layer pointer for each pair. inc(ilayr) counts the distinct
      ' materials in layer ilayr.
      imat0 = multiMatKnight.materialCount
      k = multiMatKnight.layerCount
      errorFlg = 0
      ReDim imat(k - 1, imat0 - 1)
      ReDim inc(k - 1)
      it = 0
      Dim s80 As String
      Dim sw As String
      Dim sLayer As String
      Dim sp(MAX_PATH - 1) As Byte
      Dim b80(LEN_LAYER_NAME - 1) As Byte
      Dim b80Parent(LEN_LAYER_NAME - 1) As Byte

      'Remove spaces in name and parent name
      For ilayr = 0 To k - 1
         ' Layer names and parent names are normalized with At3d_CheckName through a byte round
         ' trip, so later comparisons between names and parent names see the same form the library
         ' will use.
         data5 = multiMatKnight.data5(ilayr)
         If Not (data5.name Is Nothing) Then
            If data5.name Is "" Then GoTo Continue1
            b80 = AE.GetBytes(data5.name)
            Call At3dPrototypes.At3d_CheckName(b80(0))
            data5.name = AE.GetString(b80)
         End If
Continue1:
         If Not (data5.parentName Is Nothing) Then
            If data5.parentName Is "" Then GoTo Continue2
            b80 = AE.GetBytes(data5.parentName)
            Call At3dPrototypes.At3d_CheckName(b80(0))
            data5.parentName = AE.GetString(b80)
         End If
Continue2:
      Next

      ' Material names go through the same normalization, because they become suffixes of
      ' generated layer names.
      For imatr = 0 To imat0 - 1
         If Not (multiMatKnight.dataMaterial(imatr).name Is Nothing) Then
            If multiMatKnight.dataMaterial(imatr).name Is "" Then GoTo Continue3
            b80 = AE.GetBytes(multiMatKnight.dataMaterial(imatr).name)
            Call At3dPrototypes.At3d_CheckName(b80(0))
            multiMatKnight.dataMaterial(imatr).name = AE.GetString(b80)
         End If
Continue3:
      Next
      'Setup
      For ilayr = 0 To k - 1
         data5 = multiMatKnight.data5(ilayr)
         ' ico holds the last material marked, so runs of faces with the same material skip
         ' re-marking. Material indices outside 0..imat0-1 are ignored here and again when
         ' building the face map.
         ico = -1
         For itri = 0 To data5.triangleCount - 1
            imatr = data5.triangle(itri).materialIndex
            If (imatr <> ico) And (imatr > -1) And (imatr < imat0) Then
               imat(ilayr, imatr) = 1
               ico = imatr

            End If
         Next
      Next

      'Get total layer count
      For ilayr = 0 To k - 1
         For imatr = 0 To imat0 - 1
            If imat(ilayr, imatr) > 0 Then
               it = it + 1
               inc(ilayr) = inc(ilayr) + 1
            End If
         Next
      Next

      's80 used as pointers to layer
      s80 = vbNullString
      ' Creates one At3d layer per (layer, material) pair marked in imat, in material order within
      ' each layer.
      For ilayr = 0 To k - 1
         data5 = multiMatKnight.data5(ilayr)
         sw = data5.name
         ico = 0
         For imatr = 0 To imat0 - 1
            If imat(ilayr, imatr) > 0 Then
               'need to add extension and maxlength of 80
               If inc(ilayr) > 1 Then
                  sLayer = sw + "_" + multiMatKnight.dataMaterial(imatr).name
                  Dim ifd2 As Integer
                  ifd2 = sLayer.Length
                  ' Names are cut to 79 characters, which keeps the name within the 80-byte limit
                  ' noted above.
                  If ifd2 > 79 Then
                     sLayer = sLayer.Remove(79, ifd2 - 79)
                  End If
                  'change parent names for added imatr extension
                  If ico = 0 Then
                     For k2 = 0 To k - 1
                        If (k2 <> ilayr) And sw = multiMatKnight.data5(k2).parentName Then
                           multiMatKnight.data5(k2).parentName = sLayer
                        End If
                     Next
                     data5.name = sLayer
                  End If
               Else
                  sLayer = sw
               End If
               ' vbNullString is Nothing, so s80 captures the first created layer name only. All
               ' pooled geometry is later written to that layer.
               If s80 Is Nothing Then s80 = sLayer
               b80 = AE.GetBytes(sLayer)
               layerPtr = At3dPrototypes.At3d_CreateLayer(b80(0))
               If layerPtr = 0 Then
                  errorFlg = errorFlg + 1
                  Exit For
               End If
               ' The 1 marker is overwritten with the nonzero layer pointer that the face map
               ' hands back to the library.
               imat(ilayr, imatr) = layerPtr

               b80 = AE.GetBytes(sLayer)
               Call At3dPrototypes.At3d_SetMaterial_F3(b80(0), 1, multiMatKnight.dataMaterial(imatr).ambientRGB.red)
               Call At3dPrototypes.At3d_SetMaterial_F3(b80(0), 3, multiMatKnight.dataMaterial(imatr).diffuseRGB.red)
               Call At3dPrototypes.At3d_SetMaterial_F3(b80(0), 5, multiMatKnight.dataMaterial(imatr).specularRGB.red)
               Call At3dPrototypes.At3d_SetMaterial_F3(b80(0), 6, multiMatKnight.dataMaterial(imatr).emissiveRGB.red)

               If multiMatKnight.dataMaterial(imatr).texturePathName.Length > 0 Then
                  sp = AE.GetBytes(multiMatKnight.dataMaterial(imatr).texturePathName)
                  Call At3dPrototypes.At3d_SetTextureName(b80(0), sp(0))
               End If

               vFlag = 0
               ' Only the first material layer of a source layer receives its tag under code 105;
               ' the rest receive 0.
               If ico = 0 Then vFlag = data5.tag
               Call At3dPrototypes.At3d_SetMaterial_I1(b80(0), 105, vFlag)
               ico = ico + 1

               Dim pivPoint(2) As Double
               pivPoint(0) = data5.pivotPoint.x
               pivPoint(1) = data5.pivotPoint.y
               pivPoint(2) = data5.pivotPoint.z

               ' Every layer split from one source layer gets that source layer's pivot point.
               Call At3dPrototypes.At3d_SetLayerPivotPoint(b80(0), pivPoint(0))

               ' The second and later material layers of a source layer become children of its
               ' first material layer.
               If (ico > 1) Then    'layers with same parent
                  b80Parent = AE.GetBytes(data5.name)
                  Call At3dPrototypes.At3d_SetLayerParent(b80(0), b80Parent(0))
               End If
            End If
         Next
         If errorFlg <> 0 Then Exit For
      Next

      ' Markers still equal to 1 belong to pairs never created because creation stopped early.
      ' Zeroing them keeps the face map from passing 1 as a layer pointer.
      For ilayr = 0 To k - 1
         For imatr = 0 To imat0 - 1
            If imat(ilayr, imatr) = 1 Then imat(ilayr, imatr) = 0
         Next
      Next

      'Set the parents after first layer is made
      'parent name for each material is the same
      If (errorFlg = 0) Then
         ' Parents are set only after all layers exist, so a parent created after its child can
         ' still be found. A Nothing or empty parent is sent as a buffer whose first byte is zero.
         For ilayr = 0 To k - 1
            data5 = multiMatKnight.data5(ilayr)
            b80 = AE.GetBytes(data5.name)
            If (data5.parentName Is Nothing) Then
               b80Parent(0) = 0
            ElseIf (data5.parentName = "") Then
               b80Parent(0) = 0
            Else
               b80Parent = AE.GetBytes(data5.parentName)
            End If
            Call At3dPrototypes.At3d_SetLayerParent(b80(0), b80Parent(0))
         Next
      End If


      ' Totals over all source layers size the single pooled vertex and face arrays. With no
      ' layers, or no vertices or no faces overall, the transfer counts an error.
      ioffs = 0
      iuvs = 0
      inorm = 0
      ifac = 0
      If errorFlg = 0 Then
         For ilayr = 0 To k - 1
            data5 = multiMatKnight.data5(ilayr)
            ioffs = ioffs + data5.xyzCount
            iuvs = iuvs + data5.uvCount
            inorm = inorm + data5.normalCount
            ifac = ifac + data5.triangleCount
         Next
         If (ioffs = 0) Then errorFlg = errorFlg + 1
         If (ifac = 0) Then errorFlg = errorFlg + 1
      End If

      'set vertices
      If errorFlg = 0 Then
         ' All vertices go into the first created layer, in source layer order, numbered
         ' continuously by ixyz.
         b80 = AE.GetBytes(s80)
         If At3dPrototypes.At3d_AllocVertexs(b80(0), ioffs) = 0 Then
            errorFlg = errorFlg + 1
         Else
            ixyz = 0
            For ilayr = 0 To k - 1
               data5 = multiMatKnight.data5(ilayr)
               For itri = 0 To data5.xyzCount - 1
                  If ixyz < ioffs Then
                     iret = 0
                     If vertexFloatTransferFlag <> 0 Then
                        iret = At3dPrototypes.At3d_SetFloatVertex(ixyz, b80(0), data5.xyz(itri).x)
                        ixyz = ixyz + 1
                     Else
                        Dim dblVert(2) As Double
                        dblVert(0) = data5.xyz(itri).x
                        dblVert(1) = data5.xyz(itri).y
                        dblVert(2) = data5.xyz(itri).z
                        iret = At3dPrototypes.At3d_SetVertex(ixyz, b80(0), dblVert(0))

                        ixyz = ixyz + 1
                     End If
                     If (iret = 0) Then
                        errorFlg = errorFlg + 1

                        Exit For
                     End If
                  End If
               Next
               If errorFlg <> 0 Then Exit For
            Next
         End If
      End If
      'set faces
      If errorFlg = 0 Then
         b80 = AE.GetBytes(s80)
         If At3dPrototypes.At3d_AllocFaces(b80(0), ifac) = 0 Then
            errorFlg = errorFlg + 1
         Else
            ioffs = 0
            iface = 0
            For ilayr = 0 To k - 1
               data5 = multiMatKnight.data5(ilayr)

               For itri = 0 To data5.triangleCount - 1
                  If iface < ifac Then
                     Dim ixyzInd(2) As Integer
                     ' Triangle indices are local to their source layer, so each is shifted by the
                     ' vertex count of all earlier layers. For example, if layer 0 has 100
                     ' vertices, index 5 in layer 1 becomes 105.
                     ixyzInd(0) = data5.triangle(itri).xyzIndex(0) + ioffs
                     ixyzInd(1) = data5.triangle(itri).xyzIndex(1) + ioffs
                     ixyzInd(2) = data5.triangle(itri).xyzIndex(2) + ioffs
                     imatr = At3dPrototypes.At3d_SetFace(iface, b80(0), ixyzInd(0))
                     iface = iface + 1
                     If (imatr = 0) Then
                        errorFlg = errorFlg + 1
                        Exit For
                     End If
                  End If
               Next
               ioffs = ioffs + data5.xyzCount
               If errorFlg <> 0 Then Exit For
            Next
         End If
      End If
      'add uv's
      If (errorFlg = 0) And iuvs Then
         b80 = AE.GetBytes(s80)
         iface = 0
         For ilayr = 0 To k - 1
            data5 = multiMatKnight.data5(ilayr)
            ' A layer without a UV array still advances iface by its triangle count, so the UVs of
            ' later layers land on the right pooled faces.
            If data5.uv Is Nothing Then
               iface = iface + data5.triangleCount
               GoTo NoUVs
            End If

            For itri = 0 To data5.triangleCount - 1
               If iface < ifac Then
                  Dim uvList(5) As Single
                  uvList(0) = data5.uv(data5.triangle(itri).uvIndex(0)).u
                  uvList(1) = data5.uv(data5.triangle(itri).uvIndex(0)).v
                  uvList(2) = data5.uv(data5.triangle(itri).uvIndex(1)).u
                  uvList(3) = data5.uv(data5.triangle(itri).uvIndex(1)).v
                  uvList(4) = data5.uv(data5.triangle(itri).uvIndex(2)).u
                  uvList(5) = data5.uv(data5.triangle(itri).uvIndex(2)).v
                  imatr = At3dPrototypes.At3d_SetUV_Face(iface, b80(0), uvList(0))
                  iface = iface + 1
                  If (imatr = 0) Then
                     errorFlg = errorFlg + 1
                     Exit For
                  End If
               End If
            Next
NoUVs:
            If errorFlg <> 0 Then Exit For
         Next
      End If
      'add vertex normals
      If (errorFlg = 0) And inorm Then
         b80 = AE.GetBytes(s80)
         iface = 0
         For ilayr = 0 To k - 1
            data5 = multiMatKnight.data5(ilayr)
            ' Layers without normals skip their triangles in the same way, keeping face numbering
            ' aligned with the pooled face array.
            If data5.normal Is Nothing Then
               iface = iface + data5.triangleCount
               GoTo NoNorms
            End If

            For itri = 0 To data5.triangleCount - 1

               If iface < ifac Then
                  Dim normList(8) As Single
                  normList(0) = data5.normal(data5.triangle(itri).normalIndex(0)).x
                  normList(1) = data5.normal(data5.triangle(itri).normalIndex(0)).y
                  normList(2) = data5.normal(data5.triangle(itri).normalIndex(0)).z
                  normList(3) = data5.normal(data5.triangle(itri).normalIndex(1)).x
                  normList(4) = data5.normal(data5.triangle(itri).normalIndex(1)).y
                  normList(5) = data5.normal(data5.triangle(itri).normalIndex(1)).z
                  normList(6) = data5.normal(data5.triangle(itri).normalIndex(2)).x
                  normList(7) = data5.normal(data5.triangle(itri).normalIndex(2)).y
                  normList(8) = data5.normal(data5.triangle(itri).normalIndex(2)).z
                  imatr = At3dPrototypes.At3d_SetVertNorm_Face(iface, b80(0), normList(0), 0)
                  iface = iface + 1
                  If (imatr = 0) Then
                     errorFlg = errorFlg + 1
                     Exit For
                  End If
               End If
            Next
NoNorms:
            If errorFlg <> 0 Then Exit For
         Next
      End If
      'set face map
      If errorFlg = 0 Then
         b80 = AE.GetBytes(s80)
         iface = 0
         For ilayr = 0 To k - 1
            data5 = multiMatKnight.data5(ilayr)
            For itri = 0 To data5.triangleCount - 1
               ' Each pooled face is tagged with the layer created for its source layer and
               ' material. A face with an out-of-range material gets no tag, but iface still
               ' advances.
               imatr = data5.triangle(itri).materialIndex
               If (iface < ifac And imatr > -1 And imatr < imat0) Then
                  layerPtr = imat(ilayr, imatr)
                  iret = At3dPrototypes.At3d_SetFaceLayerPointer(iface, b80(0), layerPtr)
                  iface = iface + 1
                  If (iret = 0) Then
                     errorFlg = errorFlg + 1
                     Exit For
                  End If
               ElseIf iface < ifac Then
                  iface = iface + 1
               End If
            Next
            If errorFlg <> 0 Then Exit For
         Next
      End If

      'just to write a flag base one procedure
      If (errorFlg = 0) Then fileLoaded = 1

      ' Any error clears everything created, including layers made before the failing step.
      If errorFlg <> 0 Then
         Me.Clear_All_Objects()
      End If

      If errorFlg = 0 Then
         Call At3dPrototypes.At3d_TransferDone()
         b80 = AE.GetBytes(s80)
         ' After the transfer is closed, the pooled first layer is divided by the face layer
         ' pointers set above.
         Call At3dPrototypes.At3d_DivideFaceLayerPointers(b80(0))
         'added at3d may have added texture
         If (iuvs) Then
            imat0 = At3dPrototypes.At3d_LayerCount()
            If (imat0) Then
               k2 = 0
               ' AE.GetBytes above left b80 and sp one name long; GetNextLayer and GetTextureName
               ' write up to 80 and 260 bytes into them.
               ReDim b80(LEN_LAYER_NAME - 1)
               ReDim sp(MAX_PATH - 1)
               For ilayr = 0 To imat0 - 1
                  k2 = At3dPrototypes.At3d_GetNextLayer(k2, b80(0))
                  If (k2) Then
                     Call At3dPrototypes.At3d_GetTextureName(b80(0), sp(0))
                     If (sp(0) = 0) Then
                        Call At3dPrototypes.At3d_Remove_UV_Coordinates(b80(0))
                     End If
                  End If
               Next
            End If
         End If
         inName = "MultiMatKnight.lwo"
      End If

      Call At3dPrototypes.At3d_WriteFlag(51, vectFlg)

   End Sub

   '****************************************************
   Public Sub Create_UV_Coordinates()
      Dim i As Integer
      Dim b80(LEN_LAYER_NAME - 1) As Byte

      ' Handle 0 asks for the first layer, so this routine and the two after it act only on the
      ' first layer. Nothing happens if there is no layer.
      i = At3dPrototypes.At3d_GetNextLayer(0, b80(0))
      If i Then
         ' The UV transform is set before the coordinates are generated, so the generation uses
         ' the current centre, rotation, scale and translation.
         Call At3dPrototypes.At3d_Set_UV_Transform(b80(0), textureCenter(0), textureRotation, _
                                                     textureScale(0), textureTranslation(0))
         Call At3dPrototypes.At3d_Create_UV_Coordinates(b80(0), textureType(textureTypeIndex))
      End If
   End Sub

   '****************************************************
   Public Sub Remove_UV_Coordinates()
      Dim i As Integer
      Dim b80(LEN_LAYER_NAME - 1) As Byte

      i = At3dPrototypes.At3d_GetNextLayer(0, b80(0))
      If i Then
         Call At3dPrototypes.At3d_Remove_UV_Coordinates(b80(0))
      End If
   End Sub

   '****************************************************
   Public Sub DivideTriangles(ByRef typeFlag As Integer)

      Dim i As Integer
      Dim b80(LEN_LAYER_NAME - 1) As Byte

      i = At3dPrototypes.At3d_GetNextLayer(0, b80(0))
      If i Then
         Call At3dPrototypes.At3d_DivideTriangles(b80(0), typeFlag)
      End If
   End Sub

   '****************************************************
   Public Sub WriteDemContourMap()


      ' The export needs a loaded model and a known input name. bufferWriteFlag is reset on every
      ' exit path.
      If (fileLoaded = 0 Or inName = vbNullString) Then
         bufferWriteFlag = 0
         Exit Sub
      End If

      Dim dResult As System.Windows.Forms.DialogResult

      Dim tok As Double
      Dim fDefault As String
      Dim dir As String
      Dim s As String

      tok = 1.0#

      ' The default output is the input's base name with .bmp. The start directory comes from
      ' outName when one exists, otherwise from inName, which for the fixed sample names holds no
      ' directory part.
      fDefault = System.IO.Path.GetFileNameWithoutExtension(inName)
      If (outName = vbNullString) Then
         dir = System.IO.Path.GetDirectoryName(inName)
      Else
         dir = System.IO.Path.GetDirectoryName(outName)
      End If
      fDefault += ".bmp"
      s = "Contour Map"
      s += "|*"
      s += ".bmp"

      Dim sFileDlg As New System.Windows.Forms.SaveFileDialog()
      sFileDlg.InitialDirectory = dir
      sFileDlg.Filter = s
      sFileDlg.FilterIndex = 1
      sFileDlg.FileName = fDefault
      sFileDlg.CheckPathExists = True
      sFileDlg.OverwritePrompt = True
      sFileDlg.RestoreDirectory = True

      dResult = sFileDlg.ShowDialog
      If dResult = System.Windows.Forms.DialogResult.OK Then
         ' outName changes only when the user confirms, so a cancelled dialog keeps the previous
         ' directory for next time.
         outName = sFileDlg.FileName
         Dim b255() As Byte
         b255 = AE.GetBytes(outName)
         Call At3dPrototypes.At3d_WriteDemContourMap(b255(0), demSeaLevelFlag, demBelowFactor, demAboveFactor)
      End If
      bufferWriteFlag = 0

   End Sub


   '****************************************************
   Public Sub EraseLines1()

      ' Clears lines in one library call. EraseLines2 does the same work layer by layer.
      Call At3dPrototypes.At3d_Erase_All_Lines()

   End Sub

   '****************************************************
   Public Sub EraseLines2()

      Dim i, j As Integer
      Dim b80(LEN_LAYER_NAME - 1) As Byte
      Dim b80Tmp(LEN_LAYER_NAME - 1) As Byte

      j = At3dPrototypes.At3d_GetNextLayer(0, b80(0))
      ' The current name is copied before advancing, because At3d_GetNextLayer overwrites b80. The
      ' next handle is fetched before the current layer is erased.
      Do While j
         System.Array.Copy(b80, b80Tmp, LEN_LAYER_NAME)
         j = At3dPrototypes.At3d_GetNextLayer(j, b80(0))

         Call At3dPrototypes.At3d_Erase_Lines(b80Tmp(0))
      Loop

   End Sub

   '****************************************************
   Public Sub EraseClouds1()

      ' Clears clouds in one library call. EraseClouds2 walks the layers instead.
      Call At3dPrototypes.At3d_Erase_All_Clouds()

   End Sub

   '****************************************************
   Public Sub EraseClouds2()

      Dim i, j As Integer
      Dim b80(LEN_LAYER_NAME - 1) As Byte
      Dim b80Tmp(LEN_LAYER_NAME - 1) As Byte

      j = At3dPrototypes.At3d_GetNextLayer(0, b80(0))
      ' Same walk as EraseLines2: copy the name, advance, then erase clouds on the copied layer.
      Do While j
         System.Array.Copy(b80, b80Tmp, LEN_LAYER_NAME)
         j = At3dPrototypes.At3d_GetNextLayer(j, b80(0))

         Call At3dPrototypes.At3d_Erase_Clouds(b80Tmp(0))
      Loop

   End Sub


   Public Sub WaterTightCheck()
      Dim retcod As Integer
      Dim dResult As System.Windows.Forms.DialogResult

      ' Layers from an earlier check are removed first, so repeated checks do not pile up edge
      ' layers.
      Call At3dPrototypes.At3d_Remove_Layers_Watertight_Check()
      Dim checkShared As Integer
      checkShared = 0
      ' Handled results are 1 (watertight), 2 (watertight with edges shared by three or more
      ' polygons), -1 (holes) and other negatives (holes plus such shared edges). Any other value
      ' shows nothing.
      retcod = At3dPrototypes.At3d_Check_For_Watertight_Meshes()
      If retcod = 1 Then
         System.Windows.Forms.MessageBox.Show("Meshes are watertight.", "Watertight Check", System.Windows.Forms.MessageBoxButtons.OK)
      ElseIf (retcod = 2) Then
         dResult = System.Windows.Forms.MessageBox.Show("Meshes are watertight. Some edges are shared with 3 or more polygons.  Display edges shared with 3 or more polygons?", _
                                                         "Watertight Check", System.Windows.Forms.MessageBoxButtons.YesNo)
         If (dResult = System.Windows.Forms.DialogResult.Yes) Then
            Call At3dPrototypes.At3d_Make_Edges_For_Shared_Edges_Layer()
         End If
      ElseIf retcod < 0 Then
         Dim s As String
         If retcod = -1 Then
            s = "Meshes have holes.  Display edges for holes?"
         Else
            s = "Meshes have holes.  Some edges are shared with 3 or more polygons.  Display edges for holes and shared edges?"
            ' checkShared records the combined case, so a Yes answer also builds the shared-edges
            ' layer after the holes layer.
            checkShared = 1
         End If
         dResult = System.Windows.Forms.MessageBox.Show(s, "Watertight Check", _
                                                         System.Windows.Forms.MessageBoxButtons.YesNo)

         If (dResult = System.Windows.Forms.DialogResult.Yes) Then
            Call At3dPrototypes.At3d_Make_Edges_For_Holes_Layer()
            If (checkShared) Then
               Call At3dPrototypes.At3d_Make_Edges_For_Shared_Edges_Layer()
            End If
         End If
      End If

   End Sub


   Public Sub EditGetUpperBevels()
      Dim retcod As Integer
      ' Bevel side 0 is the upper set, which the Set method and ApplyBevels1 write back. A
      ' negative count leaves the stored count and arrays unchanged.
      retcod = At3dPrototypes.At3d_Edit_Get_Bevel_Count(0)
      If retcod > -1 Then
         upperBevelsCount = retcod
         If (retcod > 0) Then
            ' The count is clamped to BEVELS_ARRAY_TOTAL, so only that many bevels fit into the
            ' arrays. For example, 12 reported bevels with a total of 10 store 10.
            If (retcod > BEVELS_ARRAY_TOTAL) Then
               retcod = BEVELS_ARRAY_TOTAL
               upperBevelsCount = BEVELS_ARRAY_TOTAL
            End If
            Dim i As Integer
            For i = 0 To retcod - 1
               Call At3dPrototypes.At3d_Edit_Get_Bevel(0, i, upperBevelsWidth(i), upperBevelsHeight(i))
            Next
         End If
      End If

   End Sub

   Public Sub EditSetUpperBevels()
      Dim i As Integer
      Dim k As Integer
      ' With a stored count of 0 nothing is written, and any bevels already in the library stay.
      ' Otherwise existing bevels are cleared first, so indices 0..count-1 replace them rather
      ' than mix with them.
      If (upperBevelsCount > 0) Then
         k = At3dPrototypes.At3d_Edit_Get_Bevel_Count(0)
         If (k > 0) Then
            Call At3dPrototypes.At3d_Edit_Clear_Bevels(0)
         End If
         For i = 0 To upperBevelsCount - 1
            Call At3dPrototypes.At3d_Edit_Set_Bevel(0, i, upperBevelsWidth(i), upperBevelsHeight(i))
         Next
      End If
   End Sub

   Public Sub EditGetLowerBevels()
      Dim retcod As Integer
      ' Same as the upper-bevel read, but for side 1 into the lower arrays.
      retcod = At3dPrototypes.At3d_Edit_Get_Bevel_Count(1)
      If retcod > -1 Then
         lowerBevelsCount = retcod
         If (retcod > 0) Then
            If (retcod > BEVELS_ARRAY_TOTAL) Then
               retcod = BEVELS_ARRAY_TOTAL
               lowerBevelsCount = BEVELS_ARRAY_TOTAL
            End If
            Dim i As Integer
            For i = 0 To retcod - 1
               Call At3dPrototypes.At3d_Edit_Get_Bevel(1, i, lowerBevelsWidth(i), lowerBevelsHeight(i))
            Next
         End If
      End If

   End Sub

   Public Sub EditSetLowerBevels()
      Dim i As Integer
      Dim k As Integer
      ' Same replace-all rule as the upper set, applied to side 1.
      If (lowerBevelsCount > 0) Then
         k = At3dPrototypes.At3d_Edit_Get_Bevel_Count(1)
         If (k > 0) Then
            Call At3dPrototypes.At3d_Edit_Clear_Bevels(1)
         End If
         For i = 0 To lowerBevelsCount - 1
            Call At3dPrototypes.At3d_Edit_Set_Bevel(1, i, lowerBevelsWidth(i), lowerBevelsHeight(i))
         Next
      End If
   End Sub

   Public Sub ApplyBevels1()

      ' Fixed five-step upper profile; the i-th width pairs with the i-th height when
      ' EditSetUpperBevels sends them.
      upperBevelsCount = 5


      upperBevelsWidth(0) = 0.0
      upperBevelsWidth(1) = 0.003
      upperBevelsWidth(2) = 0.003
      upperBevelsWidth(3) = 0.003
      upperBevelsWidth(4) = 0.0

      upperBevelsHeight(0) = 0.05
      upperBevelsHeight(1) = 0.003
      upperBevelsHeight(2) = 0.0
      upperBevelsHeight(3) = -0.003
      upperBevelsHeight(4) = -0.006

      ' Flag 120 is raised only around the extrude; both branches below set it back to 0.
      Call At3dPrototypes.At3d_WriteFlag(120, 1)
      Dim retcod As Integer
      retcod = At3dPrototypes.At3d_Extrude_Mouse()

      If retcod <> 0 Then
         ' With Option Strict Off the comparison becomes -1 or 0, so this is nonzero when
         ' bevelSetsFlag has any bit set and textName starts with a nonzero value.
         If ((bevelSetsFlag And (textName(0) > 0)) <> 0) Then
            Call At3dPrototypes.At3d_Edit_Select_Bevel_Set(textName(0))
         End If
         'Set upper bevels from the array
         Call EditSetUpperBevels()
         'Clear the lower bevels
         Call At3dPrototypes.At3d_Edit_Clear_Bevels(1)
         'Set the extrude flags from here
         Call At3dPrototypes.At3d_Edit_Set_Extrude_Flag(0, 1)
         Call At3dPrototypes.At3d_Edit_Set_Extrude_Flag(1, 1)
         Call At3dPrototypes.At3d_Edit_Set_Extrude_Flag(2, 1)
         'write color flag
         Call At3dPrototypes.At3d_Edit_Set_Extrude_Flag(3, 0)
         Call At3dPrototypes.At3d_WriteFlag(120, 0)

         Call At3dPrototypes.At3d_Edit_Extrude_Now()

      Else
         Call At3dPrototypes.At3d_WriteFlag(120, 0)
      End If

   End Sub

End Class

''' <summary>
''' Binds managed names to the exported functions of at3dx.dll through Declare statements, and
''' defines the Integer enumerations whose members are passed to those functions as type codes,
''' flags, indexes and modes. The module has no fields, so all state lives inside the native library
''' between calls, including loaded layers, camera settings, library flags and edit sessions. Names
''' and text cross as the address of a Byte, or of a UInt16 for Unicode text. Bulk data crosses as
''' the address of the first element of a Single, Double or Integer array, usually with a count.
''' Results come back either as the Integer return value or through ByRef arguments. Several groups
''' are named as bracketed steps: a Start with a matching Stop, or an operation followed by Okay or
''' Cancel.
''' </summary>
Public Module At3dPrototypes
' Start, Stop, Show and Hide
Public Declare Function At3d_Start Lib "at3dx.dll" () As Integer
''' <summary>
''' Declare statements with no charset or calling-convention keyword use the Winapi calling
''' convention and the Ansi charset. The charset never matters here because no parameter is a
''' String. The DLL is loaded and each export resolved on first call, so a missing at3dx.dll
''' surfaces as an exception at that first call, not when the module is loaded.
''' </summary>
Public Declare Function At3d_Stop Lib "at3dx.dll" () As Integer
''' <summary>
''' Declared as a Sub, so unlike At3d_Start and At3d_Stop it gives the caller no Integer result to
''' inspect.
''' </summary>
Public Declare Sub At3d_ShowSecurity Lib "at3dx.dll" ()
''' <summary>
''' Show returns an Integer while At3d_Hide below is a Sub, so only the showing step reports
''' anything back to the caller.
''' </summary>
Public Declare Function At3d_Show Lib "at3dx.dll" () As Integer
Public Declare Sub At3d_Hide Lib "at3dx.dll" ()
' FormStyle - Always On Top On or Off
Public Declare Sub At3d_FormStyle Lib "at3dx.dll" (ByVal onTopFlag As Integer)
' Size and Postion
Public Declare Function At3d_Size Lib "at3dx.dll" (ByVal width As Integer, ByVal height As Integer) As Integer
''' <summary>
''' Position and At3d_Size each take two Integers by value and return an Integer. Moving and
''' resizing the view are therefore two separate calls, each with its own result.
''' </summary>
Public Declare Function At3d_Position Lib "at3dx.dll" (ByVal left As Integer, ByVal top As Integer) As Integer
' UseWireframe
Public Declare Sub At3d_UseWireframe Lib "at3dx.dll" (ByVal type As Integer)
' PlaneIndicator
Public Declare Sub At3d_PlaneIndicator Lib "at3dx.dll" (ByVal showFlag As Integer)
' View Type
Public Declare Sub At3d_ViewType Lib "at3dx.dll" (ByVal parallelFlag As Integer)
' SetParent
Public Declare Function At3d_SetParent Lib "at3dx.dll" (ByVal hwnd As IntPtr) As Integer
' SetCaption
Public Declare Function At3d_SetCaption Lib "at3dx.dll" (ByRef name As Byte) As Integer
' Camera Control
Public Declare Function At3d_GetCameraViewPoint Lib "at3dx.dll" (ByRef xPtr As Double, ByRef yPtr As Double, ByRef zPtr As Double) As Integer
''' <summary>
''' The setter takes the three coordinates by value. The matching getter above takes them ByRef,
''' which is what lets the library write the current view point into the caller's three Double
''' variables.
''' </summary>
Public Declare Function At3d_SetCameraViewPoint Lib "at3dx.dll" (ByVal x As Double, ByVal y As Double, ByVal z As Double) As Integer
''' <summary>
''' The speed comes back through speedPtr, not through the return value. At3d_CameraFlags names the
''' rotate speeds 0 (CAMERA_ROTATE_SPEED_1) and 1 (CAMERA_ROTATE_SPEED_2).
''' </summary>
Public Declare Function At3d_GetCameraRotateSpeed Lib "at3dx.dll" (ByRef speedPtr As Integer) As Integer
''' <summary>
''' An At3d_CameraFlags member can be passed here without a cast, because converting an enum to its
''' underlying Integer is a widening conversion in Visual Basic. Turning an Integer read back from
''' the getter into the enum needs CType.
''' </summary>
Public Declare Function At3d_SetCameraRotateSpeed Lib "at3dx.dll" (ByVal speed As Integer) As Integer
''' <summary>
''' Declared as a Sub, so the three angles arrive only through the ByRef Double arguments and there
''' is no result code to test afterwards.
''' </summary>
Public Declare Sub At3d_GetCameraAngles Lib "at3dx.dll" (ByRef xAngle As Double, ByRef yAngle As Double, ByRef zAngle As Double)
''' <summary>
''' relativeFlag is a plain 32-bit Integer. A Visual Basic Boolean converts to -1 for True, not 1,
''' so pass an explicit integer instead of CInt of a Boolean whenever the library needs a particular
''' value.
''' </summary>
Public Declare Sub At3d_RotateCamera Lib "at3dx.dll" (ByVal relativeFlag As Integer, ByVal xAngle As Double, ByVal yAngle As Double, ByVal zAngle As Double)
''' <summary>
''' The initial distance has its own getter and setter. These are separate from the current distance
''' handled by At3d_GetCameraDistance and At3d_SetCameraDistance just below.
''' </summary>
Public Declare Function At3d_GetCameraInitialDistance Lib "at3dx.dll" (ByRef distancePtr As Double) As Integer
Public Declare Function At3d_SetCameraInitialDistance Lib "at3dx.dll" (ByVal distance As Double) As Integer
Public Declare Function At3d_GetCameraDistance Lib "at3dx.dll" (ByRef distancePtr As Double) As Integer
Public Declare Function At3d_SetCameraDistance Lib "at3dx.dll" (ByVal distance As Double) As Integer
''' <summary>
''' Zoom speed names are one-based but their values are zero-based: CAMERA_ZOOM_SPEED_1 is 0 and
''' CAMERA_ZOOM_SPEED_6 is 5. For example, a speed set with CAMERA_ZOOM_SPEED_3 arrives in speedPtr
''' as 2.
''' </summary>
Public Declare Function At3d_GetCameraZoomSpeed Lib "at3dx.dll" (ByRef speedPtr As Integer) As Integer
''' <summary>
''' This setter is separate from the library flag LIBFLAG_CAMERA_ZOOM_SPEED_AUTOMATIC (263), which
''' is reached through At3d_ReadFlag and At3d_WriteFlag.
''' </summary>
Public Declare Function At3d_SetCameraZoomSpeed Lib "at3dx.dll" (ByVal speed As Integer) As Integer
''' <summary>
''' ZoomIn, ZoomOut and ZoomReset take no arguments, so how far each one moves the camera is decided
''' entirely inside the library.
''' </summary>
Public Declare Sub At3d_ZoomIn Lib "at3dx.dll" ()
Public Declare Sub At3d_ZoomOut Lib "at3dx.dll" ()
Public Declare Sub At3d_ZoomReset Lib "at3dx.dll" ()
''' <summary>
''' The field of view is written through fieldOfViewvPtr, and the Integer return is a separate value
''' from it.
''' </summary>
Public Declare Function At3d_GetCameraFieldOfView Lib "at3dx.dll" (ByRef fieldOfViewvPtr As Double) As Integer
''' <summary>
''' Unlike the getter, the setter puts relativeFlag ahead of the single Double. This is the same
''' flag-then-values layout as At3d_RotateCamera and At3d_PanCamera.
''' </summary>
Public Declare Function At3d_SetCameraFieldOfView Lib "at3dx.dll" (ByVal relativeFlag As Integer, ByVal fieldOfView As Double) As Integer
' Camera Pan
Public Declare Sub At3d_GetCameraPan Lib "at3dx.dll" (ByRef xPan As Integer, ByRef zPan As Integer)
''' <summary>
''' Pan amounts are Integer here and in At3d_GetCameraPan, unlike the Double angles and distances
''' above, so a fractional pan cannot be expressed. relativeFlag again comes first, followed by the
''' x and z amounts.
''' </summary>
Public Declare Sub At3d_PanCamera Lib "at3dx.dll" (ByVal relativeFlag As Integer, ByVal xPan As Integer, ByVal zPan As Integer)
' Center X and Z
Public Declare Sub At3d_CenterX Lib "at3dx.dll" ()
Public Declare Sub At3d_CenterZ Lib "at3dx.dll" ()
' Paint Solid and Shaded
Public Declare Sub At3d_PaintSolid Lib "at3dx.dll" ()
''' <summary>
''' Solid and shaded painting are two argument-free entry points rather than one call with a mode
''' flag. At3d_OglRender holds a separate set of ten integer codes, 0 to 9.
''' </summary>
Public Declare Sub At3d_PaintShaded Lib "at3dx.dll" ()
' View Front, Back, Right, Left, Top and Bottom
Public Declare Sub At3d_ViewFront Lib "at3dx.dll" ()
''' <summary>
''' Each fixed view direction is its own argument-free Sub with no result, so switching to a view is
''' a single call with nothing to check afterwards.
''' </summary>
Public Declare Sub At3d_ViewBack Lib "at3dx.dll" ()
Public Declare Sub At3d_ViewRight Lib "at3dx.dll" ()
Public Declare Sub At3d_ViewLeft Lib "at3dx.dll" ()
Public Declare Sub At3d_ViewTop Lib "at3dx.dll" ()
Public Declare Sub At3d_ViewBottom Lib "at3dx.dll" ()
' DrawWireframe
Public Declare Sub At3d_DrawWireframe Lib "at3dx.dll" ()
' Read and BufferRead
Public Declare Function At3d_Read Lib "at3dx.dll" (ByVal type As Integer, ByRef name As Byte, ByVal scaleFactor As Double) As Integer
''' <summary>
''' Reads from memory instead of from a file. The library gets only the address of the first byte
''' plus bufferSize, so bufferSize must not exceed the length of the caller's array. type is an
''' Integer, so an At3d_InType member passes without a cast.
''' </summary>
Public Declare Function At3d_BufferRead Lib "at3dx.dll" (ByVal type As Integer, ByVal scaleFactor As Double, ByRef bufferPtr As Byte, ByVal bufferSize As Integer) As Integer
' Write, PreBufferWrite and BufferWrite
Public Declare Sub At3d_Write Lib "at3dx.dll" (ByVal type As Integer, ByRef name As Byte, ByVal scaleFactor As Double)
''' <summary>
''' Takes only the type and returns an Integer, whereas At3d_Write and At3d_BufferWrite are Subs
''' with no result at all.
''' </summary>
Public Declare Function At3d_PreBufferWrite Lib "at3dx.dll" (ByVal type As Integer) As Integer
''' <summary>
''' The caller owns the byte array. Only the address of its first element and bufferSize reach the
''' library, so the array must hold at least bufferSize bytes. scaleFactor travels by value beside
''' them as a Double.
''' </summary>
Public Declare Sub At3d_BufferWrite Lib "at3dx.dll" (ByVal type As Integer, ByVal scaleFactor As Double, ByRef bufferPtr As Byte, ByVal bufferSize As Integer)
''' <summary>
''' Every name or text parameter in this module is ByRef Byte, except the UInt16 text of
''' At3d_TTF_Unicode_To_3D. Callers therefore encode strings into bytes themselves and choose the
''' encoding.
''' </summary>
Public Declare Sub At3d_BufferName Lib "at3dx.dll" (ByRef name As Byte)
' Material Files
Public Declare Function At3d_GetMtlSize Lib "at3dx.dll" () As Integer
''' <summary>
''' Only the address of the first byte and bufferSize reach the library. At3d_GetMtlSize above takes
''' no arguments and returns its value as an Integer.
''' </summary>
Public Declare Sub At3d_SetMtlBuffer Lib "at3dx.dll" (ByRef bufferPtr As Byte, ByVal bufferSize As Integer)
' Secret Output
Public Declare Sub At3d_WriteDXF_3DAs2D Lib "at3dx.dll" (ByRef name As Byte, ByVal scaleFactor As Double)
' Clear
Public Declare Sub At3d_Clear Lib "at3dx.dll" ()
' Lib Flag Read/Write
Public Declare Function At3d_ReadFlag Lib "at3dx.dll" (ByVal flagType As Integer) As Integer
''' <summary>
''' flagType widens from any At3d_LibFlag member; for example, LIBFLAG_USE_OPENGL arrives as 78.
''' flagValue is a bare Integer, so an on/off setting taken from a Boolean arrives as -1 for True
''' unless it is converted explicitly first.
''' </summary>
Public Declare Function At3d_WriteFlag Lib "at3dx.dll" (ByVal flagType As Integer, ByVal flagValue As Integer) As Integer
' CheckName
Public Declare Function At3d_CheckName Lib "at3dx.dll" (ByRef name As Byte) As Integer
' Change Layer Name
Public Declare Function At3d_ChangeLayerName Lib "at3dx.dll" (ByRef oldName As Byte, ByRef newName As Byte) As Integer
' Layer Count and List
Public Declare Function At3d_LayerCount Lib "at3dx.dll" () As Integer
''' <summary>
''' Walks layers by integer index, but the name is written into a caller-supplied byte array. No
''' length is passed with that array, so the library cannot know how many bytes it holds.
''' </summary>
Public Declare Function At3d_GetNextLayer Lib "at3dx.dll" (ByVal layer As Integer, ByRef layerName As Byte) As Integer
' Create and Delete Layer
Public Declare Function At3d_CreateLayer Lib "at3dx.dll" (ByRef layerName As Byte) As Integer
''' <summary>
''' Layers are addressed by name bytes here and in most of the per-layer calls below, not by the
''' index that At3d_GetNextLayer uses.
''' </summary>
Public Declare Function At3d_DeleteLayer Lib "at3dx.dll" (ByRef layerName As Byte) As Integer
' Set Layer Transform
Public Declare Function At3d_SetLayerTransform Lib "at3dx.dll" (ByRef layerName As Byte, ByRef arrayPtr As Single) As Integer
' Set Layer Output Flag
Public Declare Function At3d_GetLayerOutputFlag Lib "at3dx.dll" (ByRef layerName As Byte) As Integer
''' <summary>
''' The setter is a Sub, so only At3d_GetLayerOutputFlag reports anything back. flag is an Integer,
''' not a Boolean.
''' </summary>
Public Declare Sub At3d_SetLayerOutputFlag Lib "at3dx.dll" (ByRef layerName As Byte, ByVal flag As Integer)
' Vertex Read/Write
Public Declare Function At3d_VertexCount Lib "at3dx.dll" (ByRef layerName As Byte) As Integer
''' <summary>
''' position picks one vertex, and the library writes that vertex's Double components starting at
''' arrayPtr. The number of components per vertex is fixed by the library, not by this declaration,
''' so pass the first element of an array with room for all of them.
''' </summary>
Public Declare Function At3d_GetVertex Lib "at3dx.dll" (ByVal position As Integer, ByRef layerName As Byte, ByRef arrayPtr As Double) As Integer
''' <summary>
''' Reads count vertices into one contiguous Double array. The library sees only the first element's
''' address, so the array must be at least count times the per-vertex component count long.
''' At3d_VertexCount above returns an Integer for the same layerName.
''' </summary>
Public Declare Function At3d_GetAllVertices Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer, ByRef arrayPtr As Double) As Integer
''' <summary>
''' The Float variants take Single components (4 bytes each) instead of Double (8 bytes). This
''' halves the buffer size at the cost of precision.
''' </summary>
Public Declare Function At3d_GetFloatVertex Lib "at3dx.dll" (ByVal position As Integer, ByRef layerName As Byte, ByRef arrayFloatPtr As Single) As Integer
Public Declare Function At3d_GetAllFloatVertices Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer, ByRef arrayFloatPtr As Single) As Integer
''' <summary>
''' Only a name and a count cross here, with no array, so whatever this prepares is held inside the
''' library. The Set calls below are the ones that hand over vertex data.
''' </summary>
Public Declare Function At3d_AllocVertexs Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer) As Integer
''' <summary>
''' Mirror of At3d_GetVertex with the same ByRef Double address, but here the library reads the
''' components from that address instead of writing them.
''' </summary>
Public Declare Function At3d_SetVertex Lib "at3dx.dll" (ByVal position As Integer, ByRef layerName As Byte, ByRef arrayPtr As Double) As Integer
''' <summary>
''' Writes count vertices from one contiguous array, so the sizing rule of At3d_GetAllVertices
''' applies to the caller's source array.
''' </summary>
Public Declare Function At3d_SetAllVertices Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer, ByRef arrayPtr As Double) As Integer
Public Declare Function At3d_SetFloatVertex Lib "at3dx.dll" (ByVal position As Integer, ByRef layerName As Byte, ByRef arrayFloatPtr As Single) As Integer
Public Declare Function At3d_SetAllFloatVertices Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer, ByRef arrayFloatPtr As Single) As Integer
' Face Read/Write
Public Declare Function At3d_FaceCount Lib "at3dx.dll" (ByRef layerName As Byte) As Integer
''' <summary>
''' Face data travel as 32-bit Integer arrays rather than floating-point values like the vertex
''' data, so face buffers are declared As Integer.
''' </summary>
Public Declare Function At3d_GetFace Lib "at3dx.dll" (ByVal position As Integer, ByRef layerName As Byte, ByRef arrayPtr As Integer) As Integer
''' <summary>
''' Uses the same count plus first-element pattern as the vertex calls. The caller's Integer array
''' must cover count faces times the number of values the library uses per face.
''' </summary>
Public Declare Function At3d_GetAllFaces Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer, ByRef arrayPtr As Integer) As Integer
''' <summary>
''' Like At3d_AllocVertexs, only a name and a count cross here.
''' </summary>
Public Declare Function At3d_AllocFaces Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer) As Integer
Public Declare Function At3d_SetFace Lib "at3dx.dll" (ByVal position As Integer, ByRef layerName As Byte, ByRef arrayPtr As Integer) As Integer
Public Declare Function At3d_SetAllFaces Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer, ByRef arrayPtr As Integer) As Integer
' UV
Public Declare Function At3d_UVPresent Lib "at3dx.dll" (ByRef layerName As Byte) As Integer
''' <summary>
''' UV values are Single only. Unlike vertices, this group has no Double variant.
''' </summary>
Public Declare Function At3d_GetUV_Face Lib "at3dx.dll" (ByVal position As Integer, ByRef layerName As Byte, ByRef arrayPtr As Single) As Integer
Public Declare Function At3d_GetUV_AllFaces Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer, ByRef arrayPtr As Single) As Integer
Public Declare Function At3d_SetUV_Face Lib "at3dx.dll" (ByVal position As Integer, ByRef layerName As Byte, ByRef arrayPtr As Single) As Integer
Public Declare Function At3d_SetUV_AllFaces Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer, ByRef arrayPtr As Single) As Integer
' Vertex Normals
Public Declare Function At3d_VertNormPresent Lib "at3dx.dll" (ByRef layerName As Byte) As Integer
''' <summary>
''' Calculates for one layer and takes no angle. At3d_CalculateVertNorm further down adds a
''' smoothingAngle Double for the same layer name.
''' </summary>
Public Declare Sub At3d_VertNormCalculate Lib "at3dx.dll" (ByRef layerName As Byte)
''' <summary>
''' The All variants take no layer name and cover every layer in one argument-free call, instead of
''' one call per name.
''' </summary>
Public Declare Sub At3d_VertNormAllCalculate Lib "at3dx.dll" ()
Public Declare Sub At3d_VertNormErase Lib "at3dx.dll" (ByRef layerName As Byte)
Public Declare Sub At3d_VertNormAllErase Lib "at3dx.dll" ()
''' <summary>
''' flipFlag is passed with every normal read and write rather than set once, so each call states
''' its own flip choice.
''' </summary>
Public Declare Function At3d_GetVertNorm_Face Lib "at3dx.dll" (ByVal position As Integer, ByRef layerName As Byte, ByRef arrayPtr As Single, ByVal flipFlag As Integer) As Integer
Public Declare Function At3d_GetVertNorm_AllFaces Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer, ByRef arrayPtr As Single, ByVal flipFlag As Integer) As Integer
Public Declare Function At3d_SetVertNorm_Face Lib "at3dx.dll" (ByVal position As Integer, ByRef layerName As Byte, ByRef arrayPtr As Single, ByVal flipFlag As Integer) As Integer
Public Declare Function At3d_SetVertNorm_AllFaces Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer, ByRef arrayPtr As Single, ByVal flipFlag As Integer) As Integer
''' <summary>
''' Surface normals can only be read. This module declares getters for them but, unlike vertex
''' normals, no setters.
''' </summary>
Public Declare Function At3d_GetSurfNorm_Face Lib "at3dx.dll" (ByVal position As Integer, ByRef layerName As Byte, ByRef arrayPtr As Single, ByVal flipFlag As Integer) As Integer
Public Declare Function At3d_GetSurfNorm_AllFaces Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer, ByRef arrayPtr As Single, ByVal flipFlag As Integer) As Integer
' 2D Data Read/Write
Public Declare Function At3d_2DVertexCount Lib "at3dx.dll" (ByRef layerName As Byte) As Integer
''' <summary>
''' The 2D group repeats the shape of the vertex calls under a 2D prefix: position or count, Double
''' or Single arrays, and Alloc and Set entry points, with its own counts from At3d_2DVertexCount.
''' </summary>
Public Declare Function At3d_2DGetVertex Lib "at3dx.dll" (ByVal position As Integer, ByRef layerName As Byte, ByRef arrayPtr As Double) As Integer
Public Declare Function At3d_2DGetAllVertices Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer, ByRef arrayPtr As Double) As Integer
Public Declare Function At3d_2DGetFloatVertex Lib "at3dx.dll" (ByVal position As Integer, ByRef layerName As Byte, ByRef arrayFloatPtr As Single) As Integer
Public Declare Function At3d_2DGetAllFloatVertices Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer, ByRef arrayFloatPtr As Single) As Integer
Public Declare Function At3d_2DAllocVertexs Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer) As Integer
Public Declare Function At3d_2DSetVertex Lib "at3dx.dll" (ByVal position As Integer, ByRef layerName As Byte, ByRef arrayPtr As Double) As Integer
Public Declare Function At3d_2DSetAllVertices Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer, ByRef arrayPtr As Double) As Integer
Public Declare Function At3d_2DSetFloatVertex Lib "at3dx.dll" (ByVal position As Integer, ByRef layerName As Byte, ByRef arrayFloatPtr As Single) As Integer
Public Declare Function At3d_2DSetAllFloatVertices Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer, ByRef arrayFloatPtr As Single) As Integer
' 2D Data Edge Read/Write
Public Declare Function At3d_2DEdgeCount Lib "at3dx.dll" (ByRef layerName As Byte) As Integer
''' <summary>
''' Edges, like faces, are read and written as Integer arrays rather than floating-point values.
''' </summary>
Public Declare Function At3d_2DGetEdge Lib "at3dx.dll" (ByVal position As Integer, ByRef layerName As Byte, ByRef arrayPtr As Integer) As Integer
Public Declare Function At3d_2DGetAllEdges Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer, ByRef arrayPtr As Integer) As Integer
Public Declare Function At3d_2DAllocEdges Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer) As Integer
Public Declare Function At3d_2DSetEdge Lib "at3dx.dll" (ByVal position As Integer, ByRef layerName As Byte, ByRef arrayPtr As Integer) As Integer
Public Declare Function At3d_2DSetAllEdges Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer, ByRef arrayPtr As Integer) As Integer
' Cloud Data Read/Write
Public Declare Function At3d_CloudVertexCount Lib "at3dx.dll" (ByRef layerName As Byte) As Integer
''' <summary>
''' Point cloud vertices follow the same position or count and Double or Single layout as the 3D and
''' 2D vertex groups, with their own count from At3d_CloudVertexCount.
''' </summary>
Public Declare Function At3d_CloudGetVertex Lib "at3dx.dll" (ByVal position As Integer, ByRef layerName As Byte, ByRef arrayPtr As Double) As Integer
Public Declare Function At3d_CloudGetAllVertices Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer, ByRef arrayPtr As Double) As Integer
Public Declare Function At3d_CloudGetFloatVertex Lib "at3dx.dll" (ByVal position As Integer, ByRef layerName As Byte, ByRef arrayFloatPtr As Single) As Integer
Public Declare Function At3d_CloudGetAllFloatVertices Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer, ByRef arrayFloatPtr As Single) As Integer
Public Declare Function At3d_CloudAllocVertexs Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer) As Integer
Public Declare Function At3d_CloudSetVertex Lib "at3dx.dll" (ByVal position As Integer, ByRef layerName As Byte, ByRef arrayPtr As Double) As Integer
Public Declare Function At3d_CloudSetAllVertices Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer, ByRef arrayPtr As Double) As Integer
Public Declare Function At3d_CloudSetFloatVertex Lib "at3dx.dll" (ByVal position As Integer, ByRef layerName As Byte, ByRef arrayFloatPtr As Single) As Integer
Public Declare Function At3d_CloudSetAllFloatVertices Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer, ByRef arrayFloatPtr As Single) As Integer
' FaceColor
Public Declare Sub At3d_MarkObjectFaceColor Lib "at3dx.dll" ()
''' <summary>
''' At3d_MarkObjectFaceColor above takes no arguments, while this variant names a single layer.
''' </summary>
Public Declare Sub At3d_MarkFaceColor Lib "at3dx.dll" (ByRef layerName As Byte)
''' <summary>
''' Face colors are written into a Single array at arrayPtr. The number of Singles per face is set
''' by the library, so size the array for it.
''' </summary>
Public Declare Function At3d_GetFaceColor Lib "at3dx.dll" (ByVal position As Integer, ByRef layerName As Byte, ByRef arrayPtr As Single) As Integer
Public Declare Function At3d_GetAllFaceColors Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer, ByRef arrayPtr As Single) As Integer
Public Declare Function At3d_SetFaceColor Lib "at3dx.dll" (ByVal position As Integer, ByRef layerName As Byte, ByRef arrayPtr As Single) As Integer
Public Declare Function At3d_SetAllFaceColors Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer, ByRef arrayPtr As Single) As Integer
Public Declare Sub At3d_DivideFaceColors Lib "at3dx.dll" (ByRef layerName As Byte)
' LayerPointers
Public Declare Function At3d_SetFaceLayerPointer Lib "at3dx.dll" (ByVal position As Integer, ByRef layerName As Byte, ByVal layerPtr As Integer) As Integer
Public Declare Function At3d_SetAllFaceLayerPointers Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer, ByRef arrayPtr As Integer) As Integer
Public Declare Sub At3d_DivideFaceLayerPointers Lib "at3dx.dll" (ByRef layerName As Byte)
' TransferDone
Public Declare Sub At3d_TransferDone Lib "at3dx.dll" ()
' QuadFace
Public Declare Sub At3d_MakeQuads Lib "at3dx.dll" ()
''' <summary>
''' MakeQuads and DeleteQuads are argument-free Subs, so they return nothing to check.
''' </summary>
Public Declare Sub At3d_DeleteQuads Lib "at3dx.dll" ()
' Align
Public Declare Sub At3d_AlignActivate Lib "at3dx.dll" ()
''' <summary>
''' Of the align calls, only AlignSelectLayer and AlignDoLayerFlip take a layer name, and only
''' AlignDoLayerFlip returns an Integer.
''' </summary>
Public Declare Sub At3d_AlignPresetNormals Lib "at3dx.dll" ()
Public Declare Sub At3d_AlignShowAll Lib "at3dx.dll" ()
Public Declare Sub At3d_AlignFlipOne Lib "at3dx.dll" ()
Public Declare Sub At3d_AlignSelectLayer Lib "at3dx.dll" (ByRef layerName As Byte)
Public Declare Function At3d_AlignDoLayerFlip Lib "at3dx.dll" (ByRef layerName As Byte) As Integer
' Misc Edits
Public Declare Sub At3d_EditDefaultRotations Lib "at3dx.dll" ()
' TTF
Public Declare Sub At3d_TTF_SetFaceName Lib "at3dx.dll" (ByRef faceName As Byte)
''' <summary>
''' The font face name and the font path are separate byte strings, each set by a Sub that returns
''' nothing.
''' </summary>
Public Declare Sub At3d_TTF_SetFontPath Lib "at3dx.dll" (ByRef path As Byte)
Public Declare Sub At3d_TTF_SetHeight Lib "at3dx.dll" (ByVal height As Double)
Public Declare Sub At3d_TTF_SetDepth Lib "at3dx.dll" (ByVal depth As Double)
''' <summary>
''' Height, depth and border are Doubles passed by value, each set by its own call with no result.
''' </summary>
Public Declare Sub At3d_TTF_SetBorder Lib "at3dx.dll" (ByVal border As Double)
''' <summary>
''' Takes only the text, so any size, style or font choice must already be held by the library.
''' Examples are the TTF setters above or flags such as LIBFLAG_TT_BOLD (53).
''' </summary>
Public Declare Function At3d_TTF_To3D Lib "at3dx.dll" (ByRef text As Byte) As Integer
''' <summary>
''' UInt16 elements are UTF-16 code units, the same 16-bit units a .NET String stores, so text can
''' be handed over unit by unit without re-encoding. At3d_TTF_To3D above takes bytes instead.
''' </summary>
Public Declare Function At3d_TTF_Unicode_To_3D Lib "at3dx.dll" (ByRef text As UInt16) As Integer
' SetDxfFontName
Public Declare Sub At3d_SetDxfFontName Lib "at3dx.dll" (ByRef fontName As Byte)
' Merge Vertices
Public Declare Sub At3d_MergeVertices Lib "at3dx.dll" (ByVal flag As Integer, ByVal distance() As Double)
' Merge Objects
Public Declare Sub At3d_MergeObjects Lib "at3dx.dll" (ByVal flag As Integer)
' Materials
Public Declare Function At3d_GetDefaultMaterial_I1 Lib "at3dx.dll" (ByVal flagType As Integer, ByRef valuePtr As Integer) As Integer
''' <summary>
''' The _I1, _F1 and _F3 suffixes follow the value parameter: one Integer, one Single, or a Single
''' passed ByRef as an array address. The At3d_MatFlag prefixes use the same suffixes; for example,
''' MATFLAG_F3_DIFFUSE (3) sits with the _F3 calls and MATFLAG_F1_SHININESS (8) with _F1.
''' </summary>
Public Declare Function At3d_GetDefaultMaterial_F1 Lib "at3dx.dll" (ByVal flagType As Integer, ByRef valuePtr As Single) As Integer
Public Declare Function At3d_GetDefaultMaterial_F3 Lib "at3dx.dll" (ByVal flagType As Integer, ByRef arrayPtr As Single) As Integer
''' <summary>
''' The single-value setters take their value by value. The _F3 setter keeps ByRef because it passes
''' an array address.
''' </summary>
Public Declare Function At3d_SetDefaultMaterial_I1 Lib "at3dx.dll" (ByVal flagType As Integer, ByVal flagValue As Integer) As Integer
Public Declare Function At3d_SetDefaultMaterial_F1 Lib "at3dx.dll" (ByVal flagType As Integer, ByVal flagValue As Single) As Integer
''' <summary>
''' For an F3 flag, the caller's Single array must hold every component the library reads from
''' arrayPtr.
''' </summary>
Public Declare Function At3d_SetDefaultMaterial_F3 Lib "at3dx.dll" (ByVal flagType As Integer, ByRef arrayPtr As Single) As Integer
''' <summary>
''' The per-layer material calls put layerName first and otherwise match the default-material calls
''' above. The MATFLAG_I1_ codes are 100 to 106, a range separate from the float codes 0 to 15.
''' </summary>
Public Declare Function At3d_GetMaterial_I1 Lib "at3dx.dll" (ByRef layerName As Byte, ByVal flagType As Integer, ByRef valuePtr As Integer) As Integer
Public Declare Function At3d_SetMaterial_I1 Lib "at3dx.dll" (ByRef layerName As Byte, ByVal flagType As Integer, ByVal flagValue As Integer) As Integer
Public Declare Function At3d_GetMaterial_F1 Lib "at3dx.dll" (ByRef layerName As Byte, ByVal flagType As Integer, ByRef valuePtr As Single) As Integer
Public Declare Function At3d_SetMaterial_F1 Lib "at3dx.dll" (ByRef layerName As Byte, ByVal flagType As Integer, ByVal flagValue As Single) As Integer
Public Declare Function At3d_GetMaterial_F3 Lib "at3dx.dll" (ByRef layerName As Byte, ByVal flagType As Integer, ByRef arrayPtr As Single) As Integer
Public Declare Function At3d_SetMaterial_F3 Lib "at3dx.dll" (ByRef layerName As Byte, ByVal flagType As Integer, ByRef arrayPtr As Single) As Integer
' Texture Names
Public Declare Function At3d_GetTextureName Lib "at3dx.dll" (ByRef layerName As Byte, ByRef textureName As Byte) As Integer
''' <summary>
''' The texture name goes in as bytes. The getter above writes the name into a caller array without
''' any length, as At3d_GetNextLayer does with layer names.
''' </summary>
Public Declare Function At3d_SetTextureName Lib "at3dx.dll" (ByRef layerName As Byte, ByRef textureName As Byte) As Integer
' Mask Names
Public Declare Function At3d_GetMaskName Lib "at3dx.dll" (ByRef layerName As Byte, ByRef maskName As Byte) As Integer
''' <summary>
''' Mask names use the same shape as texture names: two byte addresses, for the layer and for the
''' name.
''' </summary>
Public Declare Function At3d_SetMaskName Lib "at3dx.dll" (ByRef layerName As Byte, ByRef maskName As Byte) As Integer
' Relocate Textures
Public Declare Function At3d_Relocate_Textures Lib "at3dx.dll" (ByRef path As Byte, ByVal overwriteFlag As Integer, ByVal typeFlag As Integer) As Integer
' OpenGL
Public Declare Sub At3d_OglLightsMaterials Lib "at3dx.dll" ()
''' <summary>
''' RenderOpenGLScene and OglLightsMaterials above take no arguments. LIBFLAG_OGL_RENDER (79) and
''' the At3d_OglRender codes 0 to 9 are the integer values in this module whose names tie them to
''' OpenGL drawing.
''' </summary>
Public Declare Sub At3d_RenderOpenGLScene Lib "at3dx.dll" ()
' Tri-Quad Angle
Public Declare Sub At3d_SetTriQuadAngle Lib "at3dx.dll" (ByVal angle As Double)
''' <summary>
''' Two angles are set by separate calls, both as Doubles by value: one general, and one for edges.
''' </summary>
Public Declare Sub At3d_SetTriQuadEdgeAngle Lib "at3dx.dll" (ByVal angle As Double)
' Object Rotate, Scale and Move - Get
Public Declare Sub At3d_GetObjectMinMax Lib "at3dx.dll" (ByRef arrayPtr As Double)
''' <summary>
''' Get and Set object center share the same ByRef Double signature, and only the name gives the
''' direction. The getter writes into the caller's array, while the setter reads from it.
''' </summary>
Public Declare Sub At3d_GetObjectCenter Lib "at3dx.dll" (ByRef arrayPtr As Double)
Public Declare Sub At3d_SetObjectCenter Lib "at3dx.dll" (ByRef arrayPtr As Double)
''' <summary>
''' ScaleObject also takes its factors through a Double array address rather than as separate
''' values.
''' </summary>
Public Declare Sub At3d_ScaleObject Lib "at3dx.dll" (ByRef arrayPtr As Double)
' Object Rotate, Scale and Move - Do
Public Declare Sub At3d_SetObject_Min000 Lib "at3dx.dll" ()
''' <summary>
''' The only placement call in this group that takes data; At3d_SetObject_Min000 and
''' At3d_SetObject_XYCenter_Z0 take nothing.
''' </summary>
Public Declare Sub At3d_SetObject_MinXYZ Lib "at3dx.dll" (ByRef arrayPtr As Double)
Public Declare Sub At3d_SetObject_XYCenter_Z0 Lib "at3dx.dll" ()
''' <summary>
''' Mirroring is one argument-free Sub per axis, with no result.
''' </summary>
Public Declare Sub At3d_MirrorObjectX Lib "at3dx.dll" ()
Public Declare Sub At3d_MirrorObjectY Lib "at3dx.dll" ()
Public Declare Sub At3d_MirrorObjectZ Lib "at3dx.dll" ()
''' <summary>
''' Each axis has minus 90, plus 90 and 180 entry points, nine in all. At3d_RotateObjectXYZ below
''' takes no angles in its own signature.
''' </summary>
Public Declare Sub At3d_RotateObjectX_90Minus Lib "at3dx.dll" ()
Public Declare Sub At3d_RotateObjectX_90Plus Lib "at3dx.dll" ()
Public Declare Sub At3d_RotateObjectX_180 Lib "at3dx.dll" ()
Public Declare Sub At3d_RotateObjectY_90Minus Lib "at3dx.dll" ()
Public Declare Sub At3d_RotateObjectY_90Plus Lib "at3dx.dll" ()
Public Declare Sub At3d_RotateObjectY_180 Lib "at3dx.dll" ()
Public Declare Sub At3d_RotateObjectZ_90Minus Lib "at3dx.dll" ()
Public Declare Sub At3d_RotateObjectZ_90Plus Lib "at3dx.dll" ()
Public Declare Sub At3d_RotateObjectZ_180 Lib "at3dx.dll" ()
Public Declare Sub At3d_RotateObjectXYZ Lib "at3dx.dll" ()
Public Declare Sub At3d_ZeroAll_Z Lib "at3dx.dll" ()
' Get or Set ColorMap
Public Declare Function At3d_GetColorMap Lib "at3dx.dll" (ByVal index As Integer, ByRef arrayPtr As Single) As Integer
''' <summary>
''' index widens from an At3d_CMap member, whose values run from 0 up to 318
''' (CMAP_OGL_MODIFY_QUADS_PICK_POINT). The color itself is read from a Single array at arrayPtr.
''' </summary>
Public Declare Function At3d_SetColorMap Lib "at3dx.dll" (ByVal index As Integer, ByRef arrayPtr As Single) As Integer
' Get or Set DEM ColorMap and Draw Pen
Public Declare Function At3d_GetDemColorMap Lib "at3dx.dll" (ByVal index As Integer, ByRef arrayPtr As Single) As Integer
''' <summary>
''' DEM color map indexes are named in At3d_DemCMap, which spans 0 to 255. That index space is
''' separate from the one At3d_CMap names.
''' </summary>
Public Declare Function At3d_SetDemColorMap Lib "at3dx.dll" (ByVal index As Integer, ByRef arrayPtr As Single) As Integer
''' <summary>
''' Returns the pen directly as the function result rather than through a ByRef argument. index is
''' named in At3d_DrawPen, 0 to 19.
''' </summary>
Public Declare Function At3d_GetDrawPen Lib "at3dx.dll" (ByVal index As Integer) As Integer
''' <summary>
''' dxfPen is an Integer by value assigned to the At3d_DrawPen slot given by index.
''' </summary>
Public Declare Function At3d_SetDrawPen Lib "at3dx.dll" (ByVal index As Integer, ByVal dxfPen As Integer) As Integer
' set products name
Public Declare Sub At3d_SetProducedByName Lib "at3dx.dll" (ByRef name As Byte)
' FindDxfPen
Public Declare Function At3d_FindDxfPen Lib "at3dx.dll" (ByVal red As Single, ByVal green As Single, ByVal blue As Single) As Integer
' Transfer From and To with Arrays
Public Declare Function At3d_TransferFrom_Start Lib "at3dx.dll" (ByVal typeFlag As Integer) As Integer
' Get UV_Array
Public Declare Function At3d_UV_Array_Count Lib "at3dx.dll" (ByRef layerName As Byte) As Integer
''' <summary>
''' Reads count UV entries as Single values into one contiguous array.
''' </summary>
Public Declare Function At3d_GetUV_Array Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer, ByRef arrayPtr As Single) As Integer
''' <summary>
''' The per-face data in the _Array_Face and _Array_AllFaces calls are Integer, not Single. They are
''' therefore read into an Integer array separate from the Single UV values.
''' </summary>
Public Declare Function At3d_GetUV_Array_Face Lib "at3dx.dll" (ByVal position As Integer, ByRef layerName As Byte, ByRef arrayPtr As Integer) As Integer
Public Declare Function At3d_GetUV_Array_AllFaces Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer, ByRef arrayPtr As Integer) As Integer
' Get Vertex Normal_Array
Public Declare Function At3d_VertNorm_Array_Count Lib "at3dx.dll" (ByRef layerName As Byte) As Integer
''' <summary>
''' flipFlag is also passed when reading the shared normal array, as it is with the per-face normal
''' calls above.
''' </summary>
Public Declare Function At3d_GetVertNorm_Array Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer, ByRef arrayPtr As Single, ByVal flipFlag As Integer) As Integer
Public Declare Function At3d_GetVertNorm_Array_Face Lib "at3dx.dll" (ByVal position As Integer, ByRef layerName As Byte, ByRef arrayPtr As Integer) As Integer
Public Declare Function At3d_GetVertNorm_Array_AllFaces Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer, ByRef arrayPtr As Integer) As Integer
' Get XYZ and UV_Array
Public Declare Function At3d_XYZ_UV_Array_Count Lib "at3dx.dll" (ByRef layerName As Byte) As Integer
''' <summary>
''' One position fills two outputs at once: coordinates as Double through xyzPtr and UV as Single
''' through uvPtr. The caller supplies two arrays.
''' </summary>
Public Declare Function At3d_GetXYZ_UV_Array Lib "at3dx.dll" (ByVal position As Integer, ByRef layerName As Byte, ByRef xyzPtr As Double, ByRef uvPtr As Single) As Integer
''' <summary>
''' The Float form makes both outputs Single, so both arrays the caller passes are Single.
''' </summary>
Public Declare Function At3d_GetFloatXYZ_UV_Array Lib "at3dx.dll" (ByVal position As Integer, ByRef layerName As Byte, ByRef xyzFloatPtr As Single, ByRef uvPtr As Single) As Integer
Public Declare Function At3d_GetXYZ_UV_Array_Face Lib "at3dx.dll" (ByVal position As Integer, ByRef layerName As Byte, ByRef arrayPtr As Integer) As Integer
Public Declare Function At3d_GetXYZ_UV_Array_AllFaces Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer, ByRef arrayPtr As Integer) As Integer
''' <summary>
''' Counterpart of At3d_TransferFrom_Start, whose typeFlag widens from At3d_TransferFromFlag
''' (TYPE_BASIC 0, TYPE_ARRAYS 1, TYPE_XYZ_UV 2). The _Array and XYZ_UV calls declared between the
''' two have names matching those members.
''' </summary>
Public Declare Sub At3d_TransferFrom_Stop Lib "at3dx.dll" ()
' SetDefaultLayerName
Public Declare Sub At3d_SetDefaultLayerName Lib "at3dx.dll" (ByRef name As Byte)
' SetPrimitiveCreaseAngle
Public Declare Sub At3d_SetPrimitiveCreaseAngle Lib "at3dx.dll" (ByVal type As Integer, ByVal creaseAngle As Single)
' Add or Cancel UV Coordinates
Public Declare Function At3d_Set_UV_Transform Lib "at3dx.dll" (ByRef layerName As Byte, ByRef centerPtr As Single, ByVal rotation As Single, ByRef scalePtr As Single, ByRef translationPtr As Single) As Integer
''' <summary>
''' type widens from At3d_TextureMapType: 0 planar, 1 cylindrical, 2 spherical.
''' </summary>
Public Declare Function At3d_Create_UV_Coordinates Lib "at3dx.dll" (ByRef layerName As Byte, ByVal type As Integer) As Integer
Public Declare Function At3d_Remove_UV_Coordinates Lib "at3dx.dll" (ByRef layerName As Byte) As Integer
''' <summary>
''' Takes no arguments and returns nothing, so any choices made in it stay inside the library.
''' </summary>
Public Declare Sub At3d_Create_UV_Dialog Lib "at3dx.dll" ()
' Divide Triangles
Public Declare Sub At3d_DivideTriangles Lib "at3dx.dll" (ByRef layerName As Byte, ByVal typeFlag As Integer)
' Mesh To DEM
Public Declare Function At3d_GetDemSize Lib "at3dx.dll" (ByRef columns As Integer, ByRef rows As Integer) As Integer
''' <summary>
''' Spacing comes back as two Doubles through ByRef, while At3d_GetDemSize above reports columns and
''' rows as Integers.
''' </summary>
Public Declare Function At3d_GetDemSpacing Lib "at3dx.dll" (ByRef xSpacing As Double, ByRef ySpacing As Double) As Integer
Public Declare Function At3d_GetDemMinMax Lib "at3dx.dll" (ByRef minHeight As Double, ByRef maxHeight As Double) As Integer
''' <summary>
''' Bits per pixel, width and height all go in by value as Integers.
''' </summary>
Public Declare Function At3d_CreateDemBitmap Lib "at3dx.dll" (ByVal bitsPerPixel As Integer, ByVal width As Integer, ByVal height As Integer) As Integer
''' <summary>
''' Takes no handle, so it acts on the bitmap the library keeps itself, the one At3d_CreateDemBitmap
''' makes.
''' </summary>
Public Declare Sub At3d_DeleteDemBitmap Lib "at3dx.dll" ()
''' <summary>
''' wdwHandle is an IntPtr, so it is pointer-sized in both 32-bit and 64-bit processes. The offsets
''' are plain Integers.
''' </summary>
Public Declare Function At3d_GetDemClip Lib "at3dx.dll" (ByVal wdwHandle As IntPtr, ByVal xOffset As Integer, ByVal yOffset As Integer) As Integer
''' <summary>
''' height comes back as a Single through the ByRef argument, for one Integer grid position x, y.
''' </summary>
Public Declare Function At3d_GetDemHeight Lib "at3dx.dll" (ByVal x As Integer, ByVal y As Integer, ByRef height As Single) As Integer
' CNT Write
Public Declare Sub At3d_WriteDemContourMap Lib "at3dx.dll" (ByRef name As Byte, ByVal seaLevelFlag As Integer, ByVal belowFactor As Single, ByVal aboveFactor As Single)
' Get Vertex Color
Public Declare Function At3d_VertColorPresent Lib "at3dx.dll" (ByRef layerName As Byte) As Integer
''' <summary>
''' Vertex colors per face are Single arrays, in the same position or count layout as the UV and
''' normal face calls.
''' </summary>
Public Declare Function At3d_GetVertColor_Face Lib "at3dx.dll" (ByVal position As Integer, ByRef layerName As Byte, ByRef arrayPtr As Single) As Integer
Public Declare Function At3d_GetVertColor_AllFaces Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer, ByRef arrayPtr As Single) As Integer
Public Declare Function At3d_SetVertColor_Face Lib "at3dx.dll" (ByVal position As Integer, ByRef layerName As Byte, ByRef arrayPtr As Single) As Integer
Public Declare Function At3d_SetVertColor_AllFaces Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer, ByRef arrayPtr As Single) As Integer
' Vertex Color_Array
Public Declare Function At3d_VertColor_Array_Count Lib "at3dx.dll" (ByRef layerName As Byte) As Integer
Public Declare Function At3d_GetVertColor_Array Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer, ByRef arrayPtr As Single) As Integer
Public Declare Function At3d_GetVertColor_Array_Face Lib "at3dx.dll" (ByVal position As Integer, ByRef layerName As Byte, ByRef arrayPtr As Integer) As Integer
Public Declare Function At3d_GetVertColor_Array_AllFaces Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer, ByRef arrayPtr As Integer) As Integer
' Layer Parent
Public Declare Function At3d_GetLayerParent Lib "at3dx.dll" (ByRef layerName As Byte, ByRef parentName As Byte) As Integer
''' <summary>
''' Both the layer and its parent are named by byte addresses.
''' </summary>
Public Declare Function At3d_SetLayerParent Lib "at3dx.dll" (ByRef layerName As Byte, ByRef parentName As Byte) As Integer
' Pivot Points
Public Declare Function At3d_GetLayerPivotPoint Lib "at3dx.dll" (ByRef layerName As Byte, ByRef arrayPtr As Double) As Integer
''' <summary>
''' The pivot point goes in through a Double array address, like the getter above that fills one.
''' </summary>
Public Declare Function At3d_SetLayerPivotPoint Lib "at3dx.dll" (ByRef layerName As Byte, ByRef arrayPtr As Double) As Integer
' Erase Lines, Clouds and Empty Layers
Public Declare Sub At3d_Erase_Lines Lib "at3dx.dll" (ByRef layerName As Byte)
''' <summary>
''' Erasing comes in per-layer forms that take a name and all-layer forms that take no argument.
''' </summary>
Public Declare Sub At3d_Erase_All_Lines Lib "at3dx.dll" ()
Public Declare Sub At3d_Erase_Clouds Lib "at3dx.dll" (ByRef layerName As Byte)
Public Declare Sub At3d_Erase_All_Clouds Lib "at3dx.dll" ()
Public Declare Sub At3d_Erase_Empty_Layers Lib "at3dx.dll" ()
' CHeck for Water Tight Meshes
Public Declare Function At3d_Check_For_Water_Tight_Meshes Lib "at3dx.dll" () As Integer
''' <summary>
''' Declared next to At3d_Check_For_Water_Tight_Meshes with the same empty signature. Each Declare
''' resolves its own export name on first call, so calling a name the DLL does not export raises
''' EntryPointNotFoundException at that call only.
''' </summary>
Public Declare Function At3d_Check_For_Watertight_Meshes Lib "at3dx.dll" () As Integer
Public Declare Sub At3d_Make_Edges_For_Holes_Layer Lib "at3dx.dll" ()
Public Declare Sub At3d_Make_Edges_For_Shared_Edges_Layer Lib "at3dx.dll" ()
Public Declare Sub At3d_Remove_Layers_Water_Tight_Check Lib "at3dx.dll" ()
''' <summary>
''' The same pairing of two spellings as the check functions above, each bound to its own export.
''' </summary>
Public Declare Sub At3d_Remove_Layers_Watertight_Check Lib "at3dx.dll" ()
' EDIT VERTICES
Public Declare Function At3d_Start_Edit_Vertices Lib "at3dx.dll" () As Integer
''' <summary>
''' Counterpart of At3d_Start_Edit_Vertices. The At3d_Edit_ calls declared between the two are named
''' as parts of that vertex-editing session.
''' </summary>
Public Declare Function At3d_Stop_Edit_Vertices Lib "at3dx.dll" () As Integer
Public Declare Function At3d_Extrude_Mouse Lib "at3dx.dll" () As Integer
Public Declare Function At3d_Edit_Extrude_Now Lib "at3dx.dll" () As Integer
Public Declare Function At3d_Edit_Select_Layer Lib "at3dx.dll" (ByRef layerName As Byte) As Integer
Public Declare Function At3d_Edit_Drag_Box Lib "at3dx.dll" () As Integer
Public Declare Function At3d_Edit_Pick_Vertex Lib "at3dx.dll" () As Integer
''' <summary>
''' The pick mode comes back as the function result. Its values are named in
''' At3d_EditPickVertexMode, from 0 (EDIT_PICK_VERTEX_FIRST) to 5 (EDIT_PICK_VERTEX_SWITCH_FIRST).
''' </summary>
Public Declare Function At3d_Edit_Get_Pick_Mode Lib "at3dx.dll" () As Integer
''' <summary>
''' The setter takes the mode by value and returns nothing, so only the getter above confirms the
''' mode now held.
''' </summary>
Public Declare Sub At3d_Edit_Set_Pick_Mode Lib "at3dx.dll" (ByVal flag As Integer)
Public Declare Sub At3d_Edit_Pick_All_Vertices Lib "at3dx.dll" ()
''' <summary>
''' flag is a plain Integer, the same as for At3d_Edit_Other_Solid_Wire below.
''' </summary>
Public Declare Sub At3d_Edit_Pick_Solid_Wire Lib "at3dx.dll" (ByVal flag As Integer)
Public Declare Sub At3d_Edit_Other_Solid_Wire Lib "at3dx.dll" (ByVal flag As Integer)
Public Declare Function At3d_Edit_Pick_Edge Lib "at3dx.dll" () As Integer
Public Declare Function At3d_Edit_New_Edge Lib "at3dx.dll" () As Integer
Public Declare Sub At3d_Edit_Delete_Vertex Lib "at3dx.dll" ()
Public Declare Sub At3d_Edit_Divide_Edge Lib "at3dx.dll" ()
Public Declare Function At3d_Edit_Drag_Vertex Lib "at3dx.dll" () As Integer
''' <summary>
''' Move takes three factors by value, while At3d_Edit_Set_Vertex below takes x, y and z.
''' </summary>
Public Declare Function At3d_Edit_Move_Vertex Lib "at3dx.dll" (ByVal xFactor As Double, ByVal yFactor As Double, ByVal zFactor As Double) As Integer
''' <summary>
''' Reads the coordinates back through three ByRef Doubles.
''' </summary>
Public Declare Function At3d_Edit_Get_Vertex Lib "at3dx.dll" (ByRef xPtr As Double, ByRef yPtr As Double, ByRef zPtr As Double) As Integer
Public Declare Function At3d_Edit_Set_Vertex Lib "at3dx.dll" (ByVal x As Double, ByVal y As Double, ByVal z As Double) As Integer
''' <summary>
''' Rotate_Group, the angle get and set calls, and then Rotate_Okay or Rotate_Cancel are named as
''' steps of one rotation. Scale_Group and the Snap calls below use the same Okay and Cancel naming.
''' </summary>
Public Declare Function At3d_Edit_Rotate_Group Lib "at3dx.dll" () As Integer
Public Declare Sub At3d_Edit_GetRotateAngles Lib "at3dx.dll" (ByRef xAnglePtr As Double, ByRef yAnglePtr As Double, ByRef zAnglePtr As Double)
''' <summary>
''' relativeFlag comes first, then the three angles, the same layout as At3d_RotateCamera.
''' </summary>
Public Declare Sub At3d_Edit_SetRotateAngles Lib "at3dx.dll" (ByVal relativeFlag As Integer, ByVal xAngle As Double, ByVal yAngle As Double, ByVal zAngle As Double)
Public Declare Function At3d_Edit_Rotate_Okay Lib "at3dx.dll" () As Integer
Public Declare Function At3d_Edit_Rotate_Cancel Lib "at3dx.dll" () As Integer
Public Declare Function At3d_Edit_Scale_Group Lib "at3dx.dll" () As Integer
Public Declare Sub At3d_Edit_GetScaleFactors Lib "at3dx.dll" (ByRef xFactorPtr As Double, ByRef yFactorPtr As Double, ByRef zFactorPtr As Double)
''' <summary>
''' Same flag-then-three-values layout as the rotate angles above.
''' </summary>
Public Declare Sub At3d_Edit_SetScaleFactors Lib "at3dx.dll" (ByVal relativeFlag As Integer, ByVal xFactor As Double, ByVal yFactor As Double, ByVal zFactor As Double)
Public Declare Function At3d_Edit_Scale_Okay Lib "at3dx.dll" () As Integer
Public Declare Function At3d_Edit_Scale_Cancel Lib "at3dx.dll" () As Integer
Public Declare Function At3d_Edit_Vertex_Snap Lib "at3dx.dll" () As Integer
Public Declare Sub At3d_Edit_Snap_Show_Other Lib "at3dx.dll" ()
Public Declare Function At3d_Edit_Snap_Okay Lib "at3dx.dll" () As Integer
Public Declare Function At3d_Edit_Snap_Cancel Lib "at3dx.dll" () As Integer
Public Declare Sub At3d_Edit_Reduce_Vertices Lib "at3dx.dll" ()
Public Declare Sub At3d_Edit_Mirror_Image_Flip_X Lib "at3dx.dll" ()
Public Declare Sub At3d_Edit_Mirror_Image_Flip_Y Lib "at3dx.dll" ()
Public Declare Sub At3d_Edit_Mirror_Image_Flip_Z Lib "at3dx.dll" ()
''' <summary>
''' flagType is named in At3d_EditExtrudeFlags, 0 to 3, and the value comes back as the Integer
''' result.
''' </summary>
Public Declare Function At3d_Edit_Get_Extrude_Flag Lib "at3dx.dll" (ByVal flagType As Integer) As Integer
Public Declare Sub At3d_Edit_Set_Extrude_Flag Lib "at3dx.dll" (ByVal flagType As Integer, ByVal flagValue As Integer)
Public Declare Function At3d_Edit_Get_Divide_Flag Lib "at3dx.dll" () As Integer
Public Declare Sub At3d_Edit_Set_Divide_Flag Lib "at3dx.dll" (ByVal flagValue As Integer)
Public Declare Function At3d_Edit_Make_Bevel_Sets Lib "at3dx.dll" () As Integer
Public Declare Function At3d_Edit_Select_Bevel_Set Lib "at3dx.dll" (ByRef layerName As Byte) As Integer
Public Declare Function At3d_Edit_Clear_Bevels Lib "at3dx.dll" (ByVal typeFlag As Integer) As Integer
''' <summary>
''' typeFlag is named in At3d_EditBevelType: 0 upper, 1 lower.
''' </summary>
Public Declare Function At3d_Edit_Get_Bevel_Count Lib "at3dx.dll" (ByVal typeFlag As Integer) As Integer
''' <summary>
''' index selects one bevel of the given type, and width and height come back through ByRef Doubles.
''' </summary>
Public Declare Function At3d_Edit_Get_Bevel Lib "at3dx.dll" (ByVal typeFlag As Integer, ByVal index As Integer, ByRef widthPtr As Double, ByRef heightPtr As Double) As Integer
''' <summary>
''' The setter passes width and height by value for the same typeFlag and index.
''' </summary>
Public Declare Function At3d_Edit_Set_Bevel Lib "at3dx.dll" (ByVal typeFlag As Integer, ByVal index As Integer, ByVal width As Double, ByVal height As Double) As Integer
Public Declare Sub At3d_Edit_Upper_Lower_Switch Lib "at3dx.dll" (ByVal flag As Integer)
''' <summary>
''' The grid on/off flag and the grid size arrive together in one call.
''' </summary>
Public Declare Sub At3d_Edit_Display_Grid Lib "at3dx.dll" (ByVal gridFlag As Integer, ByVal gridSize As Double)
Public Declare Sub At3d_Edit_Snap_To_Grid Lib "at3dx.dll" (ByVal flag As Integer)
Public Declare Sub At3d_Edit_Move_Bevel_Zero Lib "at3dx.dll" ()
Public Declare Sub At3d_Edit_Switch_Bevels_Outlines Lib "at3dx.dll" ()
Public Declare Sub At3d_Edit_Open_Outline Lib "at3dx.dll" ()
Public Declare Sub At3d_Edit_Close_Outline Lib "at3dx.dll" ()
Public Declare Function At3d_Edit_Pick_Ghost_Outline Lib "at3dx.dll" () As Integer
Public Declare Function At3d_Edit_Pick_Ghost_Okay Lib "at3dx.dll" () As Integer
''' <summary>
''' Picking a ghost outline has its own Okay and Cancel, separate from the rotate, scale and snap
''' ones.
''' </summary>
Public Declare Function At3d_Edit_Pick_Ghost_Cancel Lib "at3dx.dll" () As Integer
Public Declare Sub At3d_Edit_Use_Ghost_Outline Lib "at3dx.dll" (ByVal flag As Integer)
Public Declare Sub At3d_Edit_Undo_Vertices_Selected Lib "at3dx.dll" ()
Public Declare Sub At3d_Edit_Undo_Vertices_Layer Lib "at3dx.dll" ()
''' <summary>
''' Undo comes in three argument-free scopes: selected vertices, the layer, and all layers.
''' </summary>
Public Declare Sub At3d_Edit_Undo_Vertices_All_Layers Lib "at3dx.dll" ()
Public Declare Sub At3d_Edit_Local_World_Axis_Switch Lib "at3dx.dll" (ByVal flag As Integer)
' CONVERT MESH TO LANDSCAPE
Public Declare Function At3d_Get_Mesh_To_Landscape_Size Lib "at3dx.dll" (ByRef arrayPtr As Double) As Integer
''' <summary>
''' The spacings go in by value, and countPtr (Integer) and sizePtr (Double) are written back
''' through ByRef.
''' </summary>
Public Declare Function At3d_Calculate_Mesh_To_Landscape Lib "at3dx.dll" (ByVal xSpacing As Double, ByVal ySpacing As Double, ByRef countPtr As Integer, ByRef sizePtr As Double) As Integer
''' <summary>
''' The xyz name goes in as bytes, with drop elevation and base thickness as Doubles by value.
''' </summary>
Public Declare Sub At3d_Convert_Mesh_To_Landscape Lib "at3dx.dll" (ByRef xyzName As Byte, ByVal dropElevation As Double, ByVal baseThickness As Double)
' EXTRUDE PSEUDO 2D LAYER TO 3D
Public Declare Function At3d_ExtrudePseudo2D_Start Lib "at3dx.dll" () As Integer
''' <summary>
''' Counterpart of At3d_ExtrudePseudo2D_Start; both return an Integer.
''' </summary>
Public Declare Function At3d_ExtrudePseudo2D_Stop Lib "at3dx.dll" () As Integer
Public Declare Function At3d_ExtrudePseudo2D_SetLayer Lib "at3dx.dll" (ByRef layerName As Byte) As Integer
Public Declare Sub At3d_ExtrudePseudo2D_Get_Mesh_Size Lib "at3dx.dll" (ByRef arrayPtr As Double)
Public Declare Sub At3d_ExtrudePseudo2D_GetRotateAngles Lib "at3dx.dll" (ByRef xAnglePtr As Double, ByRef yAnglePtr As Double, ByRef zAnglePtr As Double)
Public Declare Sub At3d_ExtrudePseudo2D_SetRotateAngles Lib "at3dx.dll" (ByVal relativeFlag As Integer, ByVal xAngle As Double, ByVal yAngle As Double, ByVal zAngle As Double)
''' <summary>
''' These getters return their value directly as the function result. GetThickness and
''' GetAdjustLocation return Double rather than Integer.
''' </summary>
Public Declare Function At3d_ExtrudePseudo2D_GetTypeFlag Lib "at3dx.dll" () As Integer
Public Declare Function At3d_ExtrudePseudo2D_GetThickness Lib "at3dx.dll" () As Double
Public Declare Function At3d_ExtrudePseudo2D_GetAdjustLocation Lib "at3dx.dll" () As Double
Public Declare Sub At3d_ExtrudePseudo2D_Mark Lib "at3dx.dll" ()
Public Declare Sub At3d_ExtrudePseudo2D_Clear Lib "at3dx.dll" ()
''' <summary>
''' typeFlag is named in At3d_Extrude2DFlags (0 normal, 1 flat top, 2 flat bottom). Thickness and
''' adjustLocation follow by value, the same three quantities the getters above are named for.
''' </summary>
Public Declare Sub At3d_ExtrudePseudo2D_Extrude Lib "at3dx.dll" (ByVal typeFlag As Integer, ByVal thickness As Double, ByVal adjustLocation As Double)
''' <summary>
''' Redo takes the same three parameters as Extrude.
''' </summary>
Public Declare Sub At3d_ExtrudePseudo2D_Redo Lib "at3dx.dll" (ByVal typeFlag As Integer, ByVal thickness As Double, ByVal adjustLocation As Double)
Public Declare Sub At3d_ExtrudePseudo2D_Undo Lib "at3dx.dll" ()
' Kerkythea
Public Declare Sub At3d_Kerkythea_GetMultiplier Lib "at3dx.dll" (ByVal type As Integer, ByRef multiplierPtr As Single)
Public Declare Sub At3d_Kerkythea_SetMultiplier Lib "at3dx.dll" (ByVal type As Integer, ByVal multiplier As Single)
Public Declare Sub At3d_Kerkythea_GetSpotFallOff Lib "at3dx.dll" (ByVal type As Integer, ByRef fallOffPtr As Single)
Public Declare Sub At3d_Kerkythea_SetSpotFallOff Lib "at3dx.dll" (ByVal type As Integer, ByVal fallOff As Single)
Public Declare Sub At3d_Kerkythea_GetSpotHotSpot Lib "at3dx.dll" (ByVal type As Integer, ByRef hotSpotPtr As Single)
Public Declare Sub At3d_Kerkythea_SetSpotHotSpot Lib "at3dx.dll" (ByVal type As Integer, ByVal hotSpot As Single)
''' <summary>
''' The hot fraction calls take no type argument, unlike the multiplier, fall-off, hot-spot and
''' radius calls around them, so there is one hot fraction rather than one per type.
''' </summary>
Public Declare Sub At3d_Kerkythea_GetSpotHotFraction Lib "at3dx.dll" (ByRef fractionPtr As Single)
Public Declare Sub At3d_Kerkythea_SetSpotHotFraction Lib "at3dx.dll" (ByVal fraction As Single)
Public Declare Sub At3d_Kerkythea_GetRadius Lib "at3dx.dll" (ByVal type As Integer, ByRef radiusPtr As Single)
Public Declare Sub At3d_Kerkythea_SetRadius Lib "at3dx.dll" (ByVal type As Integer, ByVal radius As Single)
' VRML Light Merge Distance
Public Declare Sub At3d_GetVrmlLightMergeDistance Lib "at3dx.dll" (ByRef distancePtr As Double)
''' <summary>
''' The distance is a Double by value, while the getter above fills a ByRef Double.
''' </summary>
Public Declare Sub At3d_SetVrmlLightMergeDistance Lib "at3dx.dll" (ByVal distance As Double)
' Calculate Vertex Normals
Public Declare Sub At3d_CalculateVertNorm Lib "at3dx.dll" (ByRef layerName As Byte, ByVal smoothingAngle As Double)
''' <summary>
''' Applies one smoothingAngle to all layers with no layer name.
''' </summary>
Public Declare Sub At3d_CalculateVertNormAll Lib "at3dx.dll" (ByVal smoothingAngle As Double)
' XYZ Flags
Public Declare Sub At3d_XYZ_SetDelimiters Lib "at3dx.dll" (ByRef delimitersPtr As Byte)
''' <summary>
''' Rows and columns are Integers by value.
''' </summary>
Public Declare Sub At3d_XYZ_SetRowsColumns Lib "at3dx.dll" (ByVal rows As Integer, ByVal columns As Integer)
''' <summary>
''' The clip rectangle is given as row bounds and column bounds. LIBFLAG_XYZ_CLIP (210) is the
''' library flag whose name matches it.
''' </summary>
Public Declare Sub At3d_XYZ_SetClipRectangle Lib "at3dx.dll" (ByVal fromRow As Integer, ByVal toRow As Integer, ByVal fromColumn As Integer, ByVal toColumn As Integer)
''' <summary>
''' LIBFLAG_XYZ_NODATA (214) and LIBFLAG_XYZ_NODATA_REPLACE (215) are the flags whose names match
''' this value and the replacement value set next.
''' </summary>
Public Declare Sub At3d_XYZ_SetNoDataValue Lib "at3dx.dll" (ByVal noDataValue As Double)
Public Declare Sub At3d_XYZ_SetNoDataReplaceValue Lib "at3dx.dll" (ByVal noDataReplaceValue As Double)
''' <summary>
''' LIBFLAG_XYZ_SCALE_Z (216) is the flag whose name matches this factor.
''' </summary>
Public Declare Sub At3d_XYZ_SetScaleFactorZ Lib "at3dx.dll" (ByVal scaleFactorZ As Double)
''' <summary>
''' The output name goes in as bytes with a Double scale factor. LIBFLAG_XYZ_SAVE_DXF (212) is the
''' flag whose name matches.
''' </summary>
Public Declare Sub At3d_XYZ_SetDxfOutFile Lib "at3dx.dll" (ByRef name As Byte, ByVal scaleFactor As Double)
' Set Serif, Sanx and Typewriter Font Names
Public Declare Sub At3d_SetVrmlSerifFontName Lib "at3dx.dll" (ByRef fontName As Byte)
Public Declare Sub At3d_SetVrmlSansFontName Lib "at3dx.dll" (ByRef fontName As Byte)
''' <summary>
''' The three font names are each set by a separate call taking byte text.
''' </summary>
Public Declare Sub At3d_SetVrmlTypewriterFontName Lib "at3dx.dll" (ByRef fontName As Byte)
' Set Stage Grid and Image
Public Declare Sub At3d_SetStageGrid Lib "at3dx.dll" (ByVal spacing As Double, ByVal width As Double, ByVal depth As Double, ByVal originX As Double, ByVal originY As Double)
''' <summary>
''' The image name goes in as bytes. LIBFLAG_STAGE_USE (236) is the flag whose name matches the
''' stage.
''' </summary>
Public Declare Sub At3d_SetStageImage Lib "at3dx.dll" (ByRef imageName As Byte)
' Reduce Poygons
Public Declare Sub At3d_StartReducePolygons Lib "at3dx.dll" (ByVal progressFlag As Integer)
''' <summary>
''' Four counts for one layer are written through ByRef Integers: a vertex count and a triangle
''' count, each with suffixes 0 and 1.
''' </summary>
Public Declare Sub At3d_GetReducePolygonsData Lib "at3dx.dll" (ByRef layerName As Byte, ByRef vertexCount0Ptr As Integer, ByRef triangleCount0Ptr As Integer, ByRef vertexCount1Ptr As Integer, ByRef triangleCount1Ptr As Integer)
''' <summary>
''' vertexCount goes in by value for the named layer.
''' </summary>
Public Declare Sub At3d_SetReducePolygonsNumber Lib "at3dx.dll" (ByRef layerName As Byte, ByVal vertexCount As Integer)
''' <summary>
''' okFlag is an Integer by value, so the choice made at the stop is passed explicitly.
''' </summary>
Public Declare Sub At3d_StopReducePolygons Lib "at3dx.dll" (ByVal okFlag As Integer)
' Set Background Image
Public Declare Sub At3d_SetBackgroundImage Lib "at3dx.dll" (ByRef imageName As Byte)
' BITMAP TO 3D FLAGS
Public Declare Sub At3d_SetBitmapTo3D_ExtrudeHeight Lib "at3dx.dll" (ByVal extrudeHeight As Double)
' BITMAP TO LANDSCAPE FLAGS
Public Declare Sub At3d_SetBitmapToLandscapeValues Lib "at3dx.dll" (ByVal belowMultiplier As Double, ByVal aboveMultiplier As Double, ByVal minHeight As Double, ByVal xySpacing As Double)
' Get OpenGL Snapshot
Public Declare Function At3d_Get_OGL_Snapshot Lib "at3dx.dll" (ByRef rgbaArray As Byte, ByVal width As Integer, ByVal height As Integer) As Integer
' Revolve Camera
Public Declare Sub At3d_Revolve_Camera_Start Lib "at3dx.dll" (ByVal xAngle As Double, ByVal yAngle As Double, ByVal zAngle As Double, ByVal seconds As Double)
''' <summary>
''' Stops the revolve begun by At3d_Revolve_Camera_Start, and takes no arguments.
''' </summary>
Public Declare Sub At3d_Revolve_Camera_Stop Lib "at3dx.dll" ()
Public Declare Sub At3d_Show_Statusbar Lib "at3dx.dll" ()
''' <summary>
''' Show_Statusbar and Hide_Statusbar are both argument-free Subs.
''' </summary>
Public Declare Sub At3d_Hide_Statusbar Lib "at3dx.dll" ()
' Get Layer Min Max
Public Declare Function At3d_Get_Layer_MinMax Lib "at3dx.dll" (ByRef layerName As Byte, ByRef countsArrayPtr As Integer, ByRef minMaxArrayPtr As Double) As Integer
' Get/Set OpenGL Global Ambient
Public Declare Function At3d_Get_OGL_Global_Ambient_Light Lib "at3dx.dll" (ByRef ambientPtr As Single) As Integer
''' <summary>
''' The setter also takes ambient ByRef, because it passes an array address rather than a single
''' value.
''' </summary>
Public Declare Function At3d_Set_OGL_Global_Ambient_Light Lib "at3dx.dll" (ByRef ambientPtr As Single) As Integer
' Get/Set Directional Light
Public Declare Function At3d_Get_OGL_Directional_Light Lib "at3dx.dll" (ByVal index As Integer, ByRef enabledFlagPtr As Integer, ByRef ambientPtr As Single, ByRef diffusePtr As Single, ByRef specularPtr As Single, ByRef positionPtr As Single) As Integer
''' <summary>
''' index selects one light. enabledFlag is by value in the setter but ByRef in the getter above,
''' which writes it back.
''' </summary>
Public Declare Function At3d_Set_OGL_Directional_Light Lib "at3dx.dll" (ByVal index As Integer, ByVal enabledFlag As Integer, ByRef ambientPtr As Single, ByRef diffusePtr As Single, ByRef specularPtr As Single, ByRef positionPtr As Single) As Integer
' Convert 3D To 2D
Public Declare Function At3d_Convert_3D_To_2D Lib "at3dx.dll" () As Integer
' Get KML Length Folder and Placemark
Public Declare Function At3d_Get_KML_Length_Folder Lib "at3dx.dll" (ByRef nameLengthPtr As Integer, ByRef descriptionLengthPtr As Integer) As Integer
''' <summary>
''' Folder text is read in two calls. At3d_Get_KML_Length_Folder reports the name and description
''' lengths through ByRef Integers, then this call takes two byte arrays plus those lengths. For
''' example, reported lengths 12 and 40 need arrays of at least 12 and 40 bytes.
''' </summary>
Public Declare Function At3d_Get_KML_Folder Lib "at3dx.dll" (ByRef namePtr As Byte, ByVal nameLength As Integer, ByRef descriptionPtr As Byte, ByVal descriptionLength As Integer) As Integer
Public Declare Function At3d_Get_KML_Length_Placemark Lib "at3dx.dll" (ByRef nameLengthPtr As Integer, ByRef descriptionLengthPtr As Integer) As Integer
''' <summary>
''' Placemark text uses the same pair of calls: first get the lengths, then fetch the text.
''' </summary>
Public Declare Function At3d_Get_KML_Placemark Lib "at3dx.dll" (ByRef namePtr As Byte, ByVal nameLength As Integer, ByRef descriptionPtr As Byte, ByVal descriptionLength As Integer) As Integer
''' <summary>
''' altitudeModePtr receives an Integer named in At3d_Kml, where 0 to 4 are modes and
''' KML_ALTITUDE_MODE_COUNT (5) is a count.
''' </summary>
Public Declare Function At3d_Get_KML_LookAt Lib "at3dx.dll" (ByRef latitudePtr As Double, ByRef longitudePtr As Double, ByRef altitudePtr As Double, ByRef altitudeModePtr As Integer, ByRef headingPtr As Double, ByRef tiltPtr As Double, ByRef rangePtr As Double) As Integer
''' <summary>
''' Adds roll and three scale factors to the LookAt-style position and orientation outputs.
''' </summary>
Public Declare Function At3d_Get_KML_Model Lib "at3dx.dll" (ByRef latitudePtr As Double, ByRef longitudePtr As Double, ByRef altitudePtr As Double, ByRef altitudeModePtr As Integer, ByRef headingPtr As Double, ByRef tiltPtr As Double, ByRef rollPtr As Double, ByRef scaleXPtr As Double, ByRef scaleYPtr As Double, ByRef scaleZPtr As Double) As Integer
''' <summary>
''' The flags come back through ByRef Integers and the folder names as bytes, with no lengths.
''' </summary>
Public Declare Function At3d_Get_KML_ModelImage_Folders Lib "at3dx.dll" (ByRef useModelsFlagPtr As Integer, ByRef modelsFolderNamePtr As Byte, ByRef useImagesFlagPtr As Integer, ByRef imagesFolderNamePtr As Byte) As Integer
Public Declare Sub At3d_Set_KML_Folder Lib "at3dx.dll" (ByRef namePtr As Byte, ByRef descriptionPtr As Byte)
Public Declare Sub At3d_Set_KML_Placemark Lib "at3dx.dll" (ByRef namePtr As Byte, ByRef descriptionPtr As Byte)
''' <summary>
''' Every argument goes in by value; altitudeMode is named in At3d_Kml.
''' </summary>
Public Declare Sub At3d_Set_KML_LookAt Lib "at3dx.dll" (ByVal latitude As Double, ByVal longitude As Double, ByVal altitude As Double, ByVal altitudeMode As Integer, ByVal heading As Double, ByVal tilt As Double, ByVal range As Double)
Public Declare Sub At3d_Set_KML_Model Lib "at3dx.dll" (ByVal latitude As Double, ByVal longitude As Double, ByVal altitude As Double, ByVal altitudeMode As Integer, ByVal heading As Double, ByVal tilt As Double, ByVal roll As Double)
''' <summary>
''' ModelEx adds scaleX, scaleY and scaleZ, while At3d_Set_KML_Model takes only position and
''' orientation.
''' </summary>
Public Declare Sub At3d_Set_KML_ModelEx Lib "at3dx.dll" (ByVal latitude As Double, ByVal longitude As Double, ByVal altitude As Double, ByVal altitudeMode As Integer, ByVal heading As Double, ByVal tilt As Double, ByVal roll As Double, ByVal scaleX As Double, ByVal scaleY As Double, ByVal scaleZ As Double)
Public Declare Sub At3d_Set_KML_ModelImage_Folders Lib "at3dx.dll" (ByVal useModelsFlag As Integer, ByRef modelsFolderNamePtr As Byte, ByVal useImagesFlag As Integer, ByRef imagesFolderNamePtr As Byte)
' Set Application Handle
Public Declare Function At3d_SetAppHandle Lib "at3dx.dll" (ByVal hwndApp As IntPtr) As Integer
' Rotate Camera Simulation
Public Declare Sub At3d_Rotate_Camera_Simulation_Start Lib "at3dx.dll" (ByVal mouseX As Integer, ByVal mouseY As Integer, ByVal seconds As Double)
''' <summary>
''' Stops the simulation started by At3d_Rotate_Camera_Simulation_Start, with no arguments.
''' </summary>
Public Declare Sub At3d_Rotate_Camera_Simulation_Stop Lib "at3dx.dll" ()
' OUTLINES
Public Declare Function At3d_Set_2D_Outline Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer, ByRef arrayPtr As Double, ByVal closedFlag As Integer) As Integer
''' <summary>
''' The Float form of At3d_Set_2D_Outline takes Single coordinates. count and closedFlag are
''' unchanged.
''' </summary>
Public Declare Function At3d_Set_2D_FloatOutline Lib "at3dx.dll" (ByRef layerName As Byte, ByVal count As Integer, ByRef arrayFloatPtr As Single, ByVal closedFlag As Integer) As Integer
''' <summary>
''' extrusionHeight is a Double by value, and the Integer result is returned.
''' </summary>
Public Declare Function At3d_Transfer_2D_Outline_Done Lib "at3dx.dll" (ByVal extrusionHeight As Double) As Integer
' Set White For UV Layers
Public Declare Sub At3d_Set_White_For_UV_Layers Lib "at3dx.dll" ()
' Invert All Layer Transparencies
Public Declare Sub At3d_Invert_All_Layer_Transparencies Lib "at3dx.dll" ()
' Make All Layers Opaque
Public Declare Sub At3d_Make_All_Layers_Opaque Lib "at3dx.dll" ()
' Set Maya Version
Public Declare Function At3d_Set_Maya_Version Lib "at3dx.dll" (ByRef mayaVersion As Byte) As Integer
' SET DIRECTX FRAME and MATERIAL PREFIX
Public Declare Function At3d_Set_DirectX_Frame_Prefix Lib "at3dx.dll" (ByVal outFlag As Integer, ByRef prefixPtr As Byte) As Integer
''' <summary>
''' outFlag is an Integer by value, with the prefix as bytes, the same shape as the frame prefix
''' call above.
''' </summary>
Public Declare Function At3d_Set_DirectX_Material_Prefix Lib "at3dx.dll" (ByVal outFlag As Integer, ByRef prefixPtr As Byte) As Integer
' Rename Layers To Embedded Textures
Public Declare Function At3d_Rename_Embedded_Textures Lib "at3dx.dll" (ByRef textureName As Byte) As Integer

''' <summary>
''' Values 0 to 255 are pen slots and 256 to 318 are named colors. Members widen to the Integer
''' index of the color map calls.
''' </summary>
Public Enum At3d_CMap As Integer
    CMAP_DXF_PEN_0 = 0
    CMAP_DXF_PEN_1 = 1
    ''' <summary>
    ''' Only pens 0, 1 and 255 are named. Since indexes are plain Integers, the values 2 to 254 in
    ''' between can still be passed as numbers, or as CType(7, At3d_CMap) where the enum type is
    ''' wanted.
    ''' </summary>
    CMAP_DXF_PEN_255 = 255
    ''' <summary>
    ''' The named colors start at 256, directly after the 0 to 255 pen block, so no named color
    ''' shares a value with a pen.
    ''' </summary>
    CMAP_COLOR_BACKGROUND = 256
    CMAP_GREY_BACKGROUND = 257
    CMAP_AV_SELECT = 258
    CMAP_AV_OTHER = 259
    CMAP_AV_EDGE = 260
    CMAP_AV_JOINT = 261
    CMAP_AV_BACKGROUND1 = 262
    CMAP_AV_BACKGROUND2 = 263
    CMAP_AV_STAGE_WIREFRAME = 264
    CMAP_AV_STAGE_SQUARE1 = 265
    CMAP_AV_STAGE_SQUARE2 = 266
    CMAP_OBJECT_BBOX = 267
    CMAP_OGL_WIRE_UNLIT_EDGE = 268
    CMAP_OGL_WIRE_UNLIT_FILL = 269
    CMAP_OGL_WIRE_LIT_FILL = 270
    CMAP_OGL_FLAT_EDGE = 271
    CMAP_OGL_BACKGROUND = 272
    CMAP_OGL_ALIGN_FRONT = 273
    CMAP_OGL_ALIGN_BACK = 274
    CMAP_OGL_ALIGN_OTHER = 275
    CMAP_OGL_ALIGN_EDGE = 276
    CMAP_OGL_EDIT_LINES = 277
    CMAP_OGL_EDIT_POINTS = 278
    CMAP_OGL_EDIT_PICK = 279
    CMAP_OGL_EDIT_MULTIPICK = 280
    CMAP_OGL_EDIT_OTHER = 281
    CMAP_OGL_EDIT_GHOST = 282
    CMAP_OGL_EDIT_GRID = 283
    CMAP_OGL_EDIT_DRAG = 284
    CMAP_OGL_JOIN_RED = 285
    CMAP_OGL_JOIN_BLUE = 286
    CMAP_OGL_JOIN_OTHER = 287
    CMAP_OGL_LAYER_TARGET = 288
    CMAP_OGL_LAYER_MOVE = 289
    CMAP_OGL_LAYER_OTHER = 290
    CMAP_AV_GHOST_PAST = 291
    CMAP_AV_GHOST_FUTURE = 292
    CMAP_OGL_ARROW_X = 293
    CMAP_OGL_ARROW_Y = 294
    CMAP_OGL_ARROW_Z = 295
    CMAP_OGL_TRIANGLE_OPS_STAY = 296
    CMAP_OGL_TRIANGLE_OPS_MOVE = 297
    CMAP_OGL_TRIANGLE_OPS_TARGET = 298
    CMAP_OGL_TRIANGLE_OPS_OTHER = 299
    CMAP_OGL_TRIANGLE_OPS_EDGE = 300
    CMAP_OGL_TRIANGLE_OPS_UNDO_STAY = 301
    CMAP_OGL_TRIANGLE_OPS_UNDO_MOVE = 302
    CMAP_OGL_EDIT_PICKED_LINES = 303
    CMAP_OGL_EDIT_FILL = 304
    CMAP_OGL_EDIT_LASSO = 305
    CMAP_OGL_ALIGN_LASSO = 306
    CMAP_OGL_MODIFY_QUADS_PLANAR = 307
    CMAP_OGL_MODIFY_QUADS_NONPLANAR = 308
    CMAP_OGL_MODIFY_QUADS_TRIANGLE = 309
    CMAP_OGL_MODIFY_QUADS_PICK_TRIANGLE = 310
    CMAP_OGL_MODIFY_QUADS_PICK_QUAD = 311
    CMAP_OGL_MODIFY_QUADS_PICK_QUAD_BENT = 312
    CMAP_OGL_MODIFY_QUADS_OTHER_FILL = 313
    CMAP_OGL_MODIFY_QUADS_LINES = 314
    CMAP_OGL_MODIFY_QUADS_PICK_LINES = 315
    CMAP_OGL_MODIFY_QUADS_OTHER_LINES = 316
    CMAP_OGL_MODIFY_QUADS_POINTS = 317
    CMAP_OGL_MODIFY_QUADS_PICK_POINT = 318
End Enum

''' <summary>
''' Rotate and zoom speeds share this one enum, and their values overlap from 0 upward.
''' </summary>
Public Enum At3d_CameraFlags As Integer
    CAMERA_ROTATE_SPEED_1 = 0
    CAMERA_ROTATE_SPEED_2 = 1
    ''' <summary>
    ''' CAMERA_ZOOM_SPEED_1 equals CAMERA_ROTATE_SPEED_1 (both 0), so comparison cannot tell them
    ''' apart. ToString on a value of 0 returns one of the two names, not both.
    ''' </summary>
    CAMERA_ZOOM_SPEED_1 = 0
    CAMERA_ZOOM_SPEED_2 = 1
    CAMERA_ZOOM_SPEED_3 = 2
    CAMERA_ZOOM_SPEED_4 = 3
    CAMERA_ZOOM_SPEED_5 = 4
    CAMERA_ZOOM_SPEED_6 = 5
End Enum

''' <summary>
''' Values span one byte, 0 to 255, with only some slots named.
''' </summary>
Public Enum At3d_DemCMap As Integer
    DEM_CMAP_2D_0 = 0
    ''' <summary>
    ''' SEA_LEVEL is 4, inside the 0 to 243 range bounded by DEM_CMAP_2D_0 and DEM_CMAP_2D_31.
    ''' </summary>
    DEM_CMAP_2D_SEA_LEVEL = 4
    DEM_CMAP_2D_31 = 243
    DEM_CMAP_BACKGROUND = 244
    DEM_CMAP_PEN_0 = 245
    ''' <summary>
    ''' PEN_0 and PEN_9 are 245 and 254, ten consecutive values, and LAKE takes the last byte value,
    ''' 255.
    ''' </summary>
    DEM_CMAP_PEN_9 = 254
    DEM_CMAP_LAKE = 255
End Enum

''' <summary>
''' Indexes 0 to 19 for At3d_GetDrawPen and At3d_SetDrawPen, with no gaps.
''' </summary>
Public Enum At3d_DrawPen As Integer
    DRAWPEN_POINTS = 0
    DRAWPEN_LINES = 1
    DRAWPEN_PICK = 2
    DRAWPEN_MULTI = 3
    DRAWPEN_SCALE = 4
    DRAWPEN_GRID = 5
    DRAWPEN_GHOST = 6
    DRAWPEN_EDGE = 7
    DRAWPEN_FRONT = 8
    DRAWPEN_BACK = 9
    DRAWPEN_OTHER = 10
    DRAWPEN_JOINRED = 11
    DRAWPEN_JOINBLUE = 12
    DRAWPEN_JOINOTHER = 13
    DRAWPEN_TARGETLAYER = 14
    DRAWPEN_MOVELAYER = 15
    DRAWPEN_OTHERLAYER = 16
    DRAWPEN_AVJOINT = 17
    DRAWPEN_AVBBOX = 18
    DRAWPEN_OBJECTBBOX = 19
End Enum

''' <summary>
''' typeFlag values for the bevel calls: 0 upper, 1 lower.
''' </summary>
Public Enum At3d_EditBevelType As Integer
    EDIT_BEVELS_UPPER = 0
    EDIT_BEVELS_LOWER = 1
End Enum

''' <summary>
''' Faces and bevels alternate: upper faces 0, upper bevels 1, lower faces 2, lower bevels 3.
''' </summary>
Public Enum At3d_EditExtrudeFlags As Integer
    EDIT_FLAG_UPPER_FACES = 0
    EDIT_FLAG_UPPER_BEVELS = 1
    EDIT_FLAG_LOWER_FACES = 2
    EDIT_FLAG_LOWER_BEVELS = 3
End Enum

''' <summary>
''' Six pick modes, 0 to 5, for At3d_Edit_Get_Pick_Mode and At3d_Edit_Set_Pick_Mode.
''' </summary>
Public Enum At3d_EditPickVertexMode As Integer
    EDIT_PICK_VERTEX_FIRST = 0
    EDIT_PICK_VERTEX_CONNECTED = 1
    EDIT_PICK_VERTEX_ANYWHERE = 2
    EDIT_PICK_VERTEX_ERASE = 3
    EDIT_PICK_VERTEX_DELETE_ALL = 4
    EDIT_PICK_VERTEX_SWITCH_FIRST = 5
End Enum

''' <summary>
''' typeFlag values 0 to 2 for the pseudo-2D Extrude and Redo calls.
''' </summary>
Public Enum At3d_Extrude2DFlags As Integer
    EXTRUDE_PSEUDO2D_NORMAL = 0
    EXTRUDE_PSEUDO2D_FLAT_TOP = 1
    EXTRUDE_PSEUDO2D_FLAT_BOTTOM = 2
End Enum

''' <summary>
''' Input format codes, contiguous from 0 to 48. These numbers differ from At3d_OutType for the same
''' format name; for example, INTYPE_X3D is 36 but OUTTYPE_X3D is 33.
''' </summary>
Public Enum At3d_InType As Integer
    INTYPE_DXF = 0
    INTYPE_DXF_SPECIAL = 1
    INTYPE_IMAGINE = 2
    INTYPE_LIGHTWAVE = 3
    INTYPE_VIDEOSCAPE = 4
    INTYPE_SCULPT = 5
    INTYPE_3DSTUDIO = 6
    INTYPE_TRUESPACE = 7
    INTYPE_WAVEFRONT = 8
    INTYPE_STEREOLITHOGRAPHY = 9
    INTYPE_SCENERY_ANIMATOR = 10
    INTYPE_VISTAPRO = 11
    INTYPE_BINARY_DEM = 12
    INTYPE_USGS_DEM = 13
    INTYPE_IFF = 14
    INTYPE_IFF_DEM = 15
    INTYPE_BMP = 16
    INTYPE_BMP_DEM = 17
    INTYPE_VRML = 18
    INTYPE_XYZ = 19
    INTYPE_REALIMATION = 20
    INTYPE_LIGHTSCAPE = 21
    INTYPE_RENDERWARE = 22
    INTYPE_MAYA_RTG = 23
    INTYPE_DXF_POINTCLOUD = 24
    INTYPE_USGS_SDTS = 25
    INTYPE_XYZ_NO_MESH = 26
    INTYPE_DIRECTX = 27
    INTYPE_SOFTIMAGE_XSI = 28
    INTYPE_3DMF = 29
    INTYPE_XGL = 30
    INTYPE_MICRODEM = 31
    INTYPE_USGS_GTOPO30 = 32
    INTYPE_USGS_SRTM_1_3 = 33
    INTYPE_CDED = 34
    INTYPE_ASCII_DEM = 35
    INTYPE_X3D = 36
    INTYPE_MAXNC = 37
    INTYPE_SHOPBOT = 38
    INTYPE_OPEN_INVENTOR = 39
    INTYPE_ARCINFO_ASCII = 40
    INTYPE_NASTRAN = 41
    INTYPE_COLLADA = 42
    INTYPE_TECPLOT = 43
    INTYPE_SATELLITE_TOOLKIT = 44
    INTYPE_CABLEMOD = 45
    INTYPE_KERKYTHEA = 46
    INTYPE_MODO = 47
    INTYPE_GOOGLE_EARTH = 48
End Enum

''' <summary>
''' Altitude modes 0 to 4 for the placemark model and LookAt calls.
''' </summary>
Public Enum At3d_Kml As Integer
    KML_CLAMP_TO_GROUND = 0
    KML_RELATIVE_TO_GROUND = 1
    KML_ABSOLUTE = 2
    KML_RELATIVE_TO_SEA_FLOOR = 3
    KML_CLAMP_TO_SEA_FLOOR = 4
    ''' <summary>
    ''' This member is the number of modes (5), one past the last mode value, not a mode itself.
    ''' </summary>
    KML_ALTITUDE_MODE_COUNT = 5
End Enum

''' <summary>
''' Flag identifiers for At3d_ReadFlag and At3d_WriteFlag, contiguous from 0 to 272.
''' </summary>
Public Enum At3d_LibFlag As Integer
    LIBFLAG_DXF_POLYLINE_CLOSE = 0
    LIBFLAG_EXTRUDE_MODE = 1
    LIBFLAG_NOCHECK_POLYLINE = 2
    LIBFLAG_CHANGE_PEN_COLOR = 3
    LIBFLAG_CREATE_QUADFACE = 4
    LIBFLAG_DXF_DIVIDE = 5
    LIBFLAG_AUTO_ALIGN = 6
    LIBFLAG_OBJECT_DIVIDE = 7
    LIBFLAG_MIN_MAX_USE_2D = 8
    LIBFLAG_USE_CENTER = 9
    LIBFLAG_HOLD_CENTER = 10
    LIBFLAG_SAVEPARENT = 11
    LIBFLAG_SAVE_2D = 12
    LIBFLAG_GLOBAL_DOUBLE_SIDED = 13
    LIBFLAG_SAVE_TYPE = 14
    LIBFLAG_BY_LAYER = 15
    LIBFLAG_OUTPUT_FLIPYZ = 16
    LIBFLAG_USE_QUADFACE = 17
    LIBFLAG_LIGHTSCAPE_OUT = 18
    LIBFLAG_USE_ORIGINAL_PARENT = 19
    LIBFLAG_DXF_PRECISION = 20
    LIBFLAG_DXF_OUT1 = 21
    LIBFLAG_DXF_OUT2 = 22
    LIBFLAG_DXF_OUT3 = 23
    LIBFLAG_DXF_REV = 24
    LIBFLAG_DXF_FONT_OUT = 25
    LIBFLAG_DXF_OUTPUT_3DFACE = 26
    LIBFLAG_LIGHTSCAPE_SAVETYPE = 27
    LIBFLAG_LIGHTSCAPE_CENTERBLOCK = 28
    LIBFLAG_LIGHTSCAPE_LAYERDEFAULT = 29
    LIBFLAG_LIGHTSCAPE_LENGTH = 30
    LIBFLAG_LIGHTSCAPE_LIGHTING = 31
    LIBFLAG_LIGHTSCAPE_TIME = 32
    LIBFLAG_RWX_OUTPUT = 33
    LIBFLAG_RWX_VERTEX_LABEL = 34
    LIBFLAG_RWX_PRECISION = 35
    LIBFLAG_RWX_PROTOCENTER = 36
    LIBFLAG_RWX_DEMCENTER = 37
    LIBFLAG_RWX_USEPROTOTYPES = 38
    LIBFLAG_AVATAR_OUTPUT = 39
    LIBFLAG_MSF_INUNITS = 40
    LIBFLAG_MSF_OUTUNITS = 41
    LIBFLAG_COLOR_EDGE = 42
    LIBFLAG_GREY_EDGE = 43
    LIBFLAG_SHOW_QUADFACE = 44
    LIBFLAG_SURFACE_NORMAL = 45
    LIBFLAG_HIDDEN_WIREFRAME = 46
    LIBFLAG_WIREFRAME_REDRAW = 47
    LIBFLAG_DEM_WIREFRAME = 48
    LIBFLAG_FAST_TYPE = 49
    LIBFLAG_FAST_INDICATOR = 50
    LIBFLAG_APP_AXES = 51
    LIBFLAG_TT_POINTSPERCURVE = 52
    LIBFLAG_TT_BOLD = 53
    LIBFLAG_TT_ITALIC = 54
    LIBFLAG_TT_REDUCE = 55
    LIBFLAG_TT_JOIN = 56
    LIBFLAG_TT_FACE = 57
    LIBFLAG_TT_EXTRUDE = 58
    LIBFLAG_TT_LAYERS = 59
    LIBFLAG_TT_STENCIL = 60
    LIBFLAG_TT_PLUSCORE = 61
    LIBFLAG_VRML_TEXT_TO_3D = 62
    LIBFLAG_FULL_WDW_DEPTH_BUFFER = 63
    LIBFLAG_RWX_NOFORMAT = 64
    LIBFLAG_VRML_PRECISION = 65
    LIBFLAG_VRML_NOFORMAT = 66
    LIBFLAG_VRML_SPHERE_DENSITY = 67
    LIBFLAG_VRML_CONE_NSIDES = 68
    LIBFLAG_VRML_CYLINDER_NSIDES = 69
    LIBFLAG_VRML_WARNING = 70
    LIBFLAG_VRML1_WRITENODES = 71
    LIBFLAG_VRML2_WRITENODES = 72
    LIBFLAG_VRML_ELEVATIONGRID = 73
    LIBFLAG_UV_OUTPUT = 74
    LIBFLAG_MTL_FILE = 75
    LIBFLAG_RWX_GROUPCLUMP1 = 76
    LIBFLAG_REMOVE_DUPLICATE_FACES = 77
    LIBFLAG_USE_OPENGL = 78
    LIBFLAG_OGL_RENDER = 79
    LIBFLAG_SAVE_3DMF_TYPE = 80
    LIBFLAG_OGL_COMPILE_EXECUTE = 81
    LIBFLAG_OGL_USE_TEXTURES = 82
    LIBFLAG_TEXTURE_DIRECTORIES = 83
    LIBFLAG_OGL_REPLACE = 84
    LIBFLAG_OGL_WHITE_BASE = 85
    LIBFLAG_VERTNORM_OUTPUT = 86
    LIBFLAG_TEXTURESEARCH_PROMPT = 87
    LIBFLAG_OGL_2SIDED_LIGHTING = 88
    LIBFLAG_OGL_CULL_BACKFACES = 89
    LIBFLAG_USE_DXF_TEXT = 90
    LIBFLAG_SHOW_READ_MESSAGES = 91
    LIBFLAG_SHOW_SAVE_MESSAGES = 92
    LIBFLAG_MERGE_LAYERS_PROMPT = 93
    LIBFLAG_MTX_PRECISION = 94
    LIBFLAG_MTX_NOFORMAT = 95
    LIBFLAG_MTX_OUTPUT = 96
    LIBFLAG_MAYA_PRECISION = 97
    LIBFLAG_MAYA_NOFORMAT = 98
    LIBFLAG_MAYA_LINEAR = 99
    LIBFLAG_MAYA_ANGULAR = 100
    LIBFLAG_MAYA_TIME = 101
    LIBFLAG_DIRECTX_PRECISION = 102
    LIBFLAG_DIRECTX_NOFORMAT = 103
    LIBFLAG_DIRECTX_OUTPUT = 104
    LIBFLAG_XSI_PRECISION = 105
    LIBFLAG_XSI_NOFORMAT = 106
    LIBFLAG_XSI_OUTPUT = 107
    LIBFLAG_XSI_SAVE_LIGHTS = 108
    LIBFLAG_SAVE_TEXTUREPATH = 109
    LIBFLAG_TEXTURENAME_MATCH = 110
    LIBFLAG_SAVE_WHITE_BASE = 111
    LIBFLAG_STL_ZERO_WARNING = 112
    LIBFLAG_STL_LAYERS_WARNING = 113
    LIBFLAG_VRML_INLINE = 114
    LIBFLAG_DIVIDE_LAYER_SAVE = 115
    LIBFLAG_LW1_MULTI_SAVE = 116
    LIBFLAG_SAVE_POINTCLOUD = 117
    LIBFLAG_OGL_ERROR = 118
    LIBFLAG_PIXEL_SIZE_3DMF = 119
    LIBFLAG_NO_DRAW = 120
    LIBFLAG_OGL_USE_DEFAULT_TEXTURE = 121
    LIBFLAG_DEM_VARIABLE_COLOR = 122
    LIBFLAG_VIEW_AXES = 123
    LIBFLAG_RWX_ADDMATERIALMODE_DOUBLE = 124
    LIBFLAG_USE_3DMF_BACKFACINGSTYLE = 125
    LIBFLAG_X3D_PRECISION = 126
    LIBFLAG_X3D_NOFORMAT = 127
    LIBFLAG_X3D_ELEVATIONGRID = 128
    LIBFLAG_X3D_WRITENODES = 129
    LIBFLAG_USE_3DMF_DISPLAYGROUP = 130
    LIBFLAG_RWX_TRANSPRECISION = 131
    LIBFLAG_UV_PRECISION = 132
    LIBFLAG_USE_3DS_KEYFRAME = 133
    LIBFLAG_REMOVE_DUPLICATE_VERTICES = 134
    LIBFLAG_USE_AW_FILMSTRIP = 135
    LIBFLAG_AW_FILMSTRIP_FPS = 136
    LIBFLAG_AW_FILMSTRIP_TIMER = 137
    LIBFLAG_LAYER_ATTR_PRECISION = 138
    LIBFLAG_RWX_GLOBAL_ATTR = 139
    LIBFLAG_RWX_TITLE_COMMENT = 140
    LIBFLAG_RWX_NO_MODELBEGIN = 141
    LIBFLAG_LINK_EMISSIVE_RWXLIT = 142
    LIBFLAG_RWX_PRELIGHT = 143
    LIBFLAG_NO_RWX_SPECIAL_CHAR = 144
    LIBFLAG_USE_AMBIENT1_FLAG = 145
    LIBFLAG_USE_DIFFUSE1_FLAG = 146
    LIBFLAG_USE_SPECULAR1_FLAG = 147
    LIBFLAG_USE_TRANSPARENCY1_FLAG = 148
    LIBFLAG_VCOLOR_OUTPUT = 149
    LIBFLAG_VCOLOR_RGB = 150
    LIBFLAG_VERTEX_OUT_PRECISION = 151
    LIBFLAG_DROPZERO_OUT = 152
    LIBFLAG_NORMAL_OUT_PRECISION = 153
    LIBFLAG_WRITE_POV_NODES = 154
    LIBFLAG_SAVE_ONEOBJECT_MULTIMATERIAL = 155
    LIBFLAG_OBJ_G_GROUPNAME_OUT = 156
    LIBFLAG_MERGE_TS_MATERIALS_IN = 157
    LIBFLAG_PARTIAL_TEXTUREPATH = 158
    LIBFLAG_IV_NOINDENT = 159
    LIBFLAG_IV_WRITENODES = 160
    LIBFLAG_NOINDENT_OUT = 161
    LIBFLAG_OUT_XYZ_BINARY = 162
    LIBFLAG_OUT_XYZ_MOTOROLA = 163
    LIBFLAG_OUT_XYZ_DOUBLE = 164
    LIBFLAG_OUT_XYZ_AXIS = 165
    LIBFLAG_DEMOUT_XYZ_HEADER = 166
    LIBFLAG_OUT_XYZ_REMOVE_DUPLICATES = 167
    LIBFLAG_OUT_XYZ_TAB = 168
    LIBFLAG_OUT_XYZ_PREFIX = 169
    LIBFLAG_MESH_TO_DEM_STRETCH_X = 170
    LIBFLAG_MESH_TO_DEM_STRETCH_Y = 171
    LIBFLAG_MESH_TO_DEM_CONVERT = 172
    LIBFLAG_MESH_TO_DEM_ADD_CLOUD = 173
    LIBFLAG_MESH_TO_DEM_DROP_FACES = 174
    LIBFLAG_MESH_TO_DEM_ADD_BASE = 175
    LIBFLAG_MESH_TO_DEM_ADD_UV = 176
    LIBFLAG_MESH_TO_DEM_WRITE_XYZ = 177
    LIBFLAG_USE_3DMF_TABLEOFCONTENTS = 178
    LIBFLAG_SNAP_KEEP_RELATIVE = 179
    LIBFLAG_WRITE_ONE_LAYER_PER_FILE = 180
    LIBFLAG_ORIGIN_ROTATE = 181
    LIBFLAG_DRAW_OBJECT_AXES = 182
    LIBFLAG_X_AXIS_CONTROL = 183
    LIBFLAG_Y_AXIS_CONTROL = 184
    LIBFLAG_Z_AXIS_CONTROL = 185
    LIBFLAG_XGL_NORETURN = 186
    LIBFLAG_XGL_OUTPUT = 187
    LIBFLAG_XGL_LOCATION = 188
    LIBFLAG_CABLEMOD_NORETURN = 189
    LIBFLAG_CABLEMOD_OUTPUT = 190
    LIBFLAG_CABLEMOD_UNITS = 191
    LIBFLAG_DXF_ALL_LAYERS_ON = 192
    LIBFLAG_KERKYTHEA_USE_RADIANCE = 193
    LIBFLAG_KERKYTHEA_RADIANCE_EMITTER = 194
    LIBFLAG_KERKYTHEA_POINT_AS_SPOT = 195
    LIBFLAG_KERKYTHEA_DIRECTIONAL_AS_SPOT = 196
    LIBFLAG_KERKYTHEA_POINT_UP = 197
    LIBFLAG_KERKYTHEA_DIRECTIONAL_ATTENUATION = 198
    LIBFLAG_KERKYTHEA_POINT_ATTENUATION = 199
    LIBFLAG_KERKYTHEA_SPOT_ATTENUATION = 200
    LIBFLAG_KERKYTHEA_SPOT_REPLACE = 201
    LIBFLAG_KERKYTHEA_SPOT_USE_HOT_FRACTION = 202
    LIBFLAG_VRML_BY_CHIEF_ARCHITECT = 203
    LIBFLAG_XYZ_SKIP_DLG = 204
    LIBFLAG_XYZ_SCAN = 205
    LIBFLAG_XYZ_BINARY_FILE = 206
    LIBFLAG_XYZ_MOTOROLA = 207
    LIBFLAG_XYZ_DOUBLE = 208
    LIBFLAG_XYZ_BY_COLUMN = 209
    LIBFLAG_XYZ_CLIP = 210
    LIBFLAG_XYZ_AXIS = 211
    LIBFLAG_XYZ_SAVE_DXF = 212
    LIBFLAG_XYZ_DXF_RELEASE = 213
    LIBFLAG_XYZ_NODATA = 214
    LIBFLAG_XYZ_NODATA_REPLACE = 215
    LIBFLAG_XYZ_SCALE_Z = 216
    LIBFLAG_XYZ_HAS_ID = 217
    LIBFLAG_XYZ_USE_ID = 218
    LIBFLAG_KERKYTHEA_USE_PNG_ALPHA_MASKS = 219
    LIBFLAG_WRITE_TEXT_AS_TEXT = 220
    LIBFLAG_KERKYTHEA_DIRECTIONAL_SHADOW = 221
    LIBFLAG_KERKYTHEA_POINT_SHADOW = 222
    LIBFLAG_KERKYTHEA_SPOT_SHADOW = 223
    LIBFLAG_KERKYTHEA_DIRECTIONAL_SOFT_SHADOW = 224
    LIBFLAG_KERKYTHEA_POINT_SOFT_SHADOW = 225
    LIBFLAG_KERKYTHEA_SPOT_SOFT_SHADOW = 226
    LIBFLAG_KERKYTHEA_DIRECTIONAL_GLOBAL_PHOTONS = 227
    LIBFLAG_KERKYTHEA_POINT_GLOBAL_PHOTONS = 228
    LIBFLAG_KERKYTHEA_SPOT_GLOBAL_PHOTONS = 229
    LIBFLAG_KERKYTHEA_DIRECTIONAL_CAUSTIC_PHOTONS = 230
    LIBFLAG_KERKYTHEA_POINT_CAUSTIC_PHOTONS = 231
    LIBFLAG_KERKYTHEA_SPOT_CAUSTIC_PHOTONS = 232
    LIBFLAG_KERKYTHEA_DIRECTIONAL_NEGATIVE = 233
    LIBFLAG_KERKYTHEA_POINT_NEGATIVE = 234
    LIBFLAG_KERKYTHEA_SPOT_NEGATIVE = 235
    LIBFLAG_STAGE_USE = 236
    LIBFLAG_STAGE_TYPE = 237
    LIBFLAG_STAGE_UV = 238
    LIBFLAG_STAGE_ORIGIN = 239
    LIBFLAG_BACKGROUND_IMAGE_USE = 240
    LIBFLAG_BITMAP_TO_3D_SKIP_DLG = 241
    LIBFLAG_BITMAP_TO_3D_DECODE_0 = 242
    LIBFLAG_BITMAP_TO_3D_SAVE_OUTLINES = 243
    LIBFLAG_BITMAP_TO_3D_ADD_FACES = 244
    LIBFLAG_BITMAP_TO_3D_EXTRUDE = 245
    LIBFLAG_BITMAP_TO_LANDSCAPE_SKIP_DLG = 246
    LIBFLAG_BITMAP_TO_LANDSCAPE_SEA_LEVEL = 247
    LIBFLAG_SAVE_LXO_CAMERA_LIGHT = 248
    LIBFLAG_SAVE_LXO_HIERARCHY = 249
    LIBFLAG_SAVE_LXO_JOINTS = 250
    LIBFLAG_DISPLAY_OGL_DEBUG_MSGS = 251
    LIBFLAG_REVERSE_ZOOM_DIRECTION = 252
    LIBFLAG_BITMAP_TO_3D_JOIN_OUTLINES = 253
    LIBFLAG_DXF_PEN_MATCH_RGB_000 = 254
    LIBFLAG_REVERSE_PAN_DIRECTION = 255
    LIBFLAG_GRAB_KEYBOARD_FOCUS = 256
    LIBFLAG_ALWAYS_SHOW_CAMERA_CURSOR = 257
    LIBFLAG_DEBUG_STOP_MESSAGES = 258
    LIBFLAG_HIERARCHY_OUTPUT = 259
    LIBFLAG_AV_LOCATION_OUTPUT = 260
    LIBFLAG_DISPLAY_OGL_SNAPSHOT_DEBUG_MSGS = 261
    LIBFLAG_COLLADA_OUTPUT_UP_AXIS = 262
    LIBFLAG_CAMERA_ZOOM_SPEED_AUTOMATIC = 263
    LIBFLAG_CHECK_AND_FIX_TRANSPARENCIES = 264
    LIBFLAG_KMZ_INPUT_MODEL_FACTORS = 265
    LIBFLAG_ALWAYS_WRITE_COLLADA_TRANSPARENCY = 266
    LIBFLAG_TT_REVERSE_OUTLINES = 267
    LIBFLAG_TT_ON_CURVE = 268
    LIBFLAG_TT_ORIG_VERTS = 269
    LIBFLAG_TT_ALL_CHARS = 270
    LIBFLAG_VRML_MITER_JOINT_EXTRUSION = 271
    LIBFLAG_EMBEDDED_TEXTURES_PARTIAL_PATH = 272
End Enum

''' <summary>
''' Material codes. The F1 and F3 codes are 0 to 15, paired with the _F1 and _F3 material calls by
''' their prefixes.
''' </summary>
Public Enum At3d_MatFlag As Integer
    MATFLAG_F1_AMBIENT = 0
    MATFLAG_F3_AMBIENT = 1
    MATFLAG_F1_DIFFUSE = 2
    MATFLAG_F3_DIFFUSE = 3
    MATFLAG_F1_SPECULAR = 4
    MATFLAG_F3_SPECULAR = 5
    MATFLAG_F3_EMISSIVE = 6
    MATFLAG_F1_ROUGHNESS = 7
    MATFLAG_F1_SHININESS = 8
    MATFLAG_F1_TRANSPARENCY = 9
    MATFLAG_F3_TRANSPARENCY = 10
    MATFLAG_F1_INDEXREFRACTION = 11
    MATFLAG_F1_CREASEANGLE = 12
    MATFLAG_F1_REFLECTION = 13
    MATFLAG_F3_REFLECTION = 14
    MATFLAG_F3_COLOR = 15
    ''' <summary>
    ''' The I1 codes start at 100, a range separate from the float codes, and go with the _I1
    ''' material calls.
    ''' </summary>
    MATFLAG_I1_DXF_COLOR = 100
    MATFLAG_I1_DOUBLESIDED = 101
    MATFLAG_I1_RWX_GEOMETRYSAMPLING = 102
    MATFLAG_I1_RWX_LIGHTSAMPLING = 103
    MATFLAG_I1_RWX_TEXTUREMODES = 104
    MATFLAG_I1_RWX_TAG = 105
    ''' <summary>
    ''' CLUMPTAG and RWX_TAG share 105, so both names send the same Integer.
    ''' </summary>
    MATFLAG_I1_RWX_CLUMPTAG = 105
    MATFLAG_I1_RWX_FACETAG = 106
End Enum

''' <summary>
''' Ten render codes, 0 to 9.
''' </summary>
Public Enum At3d_OglRender As Integer
    OGL_RENDER_POINTCLOUD = 0
    OGL_RENDER_BOUNDINGBOX = 1
    OGL_RENDER_WIREFRAME_ONECOLOR = 2
    OGL_RENDER_HIDDEN_WIREFRAME_ONECOLOR = 3
    OGL_RENDER_WIREFRAME_MULTICOLOR = 4
    OGL_RENDER_HIDDEN_WIREFRAME_MULTICOLOR = 5
    OGL_RENDER_FLAT_EDGE = 6
    OGL_RENDER_FLAT = 7
    OGL_RENDER_SMOOTH = 8
    OGL_RENDER_SMOOTH_EDGE = 9
End Enum

''' <summary>
''' Output format codes, contiguous from 0 to 44. Because both this enum and At3d_InType widen to
''' Integer, passing an input code where an output code belongs compiles silently but names a
''' different format number.
''' </summary>
Public Enum At3d_OutType As Integer
    OUTTYPE_DXF = 0
    OUTTYPE_IMAGINE1 = 1
    OUTTYPE_IMAGINE2 = 2
    OUTTYPE_TURBOSILVER = 3
    OUTTYPE_LIGHTWAVE1 = 4
    OUTTYPE_LIGHTWAVE2 = 5
    OUTTYPE_VIDEOSCAPE = 6
    OUTTYPE_SCULPT = 7
    OUTTYPE_3DSTUDIO_BINARY = 8
    OUTTYPE_3DSTUDIO_ASCII = 9
    OUTTYPE_TRUESPACE_BINARY = 10
    OUTTYPE_TRUESPACE_ASCII = 11
    OUTTYPE_WAVEFRONT = 12
    OUTTYPE_STL_ASCII = 13
    OUTTYPE_STL_BINARY = 14
    OUTTYPE_SCENERY_ANIMATOR = 15
    OUTTYPE_VISTAPRO = 16
    OUTTYPE_BINARY_DEM = 17
    OUTTYPE_BMP = 18
    OUTTYPE_VRML1 = 19
    OUTTYPE_VRML2 = 20
    OUTTYPE_POVRAY = 21
    OUTTYPE_REALIMATION = 22
    OUTTYPE_LIGHTSCAPE = 23
    OUTTYPE_RENDERWARE = 24
    OUTTYPE_3DMETAFILE_ASCII = 25
    OUTTYPE_3DMETAFILE_BINARY = 26
    OUTTYPE_MAYA_MA = 27
    OUTTYPE_VIEWPOINT = 28
    OUTTYPE_DIRECTX_ASCII = 29
    OUTTYPE_DIRECTX_BINARY = 30
    OUTTYPE_SOFTIMAGE_XSI_ASCII = 31
    OUTTYPE_XGL = 32
    OUTTYPE_X3D = 33
    OUTTYPE_ZGL = 34
    OUTTYPE_DEM_CONTOUR_MAP = 35
    OUTTYPE_OPEN_INVENTOR = 36
    OUTTYPE_ARCINFO_ASCII = 37
    OUTTYPE_DEM_CONTOUR_LINES = 38
    OUTTYPE_COLLADA = 39
    OUTTYPE_SATELLITE_TOOLKIT = 40
    OUTTYPE_CABLEMOD = 41
    OUTTYPE_KERKYTHEA = 42
    OUTTYPE_MODO = 43
    OUTTYPE_GOOGLE_EARTH = 44
End Enum

''' <summary>
''' The type codes for At3d_Create_UV_Coordinates, 0 to 2.
''' </summary>
Public Enum At3d_TextureMapType As Integer
    TEXTUREMAP_PLANAR = 0
    TEXTUREMAP_CYLINDRICAL = 1
    TEXTUREMAP_SPHERICAL = 2
End Enum

''' <summary>
''' The typeFlag codes for At3d_TransferFrom_Start, 0 to 2.
''' </summary>
Public Enum At3d_TransferFromFlag As Integer
    TYPE_BASIC = 0
    TYPE_ARRAYS = 1
    TYPE_XYZ_UV = 2
End Enum
End Module

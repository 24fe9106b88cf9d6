Imports System.Text

Partial Public Class CAt3dData
#Region "Class Variables"
    ''' <summary>
    ''' Private constants and fields are visible in every Partial part of CAt3dData, but not outside
    ''' the class.
    ''' </summary>
    Private Const LEN_LAYER_NAME As Integer = 80 'Layer name length
    ''' <summary>
    ''' 260 is the Windows path limit and includes the terminating null, so at most 259 path
    ''' characters fit.
    ''' </summary>
    Private Const MAX_PATH As Integer = 260 '  The maximum length of a path

    Private Const LEN_XYZ_DELIMITERS As Integer = 40

    'Render3D object
    Dim redKnight As CRedKnight
    ''' <summary>
    ''' At class level, Dim declares a Private field, as it does for redKnight above. No knight or
    ''' monk object is created in this file, so each one is Nothing until it is assigned.
    ''' </summary>
    Dim greenKnight As CGreenKnight
    Dim blueKnight As CBlueKnight
    Dim greenMonk As CGreenMonk
    Dim blueMonk As CBlueMonk
    Dim multiMatKnight As CMultiMatKnight

    ' 8 lights
    Private Const OGL_LIGHT_COUNT As Integer = 8

    'flags for operation of dll
    ''' <summary>
    ''' This array is declared with no bounds, so it is Nothing until ReDim allocates it, and
    ''' indexing it before then throws NullReferenceException. dataCount is a separate field, and
    ''' nothing in this file keeps it equal to the array length.
    ''' </summary>
    Private dataList() As Data_3D 'array of opened dlls

    'file names
    Public inName As String 'input file name
    ''' <summary>
    ''' String fields with no initializer start as Nothing. With the = operator, VB treats Nothing
    ''' as equal to "", but calling a member such as Length or Trim on Nothing throws.
    ''' </summary>
    Public outName As String 'output file name

    'current file types

    'to align
    Public alignName As String

    Public fontPath As String
    'to build some text files

    'text

    'for writing to vrml

    'to output avatar information

    'Write a separate file for each layer

    'Save 3dsmax quads

    'output UVs and vector normals


    'let reading a file show point cloud instead of triangles

    'Option of breaking virtual reality layers into separate layers instead of one collection

    'Don't indent vrml  code

    'Save text as text

    'option of reading from and writing to buffer

    'option of transferring individual triangles instead of an entire file

    ' Transfer vertexes as floats instead of doubles.

    ' for lighting classes
    ' for triangulation routine

    'for real time

    'Save texture path flag
    ' Use partial texture path

    'camera positions

    Public objectMinMax As Object_MinMax 'absolute size of object
    Public objectCenter As XYZ 'absolute center of object
    Public objectEdit As XYZ

    Public defaultAmbient1 As Single
    Public defaultAmbientRGB As RGB
    Public defaultColorRGB As RGB
    Public defaultDiffuse1 As Single
    Public defaultDiffuseRGB As RGB
    Public defaultSpecular1 As Single
    Public defaultSpecularRGB As RGB
    Public defaultEmissiveRGB As RGB
    Public defaultRoughness As Single
    Public defaultShininess As Single
    Public defaultTransparency1 As Single
    Public defaultTransparencyRGB As RGB
    Public defaultIndexOfRefraction As Single
    Public defaultCreaseAngle As Single

    ' DXF read color
    Public defaultDxfColor As Integer
    Public defaultDoubleSided As Integer
    ' RWX Defaults
    Public defaultRwxGeometrySampling As Integer
    Public defaultRwxLightSampling As Integer
    Public defaultRwxTextureModes As Integer
    Public defaultRwxClumpTag As Integer
    Public defaultRwxFaceTag As Integer

    'converter type options
    Public inCount As Integer
    Public inIndex As Integer
    Public outCount As Integer
    Public outIndex As Integer


    ' 3D View options
    Public oglRenderCount As Integer
    Public oglRenderIndex As Integer

    ' 3D View background
    Public backgroundCount As Integer
    Public backgroundColor As RGB

    ' Texture mapping methods
    Public textureTypeCount As Integer
    Public textureRotation As Single

    ' Lighting classes


    '*** at3dread.dll MCVMESH.H ***
    'public functions for DEM2DLL
    ' Negative value multiplier factor

    'global flags

    'bevel sets flag

    'to build 3D text

    'Array to hold bevel data
    Private Const BEVELS_ARRAY_TOTAL As Integer = 20

    'Mesh to Landscape
    Public meshToLandscape As Mesh_To_Landscape

    ' 2D to 3D Extrude methods

    ' Legacy names
    'VRML-based Chief Architect

    'miter corners based on Chief Architect

    'Special ID values for Kerkythea Materials

    ' Kerkythea lights

    'to read XYZ format files




    ' Replace zero values

    'Scale xyzZ value

    Public stageImageName As String

    ' for setting polygon count
    Public reducePolygonsName As String 'layer name

    'Background image for STL
    Public backgroundImageName As String

    ' Flags to set up 2d Bitmap to 3D Objects

    ' Flags to set up 2d Bitmap to DEM Objects

    ' MODO keyframes for camera and sunlight

    'Material Name based on minmax layer name

    Public oglGlobalAmbient As RGBA

    ' KML and KMZ files

    'LookAt

    Public kmlFolderName As String 'strVal (optional) This element contains the user-defined folder name
    Public kmlFolderDescription As String 'strVal (optional) This element contains the user-defined folder description
    Public kmlPlacemarkDescription As String 'strVal This element contains the place holder description

    Private Const LEN_FILE_FNAME As Integer = 200

    ' Changed Messages

    ' to format Directx class constants
#End Region

End Class

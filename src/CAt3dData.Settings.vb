Imports System.Text

Partial Public Class CAt3dData

#Region "Read and write file sub menu indexes"

#End Region

#Region "OpenGL sub menu indexes"

#End Region

#Region "Backgrounds sub menu indexes"

#End Region

#Region "Textures sub menu indexes"

#End Region

    ''' <summary>
    ''' ASCIIEncoding turns any character outside 0 to 127 into '?', so text passed through it loses
    ''' non-ASCII characters.
    ''' </summary>
    Public AE As ASCIIEncoding = New ASCIIEncoding
    Public dllOpen As Integer = 0                           'toggles when calling At3d_Open or At3d_Close
    Public dataCount As Integer = 0                         'Counts the number of At3dData structures allocated
    Public fileLoaded As Integer = 0                        'Shows if an input file has been previously read

    ''' <summary>
    ''' These defaults are separate from inIndex and outIndex, which the constructor sets to row
    ''' positions in the type tables. Changing one does not change the other.
    ''' </summary>
    Public readType As At3dPrototypes.At3d_InType = At3dPrototypes.At3d_InType.INTYPE_DXF    'Default to DXF import
    Public writeType As At3dPrototypes.At3d_OutType = At3dPrototypes.At3d_OutType.OUTTYPE_DXF 'Default to DXF saves

    Public alignNextLayer As Integer = 0            'For the align layers dialog

    Public dxfFontName As String = "Arial"          'Default standard font name for DXF fonts
    Public vrmlSerifFontName As String = "Times New Roman"      'Default standard serif font name for VRML
    Public vrmlSansFontName As String = "Microsoft Sans Serif"  'Default standard serif font name for VRML (ARIAL conflicts with FreeSans)
    Public vrmlTypewriterFontName As String = "Courier New"    'Default standard typerwriter font name for VRML

#Region "Create sub menu data"
    Public textText As String = "Test"              'Text string in English
    Public textUnicodeText As String = "Unicode"    'Text string in foreign language
    Public textFaceName As String = "Arial"         'Name of font face

    ''' <summary>
    ''' Flags in this class are Integers that default to 0 or 1, not Booleans. If any other value is
    ''' stored, a test against 1 and a test against nonzero give different answers.
    ''' </summary>
    Public textLayersFlag As Integer = 0            'Create text as layers not polygons
    Public textStencilFlag As Integer = 0           'Create stencil font
    Public textPlusCoreFlag As Integer = 0          'Create text via +CORE_2D
    Public textReverseOutlinesFlag As Integer = 0   'Reverse the outline line direction, for VRML
    Public textOnCurveFlag As Integer = 0           'Create text which lies on a curve
    Public textOrigVertsFlag As Integer = 0         'Create text which uses original font vertices
    Public textAllCharsFlag As Integer = 0          'Create text which draws all characters
    Public textReduceFlag As Integer = 1            'Create text with reduced1 number of polygons
    Public textJoinFlag As Integer = 1              'Create text which has connected outlines
    Public textFaceFlag As Integer = 1              'Create text with Face
    Public textExtrudeFlag As Integer = 1           'Create text with extrusion
    Public textBoldFlag As Integer = 0              'Use Bold text format
    Public textItalicFlag As Integer = 0            'Use Italic text format
    Public textPoints As Integer = 3                'Number of interpolated points between each text point

    Public textHeight As Double = 1.0               'Height of font
    Public textDepth As Double = 0.1                'Depth of extruded font
    Public textBorder As Double = 0.25              'Width around edges of text

    Public vrmlTextFlag As Integer = 0              'Create VRML text output

#End Region

#Region "Save-As menu options and images"
    Public outputAvatarFlag As Integer = 0          'Use avatar names in save layers and objects
    Public outputHierarchyFlag As Integer = 0       'Save input polygons separate inside heirarchy for new object
    Public oneLayerPerFileFlag As Integer = 0       'Save each layer to a separate file
    Public multiMaterialFlag As Integer = 0         'Save layers into object faces with separate materials
    Public quadFlag As Integer = 0                  'Save faces as quads when possible
    Public uvFlag As Integer = 0                    'Save face UV texture coordinates
    Public vnormFlag As Integer = 0                 'Save face vertex surface normals
    Public vcolorFlag As Integer = 0                'Save face vertex colors
    Public savePointCloudFlag As Integer = 0        'Save as Point Cloud polygons
    Public save2DFlag As Integer = 0                '2D DXF saves which ignore the Z axis and Z scaling
    Public autoDivideLayersFlag As Integer = 0      'Auto-divide 2D utility polyslines into layers with 4 vertices
    Public noIndentFlag As Integer = 0              'Do not indent output lines for this object
    Public textAsTextFlag As Integer = 0            'Save text as a GML data tag for this object

    Public bufferReadFlag As Integer = 0            'Preallocate the read input buffers
    Public bufferWriteFlag As Integer = 0           'Preallocate the read input buffers
    Public transferFromTypeFlag As Integer = 0
    Public vertexFloatTransferFlag As Integer = 0
    Public removeVerticesFlag As Integer = 1        'Remove unused vertices
    Public removeFacesFlag As Integer = 1           'Remove unmatched or duplicate face vertices
    Public useDxfTextFlag As Integer = 0            'Save current DXF file text

    Public outType3dmf As Integer = 0               '0 for 3dmf, 1 for immediate mode 3dmf
    Public pixelFlag3dmf As Integer = 0             'True if color is float, false if it's char

    Public showReadMessagesFlag As Integer = 0      'Normally suppress input file read message text 
    Public showSaveMessagesFlag As Integer = 0      'Normally suppress output file save message text 

#End Region

#Region "OpenGL sub menu params"

    Public triQuadNormalAngle As Double = 5.0           'Normal angle difference above which surfaces do not join
    Public triQuadEdgeAngle As Double = 130.0           'This is % of max allowed edge length change from 2D angle between edges

    Public useOglFlag As Integer = 1                    'Set for OpenGL use (if compiled with OpenGL)
    Public oglDebugMsgFlag As Integer = 0               'Set for debugging message output
    Public pauseAtOglSnapshotFlag As Integer = 0        'Set to pause at each Open GL snapshot
    Public twoSidedLightingFlag As Integer = 1          'Use two-sided lighting
    Public cullBackFacesFlag As Integer = 0             'Cull back faces

    Public displayTexturesFlag As Integer = 1           'Display Render Image
    Public defaultTextureFlag As Integer = 0            'Flag for showing default texture
    Public oglReplaceFlag As Integer = 0                'Flag for using image instead of OpenGL texture
    Public useWhiteBaseFlag As Integer = 1              'Flag for using OpenGL white color base
    Public textureSearchFlag As Integer = 0             'Flag for using image instead of OpenGL texture
    Public textureNameMatchFlag As Integer = 1          'Flag for names only, not paths, must match
    Public relocateTexturesFlag As Integer = 0          'Flag for converting loaded texture paths to current
    Public saveTexturePathFlag As Integer = 1           'Flag for saving texture path with file name
    Public partialTexturePathFlag As Integer = 0        'Flag for saving texture path excluding prefix

#End Region

#Region "Orbit camera parameters"
    Public cameraXViewPoint As Double = 0.0     'Default initial view point
    Public cameraYViewPoint As Double = 0.0     'Default initial view point
    Public cameraZViewPoint As Double = 0.0     'Default initial view point
    Public cameraRotateSpeed As Integer = 1    'Default view point rotation step

    Public cameraXAngle As Double = 0.0         'Default angle of line of site to x axis
    Public cameraYAngle As Double = 0.0         'Default angle of line of site to y axis
    Public cameraZAngle As Double = 0.0         'Default angle of line of site to z axis
    Public cameraStepAngle As Double = 5.0      'Default screen view movement angle step

    Public cameraInitialDistance As Double = 0.0    'Set by OpenGL setup
    Public cameraDistance As Double = 0.0       'Default camera distance from origin
    Public cameraZoomSpeed As Integer = 5      'Multipler step for delta camera DISTANCE change
    Public reverseZoomDirectionFlag As Integer = 0   'Flag to reverse zoom direction
    Public reversePanDirectionFlag As Integer = 0    'Flag to reverse pan direction

    Public cameraFieldOfView As Double = 30.0   'Default Field of View (FOV) angle (> 0.0 and < 180.0)
    Public cameraStepFOV As Double = 1.0        'Default FOV angle step, 1 degree, increases zoom

    Public cameraXPan As Integer = 0           'Default L/R viewing orientation
    Public cameraZPan As Integer = 0           'Default U/D viewing orientation
    Public cameraStepPan As Integer = 1        'Step size for arrow key panning

    Public originRotateFlag As Integer = 0      'Flag to set origin rotate (As3DautoRotateO)
    Public drawObjectAxesFlag As Integer = 0    'Used to draw perpendicular axes through AtoObject origins.
#End Region

#Region "Read and write variable values"

    ''' <summary>
    ''' The upper bound is 48, so there are 49 slots. The constructor fills 43 and sets inCount to
    ''' 43, leaving slots 43 to 48 with type 0 and a Nothing label and extension. Type 0 is also the
    ''' DXF reader's number, so a spare slot read by mistake looks like DXF.
    ''' </summary>
    Public inType(48) As Integer       'Array of input file types
    Public inLabel(48) As String       'Input file type labels
    Public inExt(48) As String         'Input file type extensions
    ''' <summary>
    ''' The upper bound is 45, so there are 46 slots. The constructor fills 45, so only slot 45 is
    ''' spare, with type 0 (the DXF writer's number) and a Nothing label. A second new writer needs
    ''' this bound and the two arrays below raised together.
    ''' </summary>
    Public outType(45) As Integer     'Array of output file types
    Public outLabel(45) As String     'Output file type labels
    Public outExt(45) As String       'Output file type extensions
#End Region

#Region "OpenGL variables"

    ''' <summary>
    ''' Ten slots, and the constructor fills all ten. Adding a render type without raising this
    ''' bound and the label bound makes the constructor throw IndexOutOfRangeException.
    ''' </summary>
    Public oglRenderType(9) As Integer       'OpenGL render types
    Public oglRenderLabel(9) As String       'OpenGL render labels

#End Region

#Region "3D world backgrounds variables"

    ''' <summary>
    ''' The constructor assigns 3 again, so changing only this initializer has no effect.
    ''' </summary>
    Public backgroundIndex As Integer = 3                       'Index for selected type of background
    ''' <summary>
    ''' Five slots, all filled by the constructor. A sixth background needs these bounds raised
    ''' first.
    ''' </summary>
    Public backgroundType(4) As Integer               'Array of Background type numbers
    Public backgroundLabel(4) As String               'Background texts

#End Region

#Region "Texture variables"

    ''' <summary>
    ''' The constructor sets this to 0 again after filling the texture table.
    ''' </summary>
    Public textureTypeIndex As Integer = 0                      'Selected texture mapping type
    ''' <summary>
    ''' Three slots, all filled by the constructor.
    ''' </summary>
    Public textureType(2) As Integer             'Array of texture mapping type numbers
    Public textureTypeLabel(2) As String
    ''' <summary>
    ''' Each of these three arrays holds two Single values, indexes 0 and 1. Only textureScale is
    ''' given a starting value in the constructor, so center and translation start at 0.
    ''' </summary>
    Public textureCenter(1) As Single                          'Texture center for planar texture
    Public textureScale(1) As Single                           'Texture scale for planar texture
    Public textureTranslation(1) As Single                     'Translation vector for planar texture

#End Region

#Region "Filmstrip variables"

    Public useFilmstripFlag As Integer = 0                      'Flag for using leaf solo transforms as filmstrips
    Public filmstripTimerFlag As Integer = 0                    'Flag to use a timer to advance the leaf filmstrip transforms

#End Region

#Region "Material default values"

    Public useAmbient1Flag As Integer = 0                       'Flag for use of ambient default (1,1,1,1)
    Public useDiffuse1Flag As Integer = 0                       'Flag for use of diffuse default (1,1,1,1)
    Public useReflection1Flag As Integer = 0                    'Flag for use of reflection default (1,1,1,1)
    Public useSpecular1Flag As Integer = 0                      'Flag for use of specular default (1,1,1,1)
    Public useTransparency1Flag As Integer = 0                  'Flag for use of transparency default (1,1,1,1)

#End Region

#Region "Meshing to form landscape with interpolated sides"
#End Region

#Region "Binary DEM write file parameters"
    ''' <summary>
    ''' The element types are 8, 16, 32 and 64 bits wide, in that order. All four start as Nothing
    ''' until sized.
    ''' </summary>
    Public VtoNear_8x8() As Byte                            'DEM elevation array for DEM size
    Public VtoNear_16x16() As Short                         'DEM elevation array for DEM size
    Public VtoNear_32x32() As Integer                       'DEM elevation array for DEM size
    Public VtoNear_64x64() As Long                          'DEM elevation array for DEM size

    Public demBitsPerPixel As Integer = 8                   'Number of bits per pixel for binary DEM save
    Public demColumns As Integer = 0                        'Number of columns for saving binary DEM files
    Public demRows As Integer = 0                           'Number of rows for saving binary DEM files
    Public demXSpacing As Double = 0.0                      'X Spacing between adjacent values in elevation grid
    Public demYSpacing As Double = 0.0                      'Y Spacing between adjacent values in elevation grid
    Public demMinHeight As Double = 0.0                     'Minimum grid height value in input data
    Public demMaxHeight As Double = 0.0                     'Maximum grid height value in input data
    Public demXOffset As Integer = 0                        'X Offset to first data point (e.g. store -10, add 10. first data point is at x = 0.0)
    Public demYOffset As Integer = 0                        'Y Offset to first data point (e.g. store -10, add 10. first data point is at y = 0.0)

#End Region

#Region "Bitmap to DEM file parameters"

    Public demSeaLevelFlag As Integer = 0                   'Use sea level for Bitmap to DEM file conversion
    Public demBelowFactor As Single = 10.0F                 'Multiplier factor for bitmap values below SeaLevel
    Public demAboveFactor As Single = 10.0F                 'Multiplier factor for bitmap values above SeaLevel

#End Region

#Region "Extrude to vertical bevels options flags and variables"

    Public extrudeModeFlag As Integer = 0                    'Calculate bevels to form walls instead of E-A-I wedges
    Public bevelSetsFlag As Integer = 0                      'Add upper and lower bevel sets to create bevel profile

#End Region

#Region "Global memory buffer for adding text and editing layers fields"

    ''' <summary>
    ''' The upper bound is LEN_LAYER_NAME - 1, so the buffer holds exactly LEN_LAYER_NAME bytes. It
    ''' is allocated here, so Clear_All_Objects can write its first byte safely.
    ''' </summary>
    Public textName(LEN_LAYER_NAME - 1) As Byte                 'Used by "Add Text" dialog, the layer name
    Public textNextLayer As Integer = 0                     'For the add text dialog

    Public editName(LEN_LAYER_NAME - 1) As Byte                 'Used by "Edit Layers" dialog, the layer name
    Public editNextLayer As Integer = 0                     'For the edit layers dialog

    Public editMoveVertexX As Double = 0.0                  'Dialog box prompts
    Public editMoveVertexY As Double = 0.0
    Public editMoveVertexZ As Double = 0.0
    Public editMoveVertexStep As Double = 1.0               'Step size for Move Vertices command

    Public editRotateXAngle As Double = 0.0                 'Rotate Vertices angles to be input by user
    Public editRotateYAngle As Double = 0.0
    Public editRotateZAngle As Double = 0.0
    Public editRotateStepAngle As Double = 5.0              'Step angle for hot key rotations

    Public editScaleXFactor As Double = 1.0                 'Scale Factors for Scale command
    Public editScaleYFactor As Double = 1.0
    Public editScaleZFactor As Double = 1.0
    Public editScaleStepFactor As Double = 0.1              'Factor for hot key scaling

    Public editGridSize As Double = 0.01                    'Size for grid used in snapping vertices
    Public editSnapKeepRelativeFlag As Integer = 1          'True to keep relative positions during snap

#End Region

#Region "Extrude to vertical bevels options flags and variables"

    Public upperBevelsCount As Integer = 0                  'Number of Upper Bevels
    Public lowerBevelsCount As Integer = 0                  'Number of Lower Bevels

    ''' <summary>
    ''' Each bevel array holds 21 values, indexes 0 to 20. upperBevelsCount and lowerBevelsCount
    ''' above 21 would index past the end.
    ''' </summary>
    Public upperBevelsWidth(20) As Double
    Public upperBevelsHeight(20) As Double
    Public lowerBevelsWidth(20) As Double
    Public lowerBevelsHeight(20) As Double

#End Region

#Region "Extrude KeyPress options flags and variables"

    Public extrude2D_open As Integer = 0                    'Flag if an At3dExtrude2D file is open, 1 = open
    Public extrude2D_typeFlag As Integer = 0                'Type of resulting polygons, 1 = Quads, 0 = Triangles
    ''' <summary>
    ''' Six values, indexes 0 to 5.
    ''' </summary>
    Public extrude2D_minMax(5) As Double                    'Minimum and maximum vertices at sides
    Public extrude2D_xRotation As Double = 0.0              'X Rotation to set Extrude normal
    Public extrude2D_yRotation As Double = 0.0              'Y Rotation to set Extrude normal
    Public extrude2D_zRotation As Double = 0.0              'Z Rotation to set Extrude normal
    Public extrude2D_thickness As Double = 0.0              'Rotation preserves thickness
    Public extrude2D_adjustLocation As Double = 0.0         'Adjust the location of the shape up or down
    Public extrude2D_stepAngle As Double = 5.0              'Angle in degrees to step for KeyPress rotations
    Public extrude2D_layerPtr As Integer = 0                'Layer list pointer before this extrusion began
    Public extrude2D_layerName(LEN_LAYER_NAME - 1) As Byte

#End Region

#Region "Write VRML object and format options"

    Public vrmlByChiefArchitectFlag As Integer = 0          'True to save DXFs with big chief fonts for Chief Architecgt
    Public vrmlMiterJointExtrusionFlag As Integer = 0       'Use miter joints in extrusions

#End Region

#Region "Write Kerkythea 3D model options flags"

    Public kerkytheaUseRadianceFlag As Integer = 1              'Use Kerkythea Radiance Engine
    Public kerkytheaRadianceEmitterFlag As Integer = 0
    Public kerkytheaUsePngAlphaMasksFlag As Integer = 0         'Use PNG transparency masks
    Public kerkytheaDirectionalAsSpotFlag As Integer = 1        'Used Directional As Spot in Kerkythea
    Public kerkytheaPointAsSpotFlag As Integer = 0              'Used Point as Spot in Kerkythea
    Public kerkytheaPointUpFlag As Integer = 0                  'Used Point light points Up in Kerkythea

    Public kerkytheaDirectionalAttenuationFlag As Integer = 1   'Defines Kerkythea Directional Light Attenuation state
    Public kerkytheaPointAttenuationFlag As Integer = 1         'Defines Kerkythea Point Light Attenuation type
    Public kerkytheaSpotAttenuationFlag As Integer = 1          'Defines Kerkythea Spot Light Attenuation type

    Public kerkytheaSpotReplaceFlag As Integer = 0              'Replace Spot Light with Point string
    Public kerkytheaSpotUseHotFractionFlag As Integer = 1       'Defines Use Higher Fraction value Override

    Public kerkytheaDirectionalShadowFlag As Integer = 1        'Defines Kerkythea Directional Light Has Shadow state
    Public kerkytheaDirectionalSoftShadowFlag As Integer = 1    'Defines Kerkythea Directional Light Has Soft Shadow state
    Public kerkytheaDirectionalGlobalPhotonsFlag As Integer = 1 'Defines Kerkythea Directional Light Has Global Photons state
    Public kerkytheaDirectionalCausticPhotonsFlag As Integer = 1 'Defines Kerkythea Directional Light Has Caustic Photons state
    Public kerkytheaDirectionalNegativeFlag As Integer = 0      'Defines Kerkythea Directional Light Is Negative state

    Public kerkytheaPointShadowFlag As Integer = 1              'Defines Kerkythea Point Light Has Shadow state
    Public kerkytheaPointSoftShadowFlag As Integer = 1          'Defines Kerkythea Point Light Has Soft Shadow state
    Public kerkytheaPointGlobalPhotonsFlag As Integer = 1       'Defines Kerkythea Point Light Has Global Photons state
    Public kerkytheaPointCausticPhotonsFlag As Integer = 1      'Defines Kerkythea Point Light Has Caustic Photons state
    Public kerkytheaPointNegativeFlag As Integer = 0            'Defines Kerkythea Point Light Is Negative state

    Public kerkytheaSpotShadowFlag As Integer = 1               'Defines Kerkythea Spot Light Has Shadow state
    Public kerkytheaSpotSoftShadowFlag As Integer = 1           'Defines Kerkythea Spot Light Has Soft Shadow state
    Public kerkytheaSpotGlobalPhotonsFlag As Integer = 1        'Defines Kerkythea Spot Light Has Global Photons state
    Public kerkytheaSpotCausticPhotonsFlag As Integer = 1       'Defines Kerkythea Spot Light Has Caustic Photons state
    Public kerkytheaSpotNegativeFlag As Integer = 0             'Defines Kerkythea Spot Light Is Negative state

    Public kerkytheaDirectionalMultiplier As Single = 1.0F      'Defines Kerkythea Directional Light Multiplier value
    Public kerkytheaPointMultiplier As Single = 1.0F            'Defines Kerkythea Point Light Multiplier value
    Public kerkytheaSpotMultiplier As Single = 1.0F             'Defines Kerkythea Spot Light Multiplier value

    Public kerkytheaDirectionalFallOff As Single = 140.0F       'Defines Kerkythea Directional Light Fall Off value
    Public kerkytheaPointFallOff As Single = 120.0F             'Defines Kerkythea Point Light Fall Off value
    Public kerkytheaSpotFallOff As Single = 130.0F              'Defines Kerkythea Spot Light Fall Off value

    Public kerkytheaDirectionalHotSpot As Single = 80.0F        'Defines Kerkythea Directional Light Hot Spot value
    Public kerkytheaPointHotSpot As Single = 30.0F              'Defines Kerkythea Point Light Hot Spot value
    Public kerkytheaSpotHotSpot As Single = 60.0F               'Defines Kerkythea Spot Light Hot Spot value

    Public kerkytheaSpotHotFraction As Single = 0.5F            'Defines Kerkythea Spot Light Hot Fraction value

    Public kerkytheaDirectionalRadius As Single = 0.2F          'Defines Kerkythea Directional Light Radius value
    Public kerkytheaPointRadius As Single = 0.2F                'Defines Kerkythea Point Light Radius value
    Public kerkytheaSpotRadius As Single = 0.2F                 'Defines Kerkythea Spot Light Radius value

#End Region

#Region "XYZ file options"
    ''' <summary>
    ''' Three characters: comma, space and semicolon.
    ''' </summary>
    Public xyzDelimiters As String = ", ;"           'List of delimiters for data scan
    Public xyzSkipDlgFlag As Integer = 0               'True to skip import dialog box

    Public xyzScanFlag As Integer = 0               'True to normalize data in memory for input XYZ files
    Public xyzBinaryFileFlag As Integer = 0         'Binary type file
    Public xyzMotorolaFlag As Integer = 0           'Type of binary file information
    Public xyzDoubleFlag As Integer = 0             'Type of binary file information
    Public xyzRows As Integer = 0                   'Rows of data
    Public xyzColumns As Integer = 0                'Columns of data

    Public xyzByColumnFlag As Integer = 0           'Flag for data scan along columns instead of rows
    Public xyzClipFlag As Integer = 0               'Flag for choosing area of data to clip
    Public xyzFromRow As Integer = 0
    Public xyzToRow As Integer = 0
    Public xyzFromColumn As Integer = 0
    Public xyzToColumn As Integer = 0
    Public xyzAxisFlag As Integer = 0               'True to draw axes on saved DXF files
    Public xyzSaveDxfFlag As Integer = 0            'True to save DXF file instead of continuing to draw in AtoDraw

    Public xyzDxfReleaseFlag As Integer = 2         'Release number for DXF files, default is r14
    '0 = Release 12, 1 = Release 13
    '2 = Release 14, 3 = Release 2000,2001
    '4 = Release 2002, 5 = Release 2004
    '6 = Release 2007, 7 = Release 2010

    Public xyzNoDataFlag As Integer = 0             'Flag for NoData, to reject input XYZ data values
    Public xyzNoDataValue As Double = -9999.0       'Value for NoData, pointer into data values
    Public xyzNoDataReplaceFlag As Integer = 0      'Flag for substituting a value for NoData
    Public xyzNoDataReplaceValue As Double = 0.0    'Value to substitute for NoData

    Public xyzScaleZFlag As Integer = 0             'Flag for scaling Z coordinates of XYZ files
    Public xyzScaleFactorZ As Double = 1.0          'Factor for scaling Z coordinates of XYZ files

    Public xyzHasIdFlag As Integer = 0              'Flag for xyz 4 doubles with first being id
    Public xyzUseIdFlag As Integer = 0              'Flag to use Id instead of x,y,z
#End Region

#Region "CAD file options"

    Public stageUseFlag As Integer = 0                  'Used to set ground mesh grid for objects
    Public stageOriginFlag As Integer = 0               'True to draw stage origin lines
    Public stageSquaresFlag As Integer = 0              'True to draw stage squares
    Public stageImageFlag As Integer = 0                'True to draw stage image
    Public stageSpacing As Double = 1.0                 'User units between gridlines
    Public stageWidth As Double = 20.0                  'Total width from Z axis
    Public stageDepth As Double = 20.0                  'Total depth from X axis
    Public stageOriginX As Double = 0.0                 'True stage world origin location
    Public stageOriginY As Double = 0.0
#End Region

#Region "Reduce polygons dialog array and variables"

    Public reducePolygonsNextLayer As Integer = 0           'For the Reduce Polygins dialog
    Public reducePolygonsVertices0 As Integer = 0           'Number of starting vertices
    Public reducePolygonsVertices1 As Integer = 0           'Number of ending vertices if > 0
    Public reducePolygonsTriangles0 As Integer = 0          'Number of starting triangles
    Public reducePolygonsTriangles1 As Integer = 0          'Number of ending triangles if > 0
    Public reducePolygonsStep As Integer = 100              'Step for reporting progress

#End Region

#Region "Background Image Load and Save dialog array and variables"
    Public backgroundImageUseFlag As Integer = 0             'Flag for turning on background image
#End Region

#Region "Bitmap to 3D variables"

    Public bitmapTo3D_SkipDlg_Flag As Integer = 0           'Flag for skipping dialog
    Public bitmapTo3D_Decode0_Flag As Integer = 0           'Flag for decoding using Big Endian

    Public bitmapTo3D_SaveOutlines_Flag As Integer = 0      'Flag for saving quad layer outlines
    Public bitmapTo3D_JoinOutlines_Flag As Integer = 1      'Flag for joining quad layer outlines
    Public bitmapTo3D_AddFaces_Flag As Integer = 1          'Flag for adding quad faces to quad layer
    Public bitmapTo3D_Extrude_Flag As Integer = 1           'Flag for extruding quad faces
    Public bitmapTo3D_ExtrudeHeight As Double = 10.0        'Extrude height of PNG files

#End Region

#Region "Bitmap to DEM variables"
    Public bitmapToDem_SkipDlg_Flag As Integer = 0          'Flag for skipping dialog

    Public bitmapToDem_SeaLevel_Flag As Integer = 0           'Save PNG outlines as layer group
    Public bitmapToDem_BelowMultiplier As Double = 1.0        'Factor for values below sea level
    Public bitmapToDem_AboveMultiplier As Double = 10.0       'Factor for values above sea level
    Public bitmapToDem_MinHeight As Double = 0.0              'Min height for heightfield
    Public bitmapToDem_XY_Spacing As Double = 30.0            'Default XY Spacing

#End Region

#Region "modo Setup Variables"
    Public modoCameraSunlightFlag As Integer = 1        'False turns off Camera Sunlights
    Public modoHierarchyFlag As Integer = 0             'True writes grouping and instancing infornmation
    Public modoWithJointsFlag As Integer = 0            'True writes NULL Items for Joint pivots
#End Region

#Region "Layer Min Max variables"
    Public layerMinMaxName(LEN_LAYER_NAME - 1) As Byte      'Used by "Min Max" dialog, the layer name
    Public layerMinMaxNextLayer As Integer = 0          'For the Min Max dialog
#End Region

#Region "OpenGL Directional Lights"
    ''' <summary>
    ''' Eight lights, indexes 0 to 7. oglSelectedLight indexes this array, so it must stay in that
    ''' range.
    ''' </summary>
    Public oglDirectionalLights(7) As OGL_LIGHT
    Public oglSelectedLight As Integer = 0
#End Region

#Region "KML Export variables"

    ''' <summary>
    ''' Five labels, indexes 0 to 4. Both altitude mode flags index this array and default to 1,
    ''' which selects "relativeToGround".
    ''' </summary>
    Public kmlAltitudeModeLabels(4) As String                  'Altitude Mode Labels
    Public kmlModel_Altitude_Mode_Flag As Integer = 1                           'Index of Altitude Mode Label used here

    Public kmlLookAt_Altitude_Mode_Flag As Integer = 1                          'Index of LookAt Altitude Mode Label used here

    Public kmlModel_Latitude_Degrees As Integer = 0
    Public kmlModel_Latitude_Minutes As Integer = 0
    Public kmlModel_Latitude_Seconds As Double = 0.0
    Public kmlModel_Latitude_Sign As Integer = 0
    Public kmlModel_Longitude_Degrees As Integer = 0
    Public kmlModel_Longitude_Minutes As Integer = 0
    Public kmlModel_Longitude_Seconds As Double = 0.0
    Public kmlModel_Longitude_Sign As Integer = 0
    Public kmlModel_Altitude As Double = 0.0
    Public kmlModel_Heading As Double = 0.0
    Public kmlModel_Tilt As Double = 0.0
    Public kmlModel_Roll As Double = 0.0
    Public kmlModel_Scale_X As Double = 1.0
    Public kmlModel_Scale_Y As Double = 1.0
    Public kmlModel_Scale_Z As Double = 1.0

    Public kmlLookAt_Latitude_Degrees As Integer = 0
    Public kmlLookAt_Latitude_Minutes As Integer = 0
    Public kmlLookAt_Latitude_Seconds As Double = 0.0
    Public kmlLookAt_Latitude_Sign As Integer = 0
    Public kmlLookAt_Longitude_Degrees As Integer = 0
    Public kmlLookAt_Longitude_Minutes As Integer = 0
    Public kmlLookAt_Longitude_Seconds As Double = 0.0
    Public kmlLookAt_Longitude_Sign As Integer = 0
    Public kmlLookAt_Altitude As Double = 0.0
    Public kmlLookAt_Heading As Double = 0.0
    Public kmlLookAt_Tilt As Double = 0.0
    Public kmlLookAt_Range As Double = 0.0

    Public kmlPlacemarkName As String = "Model"         'Placemark Object Name

    Public kmlModelsFolderName As String = "Models"     'Models Folder Name
    Public kmlImagesFolderName As String = "Images"     'Images Folder Name

    Public kmlUseModelsFolderFlag As Integer = 1
    Public kmlUseImagesFolderFlag As Integer = 1

#End Region

#Region "Collada output options"
    Public colladaOutputUpAxisFlag As Integer = 1               '0 = Y_UP = default, 1 = Z_UP
#End Region

#Region "Software controlled flags"
    Public grabKeyboardFocusFlag As Integer = 0                 'True for AtoDraw to grab keyboard focus
    Public alwaysShowCameraCursorFlag As Integer = 0            'True to always show camera cursor
    Public debugStopMessagesFlag As Integer = 0                 'True to show debug messages when AtoStop files are found
    Public checkFixTransparenciesFlag As Integer = 1            'True to check and fix transparency data values
    Public kmzInputModelFactorsFlag As Integer = 0              'True to get input Model Altitude factors from Dialog
    Public alwaysWriteColladaTransparencyFlag As Integer = 0    'True to always write transparency files for Collada
    Public mayaVersion As String = "6.0"
#End Region

#Region "DirectX Export Options"
    Public directxFramePrefix As String = "Frame_"
    Public directxMaterialPrefix As String = "Mat_"
    Public useDirectxFramePrefixFlag As Integer = 1
    Public useDirectxMaterialPrefixFlag As Integer = 1
#End Region

    ''' <summary>
    ''' Fills the format, render, background and texture tables by position. Each table's count and
    ''' selected index are set from the row order written here. The index fields select rows, not
    ''' type numbers, so inserting, removing or reordering rows changes which entry an index points
    ''' at.
    ''' </summary>
    Public Sub New()
        Dim ii As Integer

        'Initialize all input file choices

        'The following values MUST match the Reader enum in CAt3d.h!
        '
        'To add or modify a reader:
        '1) Add its appropriate At3d_InType reader enum in CAt3d.cpp
        '2) Add its associated reader prototype routine in CAt3d.cpp
        '3) Add its associated reader code in CAt3dTypeRead.cpp
        '4) Add its shortName, label, and extension here
        'Oh and change the MAX_INPUT_TYPES in At3dConst.vb too!
        ii = 0
        ' Each row pairs a library type number with a menu label and an extension pattern. Rows
        ' are ordered by label, not by type number. In the extension list, the first pattern has
        ' only its leading '.', and later patterns carry '*.', as in ".3dm;*.3dmf".
        inType(ii) = 29 : inLabel(ii) = "3D Metafile" : inExt(ii) = ".3dm;*.3dmf"
        ii += 1
        inType(ii) = 6 : inLabel(ii) = "3D Studio" : inExt(ii) = ".3ds;*.asc;*.prj"
        ii += 1
        ' This type number is taken from LEN_XYZ_DELIMITERS, so it moves whenever that constant is
        ' changed.
        inType(ii) = LEN_XYZ_DELIMITERS : inLabel(ii) = "ArcInfo ASCII Grid" : inExt(ii) = ".asc"
        ii += 1
        inType(ii) = 35 : inLabel(ii) = "ASCII DEM" : inExt(ii) = ".txt"
        ii += 1
        inType(ii) = 12 : inLabel(ii) = "Binary DEM" : inExt(ii) = ".bin"
        ii += 1
        inType(ii) = 16 : inLabel(ii) = "Bitmap To 3D" : inExt(ii) = ".bmp;*.gif;*.iff;*.jpg;*.png;*.tga;*.tif"
        ii += 1
        inType(ii) = 17 : inLabel(ii) = "Bitmap To DEM" : inExt(ii) = ".bmp;*.gif;*.iff;*.jpg;*.png;*.tga;*.tif"
        ii += 1
        inType(ii) = 45 : inLabel(ii) = "CableMod" : inExt(ii) = ".xml"
        ii += 1
        inType(ii) = 34 : inLabel(ii) = "CDED" : inExt(ii) = ".dem"
        ii += 1
        inType(ii) = 42 : inLabel(ii) = "Collada" : inExt(ii) = ".dae"
        ii += 1
        inType(ii) = 0 : inLabel(ii) = "DXF" : inExt(ii) = ".dxf"
        ii += 1
        ' This row shares ".dxf" with the row above. Several other extensions (".dem", ".txt",
        ' ".asc", ".xyz", ".iff") also appear more than once, so only the type number tells the
        ' rows apart.
        inType(ii) = 24 : inLabel(ii) = "_DXF Point Cloud" : inExt(ii) = ".dxf"
        ii += 1
        inType(ii) = 14 : inLabel(ii) = "IFF To 3D" : inExt(ii) = ".iff"
        ii += 1
        inType(ii) = 15 : inLabel(ii) = "IFF To DEM" : inExt(ii) = ".iff"
        ii += 1
        inType(ii) = 48 : inLabel(ii) = "Google Earth KMZ" : inExt(ii) = ".kmz"
        ii += 1
        inType(ii) = 2 : inLabel(ii) = "Imagine / Turbo Silver 3.0" : inExt(ii) = ".iob"
        ii += 1
        inType(ii) = 21 : inLabel(ii) = "Lightscape" : inExt(ii) = ".lp"
        ii += 1
        inType(ii) = 3 : inLabel(ii) = "LightWave" : inExt(ii) = ".lwo"
        ii += 1
        inType(ii) = 23 : inLabel(ii) = "Maya RTG" : inExt(ii) = ".rtg"
        ii += 1
        inType(ii) = 37 : inLabel(ii) = "MaxNC Digital Probe" : inExt(ii) = ".txt"
        ii += 1
        inType(ii) = 31 : inLabel(ii) = "MicroDEM" : inExt(ii) = ".dem"
        ii += 1
        inType(ii) = 47 : inLabel(ii) = "modo" : inExt(ii) = ".lxo"
        ii += 1
        inType(ii) = 41 : inLabel(ii) = "NASTRAN" : inExt(ii) = ".bdf"
        ii += 1
        ' This type number is taken from BEVELS_ARRAY_TOTAL, so it moves whenever that constant is
        ' changed.
        inType(ii) = BEVELS_ARRAY_TOTAL : inLabel(ii) = "RealiMation" : inExt(ii) = ".rbs"
        ii += 1
        inType(ii) = 22 : inLabel(ii) = "RenderWare" : inExt(ii) = ".rwx"
        ii += 1
        inType(ii) = 44 : inLabel(ii) = "Satellite Tool Kit" : inExt(ii) = ".mdl"
        ii += 1
        inType(ii) = 10 : inLabel(ii) = "Scenery Animator" : inExt(ii) = ".land"
        ii += 1
        inType(ii) = 5 : inLabel(ii) = "Sculpt" : inExt(ii) = ".scene"
        ii += 1
        inType(ii) = 38 : inLabel(ii) = "ShopBot Digital Probe" : inExt(ii) = ".sbp"
        ii += 1
        inType(ii) = 9 : inLabel(ii) = "StereoLithography" : inExt(ii) = ".stl"
        ii += 1
        inType(ii) = 43 : inLabel(ii) = "Techplot" : inExt(ii) = ".dat"
        ii += 1
        inType(ii) = 7 : inLabel(ii) = "trueSpace" : inExt(ii) = ".cob;*.coa"
        ii += 1
        inType(ii) = 32 : inLabel(ii) = "USGS GTOPO30/SRTM30" : inExt(ii) = ".dem"
        ii += 1
        inType(ii) = 13 : inLabel(ii) = "USGS 1 degree DEM" : inExt(ii) = ".dem"
        ii += 1
        ' This extension entry is a file name ending rather than a bare extension.
        inType(ii) = 25 : inLabel(ii) = "USGS SDTS" : inExt(ii) = "catd.ddf"
        ii += 1
        ' This extension entry already starts with '*', unlike the other rows.
        inType(ii) = 33 : inLabel(ii) = "USGS SRTM-1/SRTM-3" : inExt(ii) = "*.hgt"
        ii += 1
        inType(ii) = 4 : inLabel(ii) = "VideoScape" : inExt(ii) = ".geo"
        ii += 1
        inType(ii) = 11 : inLabel(ii) = "VistaPro" : inExt(ii) = ".dem"
        ii += 1
        inType(ii) = 18 : inLabel(ii) = "VRML" : inExt(ii) = ".wrl"
        ii += 1
        inType(ii) = 8 : inLabel(ii) = "Wavefront" : inExt(ii) = ".obj"
        ii += 1
        inType(ii) = 30 : inLabel(ii) = "XGL, ZGL" : inExt(ii) = ".xgl;*.zgl"
        ii += 1
        inType(ii) = 19 : inLabel(ii) = "XYZ" : inExt(ii) = ".xyz"
        ii += 1
        inType(ii) = 26 : inLabel(ii) = "XYZ (No Mesh)" : inExt(ii) = ".xyz"
        ii += 1
        ' ii has advanced once per row, so inCount is 43 here.
        inCount = ii                                'Number of input choices 
        ' Row 17 is "LightWave" (type 3), counting from "3D Metafile" at row 0. Adding or removing
        ' a row before it changes the default input choice.
        inIndex = 17                                 'Index of selected input choice


        'Initialize all output file choices

        'The following values MUST match the Reader enum in CAt3d.h!
        '
        'To add or modify a writer:
        '1) Add its appropriate At3d_OutType writer enum in CAt3d.cpp
        '2) Add its associated writer prototype routine in CAt3d.cpp
        '3) Add its associated writer code in CAt3dTypeWrite.cpp
        '4) Add its shortName, label, and extension here
        'Oh and change the MAX_OUTPUT_TYPES in At3dConst.vb too!

        ii = 0
        ' Writer rows follow the same layout as the reader rows: type number, menu label,
        ' extension. They are ordered by label, and several extensions (".iob", ".lwo", ".x",
        ' ".stl", ".wrl", ".xml", ".asc", ".dxf") are shared.
        outType(ii) = 25 : outLabel(ii) = "3D Metafile (ASCII)" : outExt(ii) = ".3dmf"
        ii += 1
        outType(ii) = 26 : outLabel(ii) = "3D Metafile (Binary)" : outExt(ii) = ".3dmf"
        ii += 1
        outType(ii) = 9 : outLabel(ii) = "3D Studio (ASCII)" : outExt(ii) = ".asc"
        ii += 1
        outType(ii) = 8 : outLabel(ii) = "3D Studio (Binary)" : outExt(ii) = ".3ds"
        ii += 1
        outType(ii) = 37 : outLabel(ii) = "ArcInfo ASCII Grid" : outExt(ii) = ".asc"
        ii += 1
        outType(ii) = 17 : outLabel(ii) = "Binary DEM" : outExt(ii) = ".bin"
        ii += 1
        outType(ii) = 18 : outLabel(ii) = "Bitmap" : outExt(ii) = ".png"
        ii += 1
        outType(ii) = 38 : outLabel(ii) = "DEM Contour Lines" : outExt(ii) = ".dxf"
        ii += 1
        outType(ii) = 35 : outLabel(ii) = "DEM Contour Map" : outExt(ii) = ".bmp"
        ii += 1
        outType(ii) = 41 : outLabel(ii) = "CableMod" : outExt(ii) = ".xml"
        ii += 1
        outType(ii) = 39 : outLabel(ii) = "Collada" : outExt(ii) = ".dae"
        ii += 1
        outType(ii) = 29 : outLabel(ii) = "DirectX (ASCII)" : outExt(ii) = ".x"
        ii += 1
        outType(ii) = 30 : outLabel(ii) = "DirectX (Binary)" : outExt(ii) = ".x"
        ii += 1
        outType(ii) = 0 : outLabel(ii) = "DXF" : outExt(ii) = ".dxf"
        ii += 1
        outType(ii) = 44 : outLabel(ii) = "Google Earth KMZ" : outExt(ii) = ".kmz"
        ii += 1
        outType(ii) = 1 : outLabel(ii) = "Imagine (original)" : outExt(ii) = ".iob"
        ii += 1
        outType(ii) = 2 : outLabel(ii) = "Imagine (huge objects)" : outExt(ii) = ".iob"
        ii += 1
        outType(ii) = 42 : outLabel(ii) = "Kerkythea" : outExt(ii) = ".xml"
        ii += 1
        outType(ii) = 23 : outLabel(ii) = "Lightscape" : outExt(ii) = ".lp"
        ii += 1
        outType(ii) = 4 : outLabel(ii) = "LightWave (original)" : outExt(ii) = ".lwo"
        ii += 1
        outType(ii) = 5 : outLabel(ii) = "LightWave (huge objects)" : outExt(ii) = ".lwo"
        ii += 1
        outType(ii) = 27 : outLabel(ii) = "Maya MA" : outExt(ii) = ".ma"
        ii += 1
        outType(ii) = 43 : outLabel(ii) = "modo" : outExt(ii) = ".lxo"
        ii += 1
        outType(ii) = 36 : outLabel(ii) = "Open Inventor" : outExt(ii) = ".iv"
        ii += 1
        outType(ii) = 21 : outLabel(ii) = "POVRay" : outExt(ii) = ".pov"
        ii += 1
        outType(ii) = 22 : outLabel(ii) = "RealiMation" : outExt(ii) = ".rbs"
        ii += 1
        outType(ii) = 24 : outLabel(ii) = "RenderWare" : outExt(ii) = ".rwx"
        ii += 1
        ' This type number is taken from LEN_XYZ_DELIMITERS, the same constant used by the ArcInfo
        ' reader row, so it moves whenever that constant is changed.
        outType(ii) = LEN_XYZ_DELIMITERS : outLabel(ii) = "Satellite Tool Kit" : outExt(ii) = ".mdl"
        ii += 1
        outType(ii) = 15 : outLabel(ii) = "Scenery Animator" : outExt(ii) = ".land"
        ii += 1
        outType(ii) = 7 : outLabel(ii) = "Sculpt" : outExt(ii) = ".scene"
        ii += 1
        outType(ii) = 31 : outLabel(ii) = "Softimage!XSI (ASCII)" : outExt(ii) = ".xsi"
        ii += 1
        outType(ii) = 13 : outLabel(ii) = "StereoLithography (ASCII)" : outExt(ii) = ".stl"
        ii += 1
        outType(ii) = 14 : outLabel(ii) = "StereoLithography (Binary)" : outExt(ii) = ".stl"
        ii += 1
        outType(ii) = 11 : outLabel(ii) = "trueSpace (ASCII)" : outExt(ii) = ".coa"
        ii += 1
        outType(ii) = 10 : outLabel(ii) = "trueSpace (Binary)" : outExt(ii) = ".cob"
        ii += 1
        outType(ii) = 3 : outLabel(ii) = "TurboSilver" : outExt(ii) = ".iob"
        ii += 1
        outType(ii) = 6 : outLabel(ii) = "VideoScape" : outExt(ii) = ".geo"
        ii += 1
        outType(ii) = 28 : outLabel(ii) = "Viewpoint Scene" : outExt(ii) = ".mtx"
        ii += 1
        outType(ii) = 16 : outLabel(ii) = "VistaPro" : outExt(ii) = ".dem"
        ii += 1
        outType(ii) = 19 : outLabel(ii) = "VRML 1" : outExt(ii) = ".wrl"
        ii += 1
        ' This type number is taken from BEVELS_ARRAY_TOTAL, the same constant used by the
        ' RealiMation reader row, so it moves whenever that constant is changed.
        outType(ii) = BEVELS_ARRAY_TOTAL : outLabel(ii) = "VRML 2" : outExt(ii) = ".wrl"
        ii += 1
        outType(ii) = 12 : outLabel(ii) = "Wavefront" : outExt(ii) = ".obj"
        ii += 1
        outType(ii) = 33 : outLabel(ii) = "X3D" : outExt(ii) = ".x3d"
        ii += 1
        outType(ii) = 32 : outLabel(ii) = "XGL" : outExt(ii) = ".xgl"
        ii += 1
        outType(ii) = 34 : outLabel(ii) = "ZGL" : outExt(ii) = ".zgl"
        ii += 1
        ' ii has advanced once per row, so outCount is 45 here.
        outCount = ii                                'Number of output choices
        ' Row 19 is "LightWave (original)" (type 4). Adding or removing a row before it changes
        ' the default output choice.
        outIndex = 19                                'Index of selected output choice


        'Initialize all OpenGL render types
        ii = 0
        ' Rows are not in type order: rows 6, 7 and 8 hold types 7, 8 and 6. Code that selects a
        ' render mode must read oglRenderType at the index, not use the index as the type.
        oglRenderType(ii) = 0 : oglRenderLabel(ii) = "Point cloud"          'Draw as points
        ii += 1
        oglRenderType(ii) = 1 : oglRenderLabel(ii) = "Bounding boxes"       'Draw as boouding boxes
        ii += 1
        oglRenderType(ii) = 2 : oglRenderLabel(ii) = "One Color wireframe"
        ii += 1
        oglRenderType(ii) = 3 : oglRenderLabel(ii) = "One Color hidden wireframe"
        ii += 1
        oglRenderType(ii) = 4 : oglRenderLabel(ii) = "Multi color wireframe"
        ii += 1
        oglRenderType(ii) = 5 : oglRenderLabel(ii) = "Multi color hidden wireframe"
        ii += 1
        oglRenderType(ii) = 7 : oglRenderLabel(ii) = "Flat shading"         'Draw as flat filled polygons
        ii += 1
        oglRenderType(ii) = 8 : oglRenderLabel(ii) = "Smooth shading"       'Draw as smooth filled polygons
        ii += 1
        oglRenderType(ii) = 6 : oglRenderLabel(ii) = "Flat shading with edge"
        ii += 1
        oglRenderType(ii) = 9 : oglRenderLabel(ii) = "Smooth shading with edge" 'Draw as smooth filled polygons

        ' This last increment counts the tenth row, so oglRenderCount becomes 10, matching the ten
        ' slots.
        ii += 1
        oglRenderCount = ii                   'Number of OpenGL render types
        ' Row 7 is "Smooth shading", whose type is 8.
        oglRenderIndex = 7                    'Index for selected OpenGL render type


        'Initialize all 3D background types
        ii = 0
        '    If you add or modify a background, change the MAX_BKGRNDS in AtoConst.cpp

        backgroundType(ii) = 0 : backgroundLabel(ii) = "DXF Drawings"  'No Background
        ii += 1
        backgroundType(ii) = 256 : backgroundLabel(ii) = "Color Shades"  'Read from DXF images
        ii += 1
        backgroundType(ii) = 257 : backgroundLabel(ii) = "Grey Shades"  'Read Color shades or Grey Shades
        ii += 1
        backgroundType(ii) = 272 : backgroundLabel(ii) = "OpenGL"     'Use OpenGL 
        ii += 1
        backgroundType(ii) = 244 : backgroundLabel(ii) = "Landscapes"    'VRML Landscape SkyAngle, Sky Color, Ground Angle, Ground Color
        ii += 1
        backgroundCount = ii                              'Number of Background choices 
        ' Row 3 is "OpenGL", type 272. This repeats the initializer on the field.
        backgroundIndex = 3                                'Default index for selected type of background
        ' backgroundColor is declared without New, so its fields start at zero until they are set
        ' here.
        backgroundColor.red = 0.58
        backgroundColor.green = 0.68
        backgroundColor.blue = 0.85

        ii = 0
        textureType(ii) = 0 : textureTypeLabel(ii) = "Planar"                 'Planar Texture
        ii += 1
        textureType(ii) = 1 : textureTypeLabel(ii) = "Cylindrical"        'Cylindrical Texture
        ii += 1
        textureType(ii) = 2 : textureTypeLabel(ii) = "Spherical"        'Spherical Texture
        ii += 1
        textureTypeCount = ii             'Number of Texture Type choices 
        textureTypeIndex = 0              'Default index for selected type of texture

        ' Both axes start at 1.0. textureCenter and textureTranslation keep their zero defaults.
        textureScale(0) = 1.0         'Texture map scale, 1 by default
        textureScale(1) = 1.0

        ' meshToLandscape is declared without New, so any field not set here stays at zero.
        meshToLandscape.xSpacing = 10.0         'Save width of one soup polygon face
        meshToLandscape.ySpacing = 10.0         'Save height of one soup polygon face
        meshToLandscape.dropElevation = 0.0      'Height of sides of base
        meshToLandscape.baseThickness = 1.0

        kmlAltitudeModeLabels(0) = "clampToGround"
        kmlAltitudeModeLabels(1) = "relativeToGround"
        kmlAltitudeModeLabels(2) = "absolute"
        kmlAltitudeModeLabels(3) = "relativeToSeaFloor"
        kmlAltitudeModeLabels(4) = "clampToSeaFloor"

    End Sub

#Region "Clear all objects"
    '''<summary>Clears all objects from memory</summary>
    Public Sub Clear_All_Objects()
        ' The library-side objects are cleared first. The lines after this only reset state kept
        ' in this class.
        At3dPrototypes.At3d_Clear()

        ' Only the loaded flag, the extrude options and the dialog name buffers are reset. File
        ' names, formats, camera, bevel counts and all other settings keep their current values.
        fileLoaded = 0          'Reset flag until file gets loaded
        extrudeModeFlag = 0
        bevelSetsFlag = 0
        ' Writing 0 to the first byte leaves a zero-terminated name empty without clearing the
        ' rest of the buffer. Only the fixed-size buffers allocated at declaration are reset this
        ' way. The Nothing-initialized name arrays are left alone, and indexing them here would
        ' throw.
        textName(0) = 0
        textNextLayer = 0
        editName(0) = 0
        editNextLayer = 0
        layerMinMaxName(0) = 0
        layerMinMaxNextLayer = 0
    End Sub
#End Region

End Class

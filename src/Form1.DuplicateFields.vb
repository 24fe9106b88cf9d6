' Declares a block of Form1's control fields, covering a light radio button, bitmap-to-3D options,
' a KML export tab and camera-rotation simulation inputs. It is one part of the partial Form1
' class, so these fields share one class with the form's other parts. Every field sits inside the
' #Else branch of the DESIGNTIME test. A build that defines DESIGNTIME as True therefore has none
' of them. A build that leaves the symbol undefined keeps them all, because an undefined
' conditional constant does not equal True. Option Strict Off lets code in this part use late
' binding and implicit narrowing conversions.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Bitmap
Imports System.Drawing.Color
Imports System.Drawing.Imaging.ImageAttributes
Imports System.Drawing.Rectangle
Imports System.Drawing.Graphics
Imports System.Drawing.Imaging.ImageLockMode
Imports System.Drawing.Imaging.PixelFormat
Imports System.Runtime.InteropServices.Marshal
Imports System.Math


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#If DESIGNTIME = True Then
#Else

#Region " Windows Form Designer generated code "
	''' <summary>
	''' Each field is only declared here, so it stays Nothing until a control instance is assigned
	''' to it. Because of WithEvents, any method with a Handles clause naming the field is attached
	''' to whichever instance is assigned, and reassigning the field moves those handlers to the new
	''' instance.
	''' </summary>
	Friend WithEvents OglLight0 As System.Windows.Forms.RadioButton
	''' <summary>
	''' The group box and the check box after it are separate fields, so code that reads the check
	''' box does not need the group box reference.
	''' </summary>
	Friend WithEvents BitmapTo3D_Group As System.Windows.Forms.GroupBox
	Friend WithEvents BitmapTo3D_JoinOutlines As System.Windows.Forms.CheckBox
	Friend WithEvents Convert3D_To_2D As System.Windows.Forms.Button
	''' <summary>
	''' The KML tab page and the group boxes and labels after it are plain containers and captions;
	''' renaming any of them means changing every Handles clause or reference to it.
	''' </summary>
	Friend WithEvents TabPageKml As System.Windows.Forms.TabPage
	Friend WithEvents GroupBox79 As System.Windows.Forms.GroupBox
	Friend WithEvents Label140 As System.Windows.Forms.Label
	Friend WithEvents Label141 As System.Windows.Forms.Label
	Friend WithEvents GroupBox92 As System.Windows.Forms.GroupBox
	Friend WithEvents Label142 As System.Windows.Forms.Label
	Friend WithEvents Label143 As System.Windows.Forms.Label
	Friend WithEvents GroupBox93 As System.Windows.Forms.GroupBox
	Friend WithEvents Label144 As System.Windows.Forms.Label
	Friend WithEvents Label145 As System.Windows.Forms.Label
	Friend WithEvents Label146 As System.Windows.Forms.Label
	Friend WithEvents Label147 As System.Windows.Forms.Label
	Friend WithEvents Label148 As System.Windows.Forms.Label
	Friend WithEvents Label149 As System.Windows.Forms.Label
	Friend WithEvents GroupBox94 As System.Windows.Forms.GroupBox
	Friend WithEvents Label150 As System.Windows.Forms.Label
	Friend WithEvents Label151 As System.Windows.Forms.Label
	Friend WithEvents Label152 As System.Windows.Forms.Label
	Friend WithEvents Label153 As System.Windows.Forms.Label
	Friend WithEvents Label154 As System.Windows.Forms.Label
	Friend WithEvents Label155 As System.Windows.Forms.Label
	Friend WithEvents KmlPlacemarkDescription As System.Windows.Forms.TextBox
	Friend WithEvents KmlPlacemarkName As System.Windows.Forms.TextBox
	Friend WithEvents KmlFolderDescription As System.Windows.Forms.TextBox
	Friend WithEvents KmlFolderName As System.Windows.Forms.TextBox
	''' <summary>
	''' The LookAt latitude and longitude are each held as three text boxes for degrees, minutes and
	''' seconds, so any code that combines them must read all three.
	''' </summary>
	Friend WithEvents KmlLookAtLatitudeDegrees As System.Windows.Forms.TextBox
	Friend WithEvents KmlLookAtLatitudeMinutes As System.Windows.Forms.TextBox
	Friend WithEvents KmlLookAtLatitudeSeconds As System.Windows.Forms.TextBox
	Friend WithEvents KmlLookAtLongitudeDegrees As System.Windows.Forms.TextBox
	Friend WithEvents KmlLookAtLongitudeMinutes As System.Windows.Forms.TextBox
	Friend WithEvents KmlLookAtLongitudeSeconds As System.Windows.Forms.TextBox
	Friend WithEvents KmlLookAtAltitude As System.Windows.Forms.TextBox
	Friend WithEvents KmlLookAtHeading As System.Windows.Forms.TextBox
	Friend WithEvents KmlLookAtTilt As System.Windows.Forms.TextBox
	Friend WithEvents KmlLookAtRange As System.Windows.Forms.TextBox
	''' <summary>
	''' The hemisphere of each coordinate is held in its own check box rather than as a minus sign
	''' in the degrees text.
	''' </summary>
	Friend WithEvents KmlLookAtLatitudeSign As System.Windows.Forms.CheckBox
	Friend WithEvents KmlLookAtLongitudeSign As System.Windows.Forms.CheckBox
	''' <summary>
	''' This is a ComboBox, so its selected item, not free text, carries the altitude mode.
	''' </summary>
	Friend WithEvents KmlLookAtAltitudeMode As System.Windows.Forms.ComboBox
	''' <summary>
	''' The model position repeats the LookAt layout, with sign check boxes, degree, minute and
	''' second text boxes, an altitude mode combo and an altitude. It then adds heading, tilt and
	''' roll boxes.
	''' </summary>
	Friend WithEvents KmlModelLatitudeSign As System.Windows.Forms.CheckBox
	Friend WithEvents KmlModelLatitudeSeconds As System.Windows.Forms.TextBox
	Friend WithEvents KmlModelLatitudeMinutes As System.Windows.Forms.TextBox
	Friend WithEvents KmlModelLatitudeDegrees As System.Windows.Forms.TextBox
	Friend WithEvents KmlModelAltitudeMode As System.Windows.Forms.ComboBox
	Friend WithEvents KmlModelLongitudeSign As System.Windows.Forms.CheckBox
	Friend WithEvents KmlModelAltitude As System.Windows.Forms.TextBox
	Friend WithEvents KmlModelLongitudeSeconds As System.Windows.Forms.TextBox
	Friend WithEvents KmlModelLongitudeMinutes As System.Windows.Forms.TextBox
	Friend WithEvents KmlModelLongitudeDegrees As System.Windows.Forms.TextBox
	Friend WithEvents KmlModelRoll As System.Windows.Forms.TextBox
	Friend WithEvents KmlModelTilt As System.Windows.Forms.TextBox
	Friend WithEvents KmlModelHeading As System.Windows.Forms.TextBox
	Friend WithEvents KmlCopyLatitudeLongitude As System.Windows.Forms.Button
	Friend WithEvents KmlUseModelsFolder As System.Windows.Forms.CheckBox
	Friend WithEvents KmlUseImagesFolder As System.Windows.Forms.CheckBox
	Friend WithEvents KmlModelsFolderName As System.Windows.Forms.TextBox
	Friend WithEvents KmlImagesFolderName As System.Windows.Forms.TextBox
	Friend WithEvents KmlGetDataForDll As System.Windows.Forms.Button
	''' <summary>
	''' The panel and the three check boxes after it are declared next to the KML fields but belong
	''' to the viewing controls.
	''' </summary>
	Friend WithEvents ViewPanel As System.Windows.Forms.Panel
	Friend WithEvents ReversePanDirection As System.Windows.Forms.CheckBox
	Friend WithEvents GrabKeyboardFocus As System.Windows.Forms.CheckBox
	Friend WithEvents AlwaysShowCameraCursor As System.Windows.Forms.CheckBox
	Friend WithEvents GroupBox95 As System.Windows.Forms.GroupBox
	Friend WithEvents Label156 As System.Windows.Forms.Label
	''' <summary>
	''' The X, Y and seconds values are separate text boxes, so each one is stored as text until
	''' code parses it.
	''' </summary>
	Friend WithEvents RotateCameraSimulateX As System.Windows.Forms.TextBox
	Friend WithEvents RotateCameraSimulateY As System.Windows.Forms.TextBox
	Friend WithEvents RotateCameraSimulateSeconds As System.Windows.Forms.TextBox
	Friend WithEvents Label157 As System.Windows.Forms.Label
	Friend WithEvents Label158 As System.Windows.Forms.Label
	''' <summary>
	''' Start and stop are two independent buttons, and both can be Nothing until they are assigned.
	''' </summary>
	Friend WithEvents RotateCameraSimulateStart As System.Windows.Forms.Button
	Friend WithEvents RotateCameraSimulateStop As System.Windows.Forms.Button
#End Region
#End If

End Class

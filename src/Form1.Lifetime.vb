Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.Text
Imports System.Text.ASCIIEncoding
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        ' Numbers become text with a period as the decimal point in every culture, as Val reads
        ' them back.
        System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.InvariantCulture
        InitializeComponent()
        at3dData = New CAt3dData
        If at3dData Is Nothing Then
            Exit Sub
        End If
        ' Runs only after InitializeComponent and the creation of at3dData, so both already exist
        ' when the library is started.
        Call Start_DLL()
    End Sub

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment thread for OLE features such as the
    ''' clipboard, which the TextPaste button may use.
    ''' </summary>
    <System.STAThread()> _
    Public Shared Sub Main()
        ' Runs the message loop on this thread until the form closes; closing the main form
        ' disposes it, which in turn stops the library.
        Application.Run(Form1)
    End Sub
    ''' <summary>
    ''' Starts at 0, meaning the library has not been opened yet.
    ''' </summary>
    Public DllOpen As Integer = 0 'flag : DLL has been opened

    ''' <summary>
    ''' Characters outside the range 0 to 127 encode as '?', so any non-ASCII text converted with
    ''' this encoder loses those characters.
    ''' </summary>
    Public AE As New System.Text.ASCIIEncoding()

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Called outside the disposing test, so it runs both on an explicit Dispose and on the
        ' finalizer path. It also runs before the components and base form are released.
        Call Stop_DLL()

        ' When disposing is False the call comes from the finalizer, and other managed objects
        ' must not be touched then.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Called last so the base form releases its own resources after this form's cleanup is
        ' done.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

#End Region
End Class

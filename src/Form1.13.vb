Imports VrmlDll
Imports System.ComponentModel.Design.ObjectSelectorEditor
Imports System.ComponentModel.Design
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32
Imports System.Data.OleDb
Imports UtilityLibrary.RegistryLibrary
'****************************************************************************************************************************
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
#End Region

End Class
'****************************************************************************************************************************

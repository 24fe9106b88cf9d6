Option Strict Off
Option Explicit On

Imports System
Imports System.Security
Imports System.Math
Imports System.Diagnostics.Process
Imports System.ComponentModel
Imports System.String
Imports Microsoft.Win32

Imports W3DXport
Imports at3dNet
Imports VRMLparse
Imports inifile
Imports osd
Imports rwWise
Imports Siggraph
Imports okAlert

Imports System.Windows.Forms.MessageBox
Imports System.Windows.Forms.DialogResult
Imports System.Windows.Forms.Application

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
#End Region

End Class

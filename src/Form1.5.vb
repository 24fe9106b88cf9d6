Imports gx_blackbirdTools
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32
Imports System.Math
Imports System.Int32
Imports System.Single
Imports System.Object
Imports System

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

End Class

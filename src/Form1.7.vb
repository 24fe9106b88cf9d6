Option Strict Off
Option Explicit On 

Imports System.ComponentModel
Imports System.IO.Path
Imports System.text
Imports System.Math
Imports NorvaNex.logger_lib
Imports NorvaNex.Form1
Imports NorvaNex.AtObjects
Imports NorvaNex.AtUtils
Imports NorvaNex.At3dDll
Imports NorvaNex.At3dDll.At3dDllBoostMan
Imports NorvaNex.At3dDll.At3dDllRenderMan
Imports NorvaNex.ManagedUtils
Imports Microsoft.VisualBasic.Constants
Partial Public Class Form1
	Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class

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

Imports gx_blackbirdTools
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.Int32
Imports System.Single
Imports System.Object

Imports NorvaNex.FlatLib
Imports NorvaNex.AtCoreLib.ConstantsAndDeclares
Imports NorvaNex.FlatLib.ConstantsAndDeclares
Imports NorvaNex.AtFlatLib

Imports System.IO.Path
Imports System.text
Imports NorvaNex.logger_lib
Imports NorvaNex.Form1
Imports NorvaNex.AtObjects
Imports NorvaNex.AtUtils
Imports NorvaNex.At3dDll
Imports NorvaNex.At3dDll.At3dDllBoostMan
Imports NorvaNex.At3dDll.At3dDllRenderMan
Imports NorvaNex.ManagedUtils
Imports Microsoft.VisualBasic.Constants

Imports VrmlDll
Imports System.ComponentModel.Design.ObjectSelectorEditor
Imports System.ComponentModel.Design
Imports System.Data.OleDb
Imports UtilityLibrary.RegistryLibrary

'****************************************************************************************************************************
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
#End Region

End Class
'****************************************************************************************************************************

' Resets the floating-point control word by calling the C runtime's _controlfp.
Option Explicit On 
Option Strict On

Imports System.Runtime.InteropServices

Module DotNetBugFix

    <DllImport("msvcr70.dll", EntryPoint:="_controlfp", CallingConvention:=CallingConvention.Cdecl)> _
    Public Function _controlfp(ByVal n As Integer, ByVal mask As Integer) As Integer
    End Function

    Public Sub ResetFPCR()
        Dim r As Integer
        ' The returned control word lands in r and is unused.
        r = _controlfp(&H9001F, &HFFFFF)
    End Sub
End Module

' Sets up the main form, declares sixteen-slot arrays of viewer controls, panels and skin forms,
' and frees designer components on disposal.
Option Explicit On
Option Strict On

Namespace RENSANOR
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Upper bound 15 gives indexes 0 through 15, and every slot starts as Nothing.
    ''' </summary>
    Public Cam(15) As AxULVIEWACTIVEXLib.AxULV
    Public Cambg(15) As Panel
    Public skCam(15) As AxACTIVESKINLib.AxSkinForm

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace

' Part of the main form that builds its designer controls on construction, holds three parallel
' 16-slot arrays of camera views, background panels and skin forms, and releases designer
' components on disposal.
Imports System.Math
Imports System.Runtime
Imports System.Diagnostics
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.Runtime.Serialization.Formatters
Imports System.Security.Cryptography
Imports System.Runtime.Serialization.Formatters.Binary
Imports AxACTIVESKINLib
Imports AxULVIEWACTIVEXLib
Imports ZenbeNix.Camera
Namespace ZenbeNix
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public Cam(15) As AxULV
    ''' <summary>
    ''' An upper bound of 15 gives indices 0 to 15, the same slots as Cam.
    ''' </summary>
    Public Cambg(15) As Panel
    Public skCam(15) As AxSkinForm

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, when disposing is True, and
        ' only if the designer created any.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace

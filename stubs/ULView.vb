' Stand-in for the camera view/record ActiveX control (AxULVIEWACTIVEXLib.AxULV) that ZenbeNix
' places sixteen times (Cam0-15) plus once for testing credentials (CamTest).
Namespace AxULVIEWACTIVEXLib
    Public Class _IULVEvents_CameraEventEvent
        Public param1 As Integer
        Public param2 As Integer

        Public Sub New(ByVal param1 As Integer, ByVal param2 As Integer)
            Me.param1 = param1
            Me.param2 = param2
        End Sub
    End Class

    Public Class _IULVEvents_MotionDetectEventEvent
        Public param1 As Integer
        Public param2 As Integer

        Public Sub New(ByVal param1 As Integer, ByVal param2 As Integer)
            Me.param1 = param1
            Me.param2 = param2
        End Sub
    End Class

    Public Class AxULV
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private ReadOnly m_Context As Threading.SynchronizationContext

        Public Event CameraEvent(ByVal sender As Object, ByVal e As _IULVEvents_CameraEventEvent)
        Public Event MotionDetectEvent(ByVal sender As Object, ByVal e As _IULVEvents_MotionDetectEventEvent)

        Public Sub New()
            m_Context = If(Threading.SynchronizationContext.Current, New Threading.SynchronizationContext())
        End Sub

        Public Property OcxState As AxHost.State
        Public Property RemoteHost As String = ""
        Public Property RemotePort As Integer
        Public Property UserName As String = ""
        Public Property Password As String = ""
        Public Property PreviewHWND As Integer
        Public Property PreviewWidth As Integer
        Public Property PreviewHeight As Integer
        Public Property FocusCamera As Boolean
        Public Property RecordPath As String = ""
        Public Property MotionRecordPath As String = ""
        Public Property RecFileSize As Integer
        Public Property EnableProxyServer As Boolean
        Public Property ProxyServerAddress As String = ""
        Public Property ProxyServerPort As Integer
        Public Property BypassLocalIP As Boolean
        Public Property MotionSensitivity0 As Integer
        Public Property MotionSensitivity1 As Integer
        Public Property MotionSensitivity2 As Integer

        Public Sub Play()
        End Sub

        Public Sub [Stop]()
        End Sub

        Public Function GetCGICmd(ByVal path As String) As String
            Return ""
        End Function

        Public Function Test(ByVal host As String, ByVal port As Integer, ByVal user As String, ByVal pwd As String) As Integer
            Return 0
        End Function

        Public Function StartRecord() As Integer
            Return 0
        End Function

        Public Sub StopRecord()
        End Sub

        Public Sub StartMotionRecord()
        End Sub

        Public Sub StopMotionRecord()
        End Sub

        Public Sub SnapShot(ByVal folder As String)
        End Sub

        Public Sub SnapshotMotion(ByVal file As String)
        End Sub

        Public Function SendEMail(ByVal host As String, ByVal from As String, ByVal [to] As String, ByVal user As String, ByVal pwd As String, ByVal attachment As String, ByVal subject As String) As Integer
            Return 0
        End Function

        Public Sub AudioListen()
        End Sub

        Public Sub StopAudioListen()
        End Sub

        Public Function AudioTalk() As Integer
            Return 3
        End Function

        Public Sub StopAudioTalk()
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

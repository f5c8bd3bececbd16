' Shows up to sixteen camera previews in a full-screen form, in one of several grid layouts, and
' lets the user pick the active camera by clicking its tile. Load hides the form and runs Init,
' which binds the designer panels and skins into arrays and applies the current layout through
' ChangeViewMode. ChangeViewMode dispatches to a ViewModeN routine that sizes and shows panels,
' then calls PutActiveBorder to recolour the tile borders and update camera focus and audio. State
' is shared with frmMain through SysInfo, CamInfo, m_iCamNo and frmMain.Cam. Escape or the Return
' menu item hands the previews back to frmMain and shows it again.
Namespace ZenbeNix
Public Class frmFullScreen

    ''' <summary>
    ''' Sixteen preview panels (indexes 0 to 15), indexed by camera number. They stay Nothing until
    ''' Init fills them, so nothing may index this array before Load has run.
    ''' </summary>
    Public Cambg(15) As Panel
    ''' <summary>
    ''' Skin controls whose Top, Bottom, Left and Right objects form the border of each tile, filled
    ''' by Init at the same indexes as Cambg.
    ''' </summary>
    Public skCam(15) As AxACTIVESKINLib.AxSkinForm
    Public nnn As Integer

    Private Sub frmFullScreen_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Load hides the form while the layout is built, and activation makes it visible again.
        Me.Visible = True
    End Sub


    Private Sub frmFullScreen_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub frmFullScreen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Hidden first so the panels are not seen while Init moves and resizes them.
        Me.Visible = False
        Init()
    End Sub

    Private Sub frmFullScreen_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub frmFullScreen_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown


        ' Key value 27 is Escape, which leaves full-screen mode by the same steps as the Return
        ' menu item.
        If e.KeyValue = 27 Then
            ' The previews are reattached to frmMain's panels before its layout is rebuilt and
            ' this form is hidden.
            frmMain.PutViewHWnd()
            frmMain.ChangeViewMode(SysInfo.ViewMode)
            SysInfo.FullScreenMode = False
            Me.Visible = False
            frmMain.Visible = True
        End If

       
    End Sub

    ''' <summary>
    ''' Builds the index-to-control tables that every other method here relies on, loads the skins,
    ''' and applies the current view mode.
    ''' </summary>
    Private Sub Init()

        Cambg(0) = vpCam0
        Cambg(1) = vpCam1
        Cambg(2) = vpCam2
        Cambg(3) = vpCam3
        Cambg(4) = vpCam4
        Cambg(5) = vpCam5
        Cambg(6) = vpCam6
        Cambg(7) = vpCam7
        Cambg(8) = vpCam8
        Cambg(9) = vpCam9
        Cambg(10) = vpCam10
        Cambg(11) = vpCam11
        Cambg(12) = vpCam12
        Cambg(13) = vpCam13
        Cambg(14) = vpCam14
        Cambg(15) = vpCam15

        ' Each skin sits at the same index as its panel, so PutActiveBorder can recolour the
        ' border of camera i through skCam(i).
        skCam(0) = AxSkinForm0
        skCam(1) = AxSkinForm1
        skCam(2) = AxSkinForm2
        skCam(3) = AxSkinForm3
        skCam(4) = AxSkinForm4
        skCam(5) = AxSkinForm5
        skCam(6) = AxSkinForm6
        skCam(7) = AxSkinForm7
        skCam(8) = AxSkinForm8
        skCam(9) = AxSkinForm9
        skCam(10) = AxSkinForm10
        skCam(11) = AxSkinForm11
        skCam(12) = AxSkinForm12
        skCam(13) = AxSkinForm13
        skCam(14) = AxSkinForm14
        skCam(15) = AxSkinForm15


        For i As Integer = 0 To 15
            ' Every tile loads the same Camera.skn from the application folder, so the file must
            ' be present there for the border objects to exist.
            skCam(i).SkinPath = My.Application.Info.DirectoryPath & "\Camera.skn"
        Next i

        ' Runs last because the layout routines and PutActiveBorder index into Cambg and skCam.
        ChangeViewMode(SysInfo.ViewMode)
    End Sub

    ''' <summary>
    ''' Routes each camera's video output by window handle. Mode 0 targets frmMain's panels; any
    ''' other value targets this form's panels at the same index.
    ''' </summary>
    Public Sub PutViewHWnd(ByVal iMode As Integer)
        For i As Integer = 0 To 15
            If iMode = 0 Then
                frmMain.Cam(i).PreviewHWND = CType(frmMain.Cambg(i).Handle, Integer)
            Else : frmMain.Cam(i).PreviewHWND = CType(Cambg(i).Handle, Integer)
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Recolours the borders of all sixteen tiles and sets each camera's focus. Border colour 255
    ''' marks iCam and 0 marks the others, but in view modes 0 and 5 every border is 0 because only
    ''' one tile is shown.
    ''' </summary>
    Public Sub PutActiveBorder(ByVal iCam As Integer)

        Dim script As String
        Dim i As Long
        Dim vSkinObj As New ACTIVESKINLib.SkinObject
        Dim hSkinObj As New ACTIVESKINLib.SkinObject
        Dim lSkinObj As New ACTIVESKINLib.SkinObject
        Dim rSkinObj As New ACTIVESKINLib.SkinObject

        ' The flag acts as a one-shot skip: a single call is swallowed and the flag is cleared, so
        ' the next call works normally.
        If m_bBypassActive Then
            m_bBypassActive = False
            Exit Sub
        End If

        i = 0
        ' Runs once for each i from 0 to 15, whether or not that camera is shown in the current
        ' layout.
        Do
            vSkinObj = skCam(i).SkinObject.FindObject("Top")
            hSkinObj = skCam(i).SkinObject.FindObject("Bottom")
            lSkinObj = skCam(i).SkinObject.FindObject("Left")
            rSkinObj = skCam(i).SkinObject.FindObject("Right")

            ' For example, with ViewMode 2 and iCam 7, tile 7 gets "BgColor 255 -" and the other
            ' fifteen get "BgColor 0 -".
            If SysInfo.ViewMode = 5 Or SysInfo.ViewMode = 0 Then
                script = "BgColor 0 -"
            Else : If i = iCam Then script = "BgColor 255 -" Else script = "BgColor 0 -"
            End If
            

            vSkinObj.ExecuteScript(script)
            hSkinObj.ExecuteScript(script)
            lSkinObj.ExecuteScript(script)
            rSkinObj.ExecuteScript(script)

            vSkinObj = Nothing
            hSkinObj = Nothing
            lSkinObj = Nothing
            rSkinObj = Nothing

            ' Only the chosen camera can gain focus, and it does so only when its CamInfo marks it
            ' as listening. Every other camera has focus cleared.
            If i = iCam Then
                ' Audio talk is stopped on the previously active camera only when the active
                ' camera has actually changed, which relies on the click handlers updating
                ' LastActiveCam.
                If i <> SysInfo.LastActiveCam Then
                    frmMain.Cam(SysInfo.LastActiveCam).StopAudioTalk()
                End If
                If CamInfo(i).IsListen = True Then frmMain.Cam(i).FocusCamera = True Else frmMain.Cam(i).FocusCamera = False
            Else
                frmMain.Cam(i).FocusCamera = False
            End If
            i = i + 1
        Loop Until i >= 16

    End Sub

    ''' <summary>
    ''' Selects the layout for iMode and then always refreshes the borders for SysInfo.ActiveCam,
    ''' including for modes it does not lay out.
    ''' </summary>
    Public Sub ChangeViewMode(ByVal iMode As Integer)

        Select Case iMode
            Case 0
                ViewMode0(SysInfo.ActiveCam)
            Case 1
                ViewMode1(SysInfo.ActiveCam)
            Case 2
                ViewMode2(SysInfo.ActiveCam)
            Case 3
                ViewMode3(SysInfo.ActiveCam)
            ' Mode 4 changes no layout, so the panels keep their current placement and only the
            ' borders are refreshed.
            Case 4
            Case 5
                ' Mode 5 shows a single camera, the one that m_iCamNo holds at SysInfo.ScanIndex,
                ' rather than the active camera.
                ViewMode0(CInt(m_iCamNo(SysInfo.ScanIndex)))
        End Select

        PutActiveBorder(SysInfo.ActiveCam)

    End Sub

    ''' <summary>
    ''' Single-camera layout: all panels are hidden and shrunk to 1x1, then only iCam is given the
    ''' whole form.
    ''' </summary>
    Public Sub ViewMode0(ByVal iCam As Integer)

        Dim w As Integer = Me.Size.Width
        Dim h As Integer = Me.Size.Height
        Dim i As Integer

        i = 0
        Do
            ' Shrinking the hidden panels as well as hiding them keeps a panel's old size from
            ' lingering when it is shown later.
            Cambg(i).Width = 1
            Cambg(i).Height = 1
            Cambg(i).Visible = False
            i = i + 1
        Loop Until i > 15

        Cambg(iCam).Width = w
        ' The panel is one pixel shorter than the form, while the stored and camera preview
        ' heights use the full height h.
        Cambg(iCam).Height = h - 1
        Cambg(iCam).Left = 0
        Cambg(iCam).Top = 0

        CamInfo(iCam).PrevViewWidth = w
        CamInfo(iCam).PrevViewHeight = h
        frmMain.Cam(iCam).PreviewWidth = w
        frmMain.Cam(iCam).PreviewHeight = h
        Cambg(iCam).Visible = True

    End Sub

    ''' <summary>
    ''' Two-by-two layout. It places the block of four m_iCamNo entries that contains the active
    ''' camera's list index.
    ''' </summary>
    Public Sub ViewMode1(ByVal iCam As Integer)

        Dim x, y As Integer
        Dim w As Integer = Me.Size.Width
        Dim h As Integer = Me.Size.Height
        ' "/" yields a Double that is rounded to an Integer on assignment, with ties going to
        ' even. For example, a width of 1025 gives 512.5, which becomes 512.
        Dim wd As Integer = Me.Size.Width / 2
        Dim ht As Integer = Me.Size.Height / 2
        Dim i, j, startview As Integer

        i = 0
        Do
            Cambg(i).Visible = False
            i = i + 1
        Loop Until i > 15

        j = CamInfo(iCam).Index
        ' Picks the block of four that holds the index. For example, an Index of 6 gives startview
        ' 4, so m_iCamNo(4) to m_iCamNo(7) fill the four tiles.
        Select Case j
            Case Is < 4
                startview = 0
            Case Is < 8
                startview = 4
            Case Is < 12
                startview = 8
            Case Is < 16
                startview = 12
        End Select

        i = 0
        Do
            ' m_iCamNo maps a display slot to a camera number, so y indexes Cambg, CamInfo and
            ' frmMain.Cam while i picks the grid cell.
            y = CInt(m_iCamNo(startview))
            Select Case i
                Case 0
                    Cambg(y).Left = 0
                    Cambg(y).Top = 0
                Case 1
                    Cambg(y).Left = wd
                    Cambg(y).Top = 0
                Case 2
                    Cambg(y).Left = 0
                    Cambg(y).Top = ht
                Case 3
                    Cambg(y).Left = wd
                    Cambg(y).Top = ht
            End Select

            Cambg(y).Width = wd
            Cambg(y).Height = ht

            ' The tile size is stored in CamInfo and also sent to the camera, so the video is
            ' scaled to the panel.
            CamInfo(y).PrevViewWidth = wd
            CamInfo(y).PrevViewHeight = ht
            frmMain.Cam(y).PreviewWidth = wd
            frmMain.Cam(y).PreviewHeight = ht
            Cambg(y).Visible = True

            startview = startview + 1
            If startview > 15 Then startview = 0
            i = i + 1
        Loop Until i > 3

    End Sub

    ''' <summary>
    ''' Three-by-three layout: nine consecutive m_iCamNo slots fill the grid row by row.
    ''' </summary>
    Public Sub ViewMode2(ByVal iCam As Integer)

        Dim x, y As Integer
        Dim w As Integer = Me.Size.Width
        Dim h As Integer = Me.Size.Height
        Dim wd As Integer = Me.Size.Width / 3
        Dim ht As Integer = Me.Size.Height / 3
        Dim i, j, startview As Integer

        i = 0
        Do
            Cambg(i).Visible = False
            i = i + 1
        Loop Until i > 15

        j = CamInfo(iCam).Index
        ' An Index below 9 starts at slot 0. An Index from 9 to 15 starts at slot 9, so slots 9 to
        ' 15 and then 0 and 1 are shown after the wrap below.
        Select Case j
            Case Is < 9
                startview = 0
            Case Is < 16
                startview = 9
        End Select

        i = 0
        Do
            y = CInt(m_iCamNo(startview))
            Select Case i
                Case 0
                    Cambg(y).Left = 0
                    Cambg(y).Top = 0
                Case 1
                    Cambg(y).Left = wd
                    Cambg(y).Top = 0
                Case 2
                    Cambg(y).Left = wd * 2
                    Cambg(y).Top = 0
                Case 3
                    Cambg(y).Left = 0
                    Cambg(y).Top = ht
                Case 4
                    Cambg(y).Left = wd
                    Cambg(y).Top = ht
                Case 5
                    Cambg(y).Left = wd * 2
                    Cambg(y).Top = ht
                Case 6
                    Cambg(y).Left = 0
                    Cambg(y).Top = ht * 2
                Case 7
                    Cambg(y).Left = wd
                    Cambg(y).Top = ht * 2
                Case 8
                    Cambg(y).Left = wd * 2
                    Cambg(y).Top = ht * 2
            End Select

            Cambg(y).Width = wd
            Cambg(y).Height = ht

            CamInfo(y).PrevViewWidth = wd
            CamInfo(y).PrevViewHeight = ht
            frmMain.Cam(y).PreviewWidth = wd
            frmMain.Cam(y).PreviewHeight = ht
            Cambg(y).Visible = True

            startview = startview + 1
            ' Wrapping past slot 15 back to 0 lets a block that starts late in the table still
            ' fill all nine cells.
            If startview > 15 Then startview = 0
            i = i + 1
        Loop Until i > 8

    End Sub

    ''' <summary>
    ''' Four-by-four layout. It starts at slot 0 whatever the active camera, placing cell i at
    ''' column i Mod 4 and row i \ 4.
    ''' </summary>
    Public Sub ViewMode3(ByVal iCam As Integer)

        Dim x, y As Integer
        Dim w As Integer = Me.Size.Width
        Dim h As Integer = Me.Size.Height
        ' For example, a 1920x1080 form gives 480x270 tiles, so cell 6 sits at Left 960 and Top
        ' 270.
        Dim wd As Integer = Me.Size.Width / 4
        Dim ht As Integer = Me.Size.Height / 4
        Dim i, j, startview As Integer

        i = 0
        Do
            Cambg(i).Visible = False
            i = i + 1
        Loop Until i > 15

        startview = 0
        i = 0
        Do
            y = CInt(m_iCamNo(startview))
            Select Case i
                Case 0
                    Cambg(y).Left = 0
                    Cambg(y).Top = 0
                Case 1
                    Cambg(y).Left = wd
                    Cambg(y).Top = 0
                Case 2
                    Cambg(y).Left = wd * 2
                    Cambg(y).Top = 0
                Case 3
                    Cambg(y).Left = wd * 3
                    Cambg(y).Top = 0
                Case 4
                    Cambg(y).Left = 0
                    Cambg(y).Top = ht
                Case 5
                    Cambg(y).Left = wd
                    Cambg(y).Top = ht
                Case 6
                    Cambg(y).Left = wd * 2
                    Cambg(y).Top = ht
                Case 7
                    Cambg(y).Left = wd * 3
                    Cambg(y).Top = ht
                Case 8
                    Cambg(y).Left = 0
                    Cambg(y).Top = ht * 2
                Case 9
                    Cambg(y).Left = wd
                    Cambg(y).Top = ht * 2
                Case 10
                    Cambg(y).Left = wd * 2
                    Cambg(y).Top = ht * 2
                Case 11
                    Cambg(y).Left = wd * 3
                    Cambg(y).Top = ht * 2
                Case 12
                    Cambg(y).Left = 0
                    Cambg(y).Top = ht * 3
                Case 13
                    Cambg(y).Left = wd
                    Cambg(y).Top = ht * 3
                Case 14
                    Cambg(y).Left = wd * 2
                    Cambg(y).Top = ht * 3
                Case 15
                    Cambg(y).Left = wd * 3
                    Cambg(y).Top = ht * 3
            End Select

            Cambg(y).Width = wd
            Cambg(y).Height = ht

            CamInfo(y).PrevViewWidth = wd
            CamInfo(y).PrevViewHeight = ht
            frmMain.Cam(y).PreviewWidth = wd
            frmMain.Cam(y).PreviewHeight = ht
            Cambg(y).Visible = True

            startview = startview + 1
            If startview > 15 Then startview = 0
            i = i + 1
        Loop Until i > 16

    End Sub

    Private Sub frmFullScreen_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
    End Sub

    ''' <summary>
    ''' Source 0, used by the tile clicks, selects the active camera's row in frmMain's status list.
    ''' Source 1 recolours the borders here directly.
    ''' </summary>
    Private Sub HnadleActiveCamChange(ByVal iCam As Integer, ByVal iSource As Integer)

        Select Case iSource
            Case 0
                ' The row is chosen by CamInfo(ActiveCam).Index, not by the camera number, and is
                ' selected only when at least one camera exists.
                If SysInfo.CamCount > 0 Then frmMain.lvAllCameraStatus.Items(CamInfo(SysInfo.ActiveCam).Index).Selected = True
            Case 1
                PutActiveBorder(iCam)
        End Select

    End Sub

    Private Sub vpCam0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vpCam0.Click
        ' Clicks on a tile whose camera is not assigned are ignored.
        If CamInfo(0).IsAssign Then
            ' LastActiveCam changes only on a real switch, so clicking the already active tile
            ' keeps the earlier value that PutActiveBorder compares against.
            If SysInfo.ActiveCam <> 0 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
            SysInfo.ActiveCam = 0
            HnadleActiveCamChange(0, 0)
        End If
    End Sub

    Private Sub vpCam1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vpCam1.Click
        If CamInfo(1).IsAssign Then
            If SysInfo.ActiveCam <> 1 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
            SysInfo.ActiveCam = 1
            HnadleActiveCamChange(1, 0)
        End If
    End Sub

    Private Sub vpCam2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vpCam2.Click
        If CamInfo(2).IsAssign Then
            If SysInfo.ActiveCam <> 2 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
            SysInfo.ActiveCam = 2
            HnadleActiveCamChange(2, 0)
        End If
    End Sub

    Private Sub vpCam3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vpCam3.Click
        If CamInfo(3).IsAssign Then
            If SysInfo.ActiveCam <> 3 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
            SysInfo.ActiveCam = 3
            HnadleActiveCamChange(3, 0)
        End If
    End Sub

    Private Sub vpCam4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vpCam4.Click
        If CamInfo(4).IsAssign Then
            If SysInfo.ActiveCam <> 4 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
            SysInfo.ActiveCam = 4
            HnadleActiveCamChange(4, 0)
        End If
    End Sub

    Private Sub vpCam5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vpCam5.Click
        If CamInfo(5).IsAssign Then
            If SysInfo.ActiveCam <> 5 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
            SysInfo.ActiveCam = 5
            HnadleActiveCamChange(5, 0)
        End If
    End Sub

    Private Sub vpCam6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vpCam6.Click
        If CamInfo(6).IsAssign Then
            If SysInfo.ActiveCam <> 6 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
            SysInfo.ActiveCam = 6
            HnadleActiveCamChange(6, 0)
        End If
    End Sub

    Private Sub vpCam7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vpCam7.Click
        If CamInfo(7).IsAssign Then
            If SysInfo.ActiveCam <> 7 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
            SysInfo.ActiveCam = 7
            HnadleActiveCamChange(7, 0)
        End If
    End Sub

    Private Sub vpCam8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vpCam8.Click
        If CamInfo(8).IsAssign Then
            If SysInfo.ActiveCam <> 8 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
            SysInfo.ActiveCam = 8
            HnadleActiveCamChange(8, 0)
        End If
    End Sub

    Private Sub vpCam9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vpCam9.Click
        If CamInfo(9).IsAssign Then
            If SysInfo.ActiveCam <> 9 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
            SysInfo.ActiveCam = 9
            HnadleActiveCamChange(9, 0)
        End If

    End Sub

    Private Sub vpCam10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vpCam10.Click
        If CamInfo(10).IsAssign Then
            If SysInfo.ActiveCam <> 10 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
            SysInfo.ActiveCam = 10
            HnadleActiveCamChange(10, 0)
        End If
    End Sub

    Private Sub vpCam11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vpCam11.Click
        If CamInfo(11).IsAssign Then
            If SysInfo.ActiveCam <> 11 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
            SysInfo.ActiveCam = 11
            HnadleActiveCamChange(11, 0)
        End If
    End Sub

    Private Sub vpCam12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vpCam12.Click
        If CamInfo(12).IsAssign Then
            If SysInfo.ActiveCam <> 12 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
            SysInfo.ActiveCam = 12
            HnadleActiveCamChange(12, 0)
        End If

    End Sub

    Private Sub vpCam13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vpCam13.Click
        If CamInfo(13).IsAssign Then
            If SysInfo.ActiveCam <> 13 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
            SysInfo.ActiveCam = 13
            HnadleActiveCamChange(13, 0)
        End If

    End Sub

    Private Sub vpCam14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vpCam14.Click
        If CamInfo(14).IsAssign Then
            If SysInfo.ActiveCam <> 14 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
            SysInfo.ActiveCam = 14
            HnadleActiveCamChange(14, 0)
        End If
    End Sub

    ''' <summary>
    ''' The last of sixteen handlers that follow the same pattern, each with its own fixed camera
    ''' number.
    ''' </summary>
    Private Sub vpCam15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vpCam15.Click
        If CamInfo(15).IsAssign Then
            If SysInfo.ActiveCam <> 15 Then SysInfo.LastActiveCam = SysInfo.ActiveCam
            SysInfo.ActiveCam = 15
            HnadleActiveCamChange(15, 0)
        End If
    End Sub

    ''' <summary>
    ''' Leaves full-screen mode by the same steps as Escape in the KeyDown handler: previews go back
    ''' to frmMain, its layout is rebuilt, and the forms swap visibility.
    ''' </summary>
    Private Sub ReturnToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReturnToolStripMenuItem.Click
        frmMain.PutViewHWnd()
        frmMain.ChangeViewMode(SysInfo.ViewMode)
        ' The flag is cleared before the forms swap, so code that checks FullScreenMode already
        ' sees the normal view.
        SysInfo.FullScreenMode = False
        Me.Visible = False
        frmMain.Visible = True
    End Sub


End Class
End Namespace

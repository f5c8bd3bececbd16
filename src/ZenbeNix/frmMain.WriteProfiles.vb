' Saves the form's settings to INI-style files through THBIniFile: one routine writes global
' settings from SysInfo to ULView.ulv in the application folder, and the other writes each
' camera's settings and schedules to the path in SysInfo.Profile. Both build their entries with
' EntryCreateOrReplace and write them to disk with a single Save at the end. WriteULViewProfile
' stores SysInfo.Profile as it currently is, so the default path that WriteCameraProfile assigns
' appears there only if WriteCameraProfile ran first.
Option Strict Off
Option Explicit On

Namespace ZenbeNix
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Write Profile"
    Private Sub WriteULViewProfile()
        Dim xIniFile As New THBIniFileLib.THBIniFile
        xIniFile.Filename = My.Application.Info.DirectoryPath & "\ULView.ulv"

        ' The running assembly's version is stored so the file records which build wrote it.
        xIniFile.EntryCreateOrReplace("General", "Version", My.Application.Info.Version.ToString)

        xIniFile.EntryCreateOrReplace("General", "Profile", SysInfo.Profile)
        xIniFile.EntryCreateOrReplace("General", "RecordPath", SysInfo.RecordPath)

        xIniFile.EntryCreateOrReplace("General", "FileSize", SysInfo.FileSize)
        xIniFile.EntryCreateOrReplace("General", "RecycleSize", SysInfo.RecycleSize)

        xIniFile.EntryCreateOrReplace("General", "ProxyServerHost", SysInfo.ProxyServerHost)
        xIniFile.EntryCreateOrReplace("General", "ProxyServerPort", SysInfo.ProxyServerPort)
        xIniFile.EntryCreateOrReplace("General", "EnableProxyServer", SysInfo.EnableProxyServer)
        xIniFile.EntryCreateOrReplace("General", "BypassLocalIP", SysInfo.BypassLocalIP)

        ' The Data1 and Data2 keys hold the admin ID and password.
        xIniFile.EntryCreateOrReplace("General", "Data1", SysInfo.AdminID)
        xIniFile.EntryCreateOrReplace("General", "Data2", SysInfo.AdminPWD)

        xIniFile.EntryCreateOrReplace("General", "ScanDelay", SysInfo.ScanDelay)

        'from Email
        xIniFile.EntryCreateOrReplace("General", "MailFrom", SysInfo.MailFrom)
        xIniFile.EntryCreateOrReplace("General", "MailHost", SysInfo.MailHost)
        xIniFile.EntryCreateOrReplace("General", "MailID", SysInfo.MailID)
        xIniFile.EntryCreateOrReplace("General", "MailPWD", SysInfo.MailPWD)
        xIniFile.EntryCreateOrReplace("General", "MailSubject", SysInfo.MailSubject)
        xIniFile.EntryCreateOrReplace("General", "MailTo", SysInfo.MailTo)
        xIniFile.EntryCreateOrReplace("General", "MailInterval", SysInfo.MailInterval)

        ' Add the registration key
        xIniFile.RegistrationKey = "<THBIniFile registration key>"

        ' Entries exist only in the object until this call, so leaving the routine early would
        ' lose every change made above.
        xIniFile.Save()
        xIniFile = Nothing
    End Sub

    Private Sub WriteCameraProfile()
        Dim nj, nc, ni As Integer
        Dim xIniFile As New THBIniFileLib.THBIniFile

        ' When no profile path is set, it falls back to Camera.ini in the application folder and
        ' keeps that path in SysInfo for later saves.
        If SysInfo.Profile = "" Then SysInfo.Profile = My.Application.Info.DirectoryPath & "\Camera.ini"
        xIniFile.Filename = SysInfo.Profile

        xIniFile.EntryCreateOrReplace("General", "Title", My.Application.Info.Title.ToString)
        xIniFile.EntryCreateOrReplace("General", "Version", My.Application.Info.Version.ToString)
        ' TotalCamera tells a reader how many CameraN sections to expect, numbered from 0 to
        ' CamCount - 1.
        xIniFile.EntryCreateOrReplace("General", "TotalCamera", SysInfo.CamCount)

        ' The section number nj counts up in order, while nc = m_iCamNo(nj) picks the CamInfo
        ' slot, so slots are renumbered without gaps; for example, m_iCamNo = {2, 5} writes
        ' CamInfo(2) as Camera0 and CamInfo(5) as Camera1.
        For nj = 0 To SysInfo.CamCount - 1
            nc = m_iCamNo(nj)
            ' Str puts a leading space before a non-negative number, and Trim removes it so the
            ' section name is "Camera0" rather than "Camera 0".
            xIniFile.EntryCreateOrReplace("Camera" & Trim(Str(nj)), "RemoteHost", CamInfo(nc).RemoteHost)
            xIniFile.EntryCreateOrReplace("Camera" & Trim(Str(nj)), "RemotePort", CamInfo(nc).Port)
            xIniFile.EntryCreateOrReplace("Camera" & Trim(Str(nj)), "Name", CamInfo(nc).Name)
            xIniFile.EntryCreateOrReplace("Camera" & Trim(Str(nj)), "Location", CamInfo(nc).Location)
            xIniFile.EntryCreateOrReplace("Camera" & Trim(Str(nj)), "MacAddress", CamInfo(nc).MacAddress)
            xIniFile.EntryCreateOrReplace("Camera" & Trim(Str(nj)), "Sensitivity", CamInfo(nc).Sensitivity)
            xIniFile.EntryCreateOrReplace("Camera" & Trim(Str(nj)), "Alarm", CamInfo(nc).Alarm)
            xIniFile.EntryCreateOrReplace("Camera" & Trim(Str(nj)), "AlarmType", CamInfo(nc).AlarmType)
            xIniFile.EntryCreateOrReplace("Camera" & Trim(Str(nj)), "SendMail", CamInfo(nc).SendMail)
            xIniFile.EntryCreateOrReplace("Camera" & Trim(Str(nj)), "TriggerOut", CamInfo(nc).TriggerOut)
            xIniFile.EntryCreateOrReplace("Camera" & Trim(Str(nj)), "MusicFile", CamInfo(nc).MusicFile)
            xIniFile.EntryCreateOrReplace("Camera" & Trim(Str(nj)), "MotionRecording", CamInfo(nc).MotionRecording)
            xIniFile.EntryCreateOrReplace("Camera" & Trim(Str(nj)), "EnableRecycle", CamInfo(nc).EnableRecycle)

            ' Only the first m_iTotalDatesSch(nc) date pairs are written, and the count comes
            ' first so a reader knows how many DatesSchStart/DatesSchStop keys to expect.
            xIniFile.EntryCreateOrReplace("Camera" & Trim(Str(nj)), "TotalDatesSch", m_iTotalDatesSch(nc))
            For ni = 0 To m_iTotalDatesSch(nc) - 1
                ' The start and stop arrays hold MAX_NUMBER_OF_DATES entries per camera slot; with
                ' a block size of 10, slot 2's fourth date (ni = 3) is at index 3 + 10 * 2 = 23.
                xIniFile.EntryCreateOrReplace("Camera" & Trim(Str(nj)), "DatesSchStart" & Trim(ni), m_dStartDate(ni + MAX_NUMBER_OF_DATES * m_iCamNo(nj)).ToString)
                xIniFile.EntryCreateOrReplace("Camera" & Trim(Str(nj)), "DatesSchStop" & Trim(ni), m_dStopDate(ni + MAX_NUMBER_OF_DATES * m_iCamNo(nj)).ToString)
            Next

            ' Every camera gets MAX_NUMBER_OF_DAYS * 7 day flags, and each one is written, using
            ' the same per-slot block offset as the date arrays.
            For ni = 0 To MAX_NUMBER_OF_DAYS * 7 - 1
                xIniFile.EntryCreateOrReplace("Camera" & Trim(Str(nj)), "DaysEnable" & Trim(ni), m_bDaysSch(ni + MAX_NUMBER_OF_DAYS * m_iCamNo(nj) * 7))
            Next
            ' s1 and s2 hold the camera's user name and password.
            xIniFile.EntryCreateOrReplace("Camera" & Trim(Str(nj)), "s1", CamInfo(nc).UserName)
            xIniFile.EntryCreateOrReplace("Camera" & Trim(Str(nj)), "s2", CamInfo(nc).Password)

        Next

        ' Add the registration key
        xIniFile.RegistrationKey = "<THBIniFile registration key>"

        xIniFile.Save()
        xIniFile = Nothing
    End Sub
#End Region

End Class
End Namespace

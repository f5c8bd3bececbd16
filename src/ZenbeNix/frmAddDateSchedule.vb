' Lets the user choose a schedule's start and stop date-times, defaulting to now and ten minutes
' later. OK copies the choices into the m_ fields and sets m_bAddNewDatesSchedule only when start
' comes before stop; Cancel or closing the window leaves it False.
Option Strict Off
Option Explicit On

Namespace ZenbeNix
Public Class frmAddDateSchedule

    Private Sub frmAddDateSchedule_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dCurrent As Date

        dCurrent = Now()

        m_bAddNewDatesSchedule = False
        dtpStart.Value = dCurrent.Date
        nudStartHour.Value = dCurrent.Hour
        nudStartMinute.Value = dCurrent.Minute

        ' The stop date is read after the add so a day rollover carries over: for example, 23:55
        ' gives a stop of 00:05 on the next day.
        dCurrent = DateAdd(DateInterval.Minute, 10, dCurrent)
        dtpStop.Value = dCurrent.Date
        nudStopHour.Value = dCurrent.Hour
        nudStopMinute.Value = dCurrent.Minute
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim dtStart As Date, dtStop As Date

        m_dNewStartDate = dtpStart.Text
        m_dNewStopDate = dtpStop.Text
        m_iNewStartHour = nudStartHour.Value
        m_iNewStopHour = nudStopHour.Value
        m_iNewStartMinute = nudStartMinute.Value
        m_iNewStopMinute = nudStopMinute.Value

        'Detect wrong date of schedule
        dtStart = CDate(dtpStart.Text & " " & m_iNewStartHour.ToString & ":" & m_iNewStartMinute.ToString & ":00")
        dtStop = CDate(dtpStop.Text & " " & m_iNewStopHour.ToString & ":" & m_iNewStopMinute.ToString & ":00")

        ' Equal times are rejected too, and the form stays open for correction with the flag still
        ' False.
        If dtStart >= dtStop Then
            MsgBox("Invalid schedule .", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        m_bAddNewDatesSchedule = True
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        m_bAddNewDatesSchedule = False
        Me.Close()
    End Sub
End Class
End Namespace

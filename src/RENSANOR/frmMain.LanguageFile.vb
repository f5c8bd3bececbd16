Option Strict Off
Option Explicit On

Namespace RENSANOR
Partial Public Class frmMain

    ''' <summary>
    ''' Builds every translatable caption of the main window in one pass. When language.ulv exists,
    ''' each caption is looked up by section and key, and a fixed English string fills in for any
    ''' entry that is missing. When the file does not exist, a shorter fixed English set is applied
    ''' directly. Besides setting control text, the method fills the form-level arrays
    ''' m_sStatusString, m_sNodeString and m_sMessage and the field m_sCameraString. It also adds
    ''' list view columns, tree nodes and alarm-type combo items itself.
    ''' </summary>
    Private Function ReadLanguageFile() As Integer
        ' Any runtime error, such as an index past the end of a string array or a missing tab
        ' page, jumps to Line_Error. Controls filled before that point keep their new text and
        ' columns, and the rest keep their designer defaults.
        On Error GoTo Line_Error
        ' Holds the full text of language.ulv. It is read once and passed unchanged to every
        ' PetchString call, so the file is opened a single time for each call of this method.
        Dim FileString As String
        ' Reused for each lookup result and overwritten before the next test, so each value is
        ' used only by the If block that follows its own lookup.
        Dim CommandString As String
        ' In the file branch nTemp is first the column width for lvAllCameraStatus and later the
        ' loop counter over the message keys. The two uses do not overlap, because every width is
        ' consumed before the loop starts. The no-file branch does not use it.
        Dim nTemp As Integer

        ' Result codes as the code sets them: -1 when the file was read and applied to the end, 2
        ' when the General/ID header is missing or not "Language", 1 when no language file exists
        ' and built-in English was used, 0 when a runtime error stopped the work part way.
        ReadLanguageFile = -1

        ' The file is looked up only as language.ulv in the application's own folder, whatever the
        ' working directory is.
        If (My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\language.ulv") = True) Then
            ' The whole file is read into one string, and every lookup below is handed that string
            ' together with a section and key.
            FileString = My.Computer.FileSystem.ReadAllText(My.Application.Info.DirectoryPath & "\language.ulv")
            ' The General section's ID key is what marks the file as a language file. All later
            ' lookups read from other sections: frmMain, the per-page sections and Message.
            CommandString = PetchString(FileString, "General", "ID", 1)
            ' The header is checked before any control is touched. A file with a wrong or empty ID
            ' returns 2 and leaves the window as designed, with no columns, tree nodes or status
            ' strings added.
            If (CommandString <> "") Then
                ' Trim$ lets surrounding spaces through. An ID of " Language " trims to "Language"
                ' and the method carries on, while an ID of "Lang" makes this test true and the
                ' method returns 2.
                If (Trim$(CommandString) <> "Language") Then
                    ' Exit Function here skips Line_Error, so the caller receives the 2 just
                    ' assigned and not 0.
                    ReadLanguageFile = 2
                    Exit Function
                End If
            Else
                ' Reached when the ID lookup comes back empty. The outcome is the same as for a
                ' wrong ID.
                ReadLanguageFile = 2
                Exit Function
            End If

            'window title
            CommandString = PetchString(FileString, "frmMain", "Title", 1)
            ' Only the title and the header ID are trimmed. Every other entry is used with
            ' whatever spaces the file holds.
            If (CommandString <> "") Then
                ' Because of the trim, an entry of "  My Viewer " gives a title of "My Viewer".
                Me.Text = Trim$(CommandString)
            Else
                ' This is the same title the no-file branch sets.
                Me.Text = "UltraView"
            End If

            'page of camera list

            'list view
            nTemp = 100
            ' Each Columns.Add appends, so the call order is the on-screen column order, and
            ' widths are in pixels. Calling this method a second time appends a second set of
            ' columns, tree nodes and combo items.
            CommandString = PetchString(FileString, "frmMain", "colIPAddress", 1)
            ' An empty lookup result counts as missing and takes the English text. The same rule
            ' holds for every entry below, so a language file cannot set a caption to blank.
            If (CommandString <> "") Then
                ' First of eight columns. The widths in this block add up to
                ' 100+110+110+80+70+60+60+60 = 650 pixels.
                lvAllCameraStatus.Columns.Add(CommandString, nTemp)
            Else
                ' The English fallback captions in this block match the no-file branch column for
                ' column and width for width.
                lvAllCameraStatus.Columns.Add("IP Address", nTemp)
            End If

            ' Name and Location both take 110 pixels.
            nTemp = 110
            CommandString = PetchString(FileString, "frmMain", "colName", 1)
            If (CommandString <> "") Then
                lvAllCameraStatus.Columns.Add(CommandString, nTemp)
            Else
                lvAllCameraStatus.Columns.Add("Name", nTemp)
            End If

            nTemp = 110
            CommandString = PetchString(FileString, "frmMain", "colLocation", 1)
            If (CommandString <> "") Then
                lvAllCameraStatus.Columns.Add(CommandString, nTemp)
            Else
                lvAllCameraStatus.Columns.Add("Location", nTemp)
            End If

            ' Link is the fourth column, at 80 pixels.
            nTemp = 80
            CommandString = PetchString(FileString, "frmMain", "colLink", 1)
            If (CommandString <> "") Then
                lvAllCameraStatus.Columns.Add(CommandString, nTemp)
            Else
                lvAllCameraStatus.Columns.Add("Link", nTemp)
            End If

            ' Recording is the fifth column, at 70 pixels.
            nTemp = 70
            CommandString = PetchString(FileString, "frmMain", "colRecording", 1)
            If (CommandString <> "") Then
                lvAllCameraStatus.Columns.Add(CommandString, nTemp)
            Else
                lvAllCameraStatus.Columns.Add("Recording", nTemp)
            End If

            ' Recycle passes the literal 60 rather than nTemp. At this point nTemp still holds 70,
            ' so passing nTemp here would make the column 70 pixels wide instead.
            CommandString = PetchString(FileString, "frmMain", "colRecycle", 1)
            If (CommandString <> "") Then
                lvAllCameraStatus.Columns.Add(CommandString, 60)
            Else
                lvAllCameraStatus.Columns.Add("Recycle", 60)
            End If

            ' nTemp moves to 60 for Motion. Trig. In below uses the literal 60 again, so both
            ' columns end up the same width.
            nTemp = 60
            CommandString = PetchString(FileString, "frmMain", "colMotion", 1)
            If (CommandString <> "") Then
                lvAllCameraStatus.Columns.Add(CommandString, nTemp)
            Else
                lvAllCameraStatus.Columns.Add("Motion", nTemp)
            End If

            ' Trig. In is the eighth and last column, at index 7 of the list view's column
            ' collection.
            CommandString = PetchString(FileString, "frmMain", "colTrigIn", 1)
            If (CommandString <> "") Then
                lvAllCameraStatus.Columns.Add(CommandString, 60)
            Else
                lvAllCameraStatus.Columns.Add("Trig. In", 60)
            End If


            'string
            CommandString = PetchString(FileString, "frmMain", "strConnect", 1)
            ' Slots are filled in a fixed order: 0 Conn..., 1 On-Link, 2 Off-Link, 3 Unauthorized,
            ' 4 Rec, 5 Disk full, 6 MD, 7 ON, 8 N/A, 9 High, 10 Low. Anything that reads these
            ' slots by number depends on this order, so inserting a new key in the middle means
            ' renumbering every later slot.
            If (CommandString <> "") Then
                ' m_sStatusString must hold indices 0 through 10, or the method stops at
                ' Line_Error.
                m_sStatusString(0) = CommandString
            Else
                ' The fallbacks for indices 0 through 7 are the same strings the no-file branch
                ' assigns.
                m_sStatusString(0) = "Conn..."
            End If

            CommandString = PetchString(FileString, "frmMain", "strOnLink", 1)
            If (CommandString <> "") Then
                m_sStatusString(1) = CommandString
            Else
                m_sStatusString(1) = "On-Link"
            End If

            CommandString = PetchString(FileString, "frmMain", "strOffLink", 1)
            If (CommandString <> "") Then
                m_sStatusString(2) = CommandString
            Else
                m_sStatusString(2) = "Off-Link"
            End If

            CommandString = PetchString(FileString, "frmMain", "strUnauthorized", 1)
            If (CommandString <> "") Then
                m_sStatusString(3) = CommandString
            Else
                m_sStatusString(3) = "Unauthorized"
            End If

            CommandString = PetchString(FileString, "frmMain", "strRec", 1)
            If (CommandString <> "") Then
                m_sStatusString(4) = CommandString
            Else
                m_sStatusString(4) = "Rec"
            End If

            CommandString = PetchString(FileString, "frmMain", "strDiskFull", 1)
            If (CommandString <> "") Then
                m_sStatusString(5) = CommandString
            Else
                m_sStatusString(5) = "Disk full"
            End If

            CommandString = PetchString(FileString, "frmMain", "strMD", 1)
            If (CommandString <> "") Then
                m_sStatusString(6) = CommandString
            Else
                m_sStatusString(6) = "MD"
            End If

            CommandString = PetchString(FileString, "frmMain", "strOn", 1)
            If (CommandString <> "") Then
                m_sStatusString(7) = CommandString
            Else
                ' The fallback is the upper-case "ON". A file entry is used exactly as stored,
                ' with no change of case.
                m_sStatusString(7) = "ON"
            End If

            ' Indices 8 to 10 hold the trigger-input states and are set only in this branch. The
            ' no-file branch stops at index 7 and leaves 8 to 10 as they were before the call.
            CommandString = PetchString(FileString, "frmMain", "strTriggerInNA", 1)
            If (CommandString <> "") Then
                m_sStatusString(8) = CommandString
            Else
                m_sStatusString(8) = "N/A"
            End If

            CommandString = PetchString(FileString, "frmMain", "strTriggerInHigh", 1)
            If (CommandString <> "") Then
                m_sStatusString(9) = CommandString
            Else
                m_sStatusString(9) = "High"
            End If

            CommandString = PetchString(FileString, "frmMain", "strTriggerInLow", 1)
            If (CommandString <> "") Then
                m_sStatusString(10) = CommandString
            Else
                m_sStatusString(10) = "Low"
            End If

            'the UCtrl of UltraView
            CommandString = PetchString(FileString, "frmMain", "strCamera", 1)
            ' m_sCameraString is a single caption, not an array slot, and the no-file branch never
            ' assigns it.
            If (CommandString <> "") Then
                m_sCameraString = CommandString
            Else
                m_sCameraString = "Camera"
            End If


            'misc
            'treeview
            CommandString = PetchString(FileString, "frmMain", "nodCameraList", 1)
            ' All nine node captions are stored before the tree is built, so m_sNodeString still
            ' holds them after the method returns. Index order: 0 Camera List, 1 Camera
            ' Configuration, 2 Recording Configuration, 3 Schedule-Recording, 4 Motion, 5 EMail, 6
            ' Account, 7 Other, 8 About.
            If (CommandString <> "") Then
                ' m_sNodeString needs indices 0 through 8 and supplies the tree captions added
                ' further down.
                m_sNodeString(0) = CommandString
            Else
                m_sNodeString(0) = "Camera List"
            End If

            CommandString = PetchString(FileString, "frmMain", "nodCameraConfiguration", 1)
            If (CommandString <> "") Then
                m_sNodeString(1) = CommandString
            Else
                m_sNodeString(1) = "Camera Configuration"
            End If

            CommandString = PetchString(FileString, "frmMain", "nodRecordingConfiguration", 1)
            If (CommandString <> "") Then
                m_sNodeString(2) = CommandString
            Else
                m_sNodeString(2) = "Recording Configuration"
            End If

            CommandString = PetchString(FileString, "frmMain", "nodScheduleRecordingConfiguration", 1)
            If (CommandString <> "") Then
                m_sNodeString(3) = CommandString
            Else
                ' Note the hyphen in the fallback, which the no-file branch's node caption
                ' repeats.
                m_sNodeString(3) = "Schedule-Recording Configuration"
            End If

            CommandString = PetchString(FileString, "frmMain", "nodMotionConfiguration", 1)
            If (CommandString <> "") Then
                m_sNodeString(4) = CommandString
            Else
                m_sNodeString(4) = "Motion Configuration"
            End If

            CommandString = PetchString(FileString, "frmMain", "nodEMailConfiguration", 1)
            If (CommandString <> "") Then
                m_sNodeString(5) = CommandString
            Else
                m_sNodeString(5) = "EMail Configuration"
            End If

            CommandString = PetchString(FileString, "frmMain", "nodAccount", 1)
            If (CommandString <> "") Then
                m_sNodeString(6) = CommandString
            Else
                m_sNodeString(6) = "Account"
            End If

            CommandString = PetchString(FileString, "frmMain", "nodOther", 1)
            If (CommandString <> "") Then
                m_sNodeString(7) = CommandString
            Else
                m_sNodeString(7) = "Other"
            End If

            CommandString = PetchString(FileString, "frmMain", "nodAbout", 1)
            If (CommandString <> "") Then
                m_sNodeString(8) = CommandString
            Else
                m_sNodeString(8) = "About"
            End If

            ' Nodes(0), Nodes(1) and Nodes(2) index only the top level, so adding child nodes
            ' never shifts those positions. Index 1 is the Recording node because it was the
            ' second top-level node added.
            tvSetting.Nodes.Add(m_sNodeString(0))
            ' Camera Configuration becomes the only child of Camera List, reached as
            ' Nodes(0).Nodes(0).
            tvSetting.Nodes(0).Nodes.Add(m_sNodeString(1))


            tvSetting.Nodes.Add(m_sNodeString(2))
            ' Nodes(1) is the node just added from m_sNodeString(2), so Schedule-Recording
            ' Configuration sits under Recording Configuration.
            tvSetting.Nodes(1).Nodes.Add(m_sNodeString(3))

            tvSetting.Nodes.Add(m_sNodeString(4))
            ' In the same way, Nodes(2) is Motion Configuration, and EMail Configuration becomes
            ' its only child.
            tvSetting.Nodes(2).Nodes.Add(m_sNodeString(5))


            ' Account, Other and About are added as top-level leaves at indices 3, 4 and 5. That
            ' gives six top-level nodes and nine nodes in all.
            tvSetting.Nodes.Add(m_sNodeString(6))
            tvSetting.Nodes.Add(m_sNodeString(7))
            tvSetting.Nodes.Add(m_sNodeString(8))

            ' Only the three top-level nodes that have children are expanded.
            tvSetting.Nodes(0).Expand()
            tvSetting.Nodes(1).Expand()
            tvSetting.Nodes(2).Expand()

            'button
            CommandString = PetchString(FileString, "frmMain", "btnApply", 1)
            ' One entry captions all seven Apply buttons.
            If (CommandString <> "") Then
                ' Both arms of this If assign the same seven buttons, so adding another Apply
                ' button means adding it to both arms.
                btnApplyAccount.Text = CommandString
                btnApplyMail.Text = CommandString
                btnApplyMotion.Text = CommandString
                btnApplyOther.Text = CommandString
                btnApplyProxy.Text = CommandString
                btnApplyRecording.Text = CommandString
                btnApplySchedule.Text = CommandString
            Else
                btnApplyAccount.Text = "Apply"
                btnApplyMail.Text = "Apply"
                btnApplyMotion.Text = "Apply"
                btnApplyOther.Text = "Apply"
                btnApplyProxy.Text = "Apply"
                btnApplyRecording.Text = "Apply"
                btnApplySchedule.Text = "Apply"
            End If


            'page of camera list
            CommandString = PetchString(FileString, "PageOfCameraList", "colIPAddress", 1)
            If (CommandString <> "") Then
                ' From here the section changes from frmMain to per-page sections, so one key name
                ' can carry different text on different pages. colIPAddress is read in frmMain,
                ' PageOfCameraList and PageOfCameraConfiguration.
                lvCamList.Columns.Add(CommandString, 115)
            Else
                lvCamList.Columns.Add("IP Address", 115)
            End If

            ' The key is spelled colCamerName, and a language file must use that exact spelling to
            ' be matched.
            CommandString = PetchString(FileString, "PageOfCameraList", "colCamerName", 1)
            If (CommandString <> "") Then
                lvCamList.Columns.Add(CommandString, 135)
            Else
                ' The fallback is "Camera name" with a lower-case n, unlike the capitalised
                ' fallbacks of the other columns on this page.
                lvCamList.Columns.Add("Camera name", 135)
            End If

            CommandString = PetchString(FileString, "PageOfCameraList", "colMACAddress", 1)
            If (CommandString <> "") Then
                lvCamList.Columns.Add(CommandString, 115)
            Else
                lvCamList.Columns.Add("MAC Address", 115)
            End If

            ' From here to the end of this page, each key has the same name as the control it
            ' fills.
            CommandString = PetchString(FileString, "PageOfCameraList", "btnDeleteCamera", 1)
            If (CommandString <> "") Then
                btnDeleteCamera.Text = CommandString
            Else
                btnDeleteCamera.Text = "Delete Camera"
            End If

            CommandString = PetchString(FileString, "PageOfCameraList", "btnAddCamera", 1)
            If (CommandString <> "") Then
                btnAddCamera.Text = CommandString
            Else
                btnAddCamera.Text = "Add Camera"
            End If

            CommandString = PetchString(FileString, "PageOfCameraList", "grpProfile", 1)
            If (CommandString <> "") Then
                grpProfile.Text = CommandString
            Else
                ' grpProfile is a group box, and its caption is set like the button captions.
                grpProfile.Text = "Profile"
            End If


            CommandString = PetchString(FileString, "PageOfCameraList", "btnLoad", 1)
            If (CommandString <> "") Then
                btnLoad.Text = CommandString
            Else
                ' The remaining Profile and list buttons follow the same one-key, one-control
                ' pattern.
                btnLoad.Text = "Load"
            End If

            CommandString = PetchString(FileString, "PageOfCameraList", "btnSaveAs", 1)
            If (CommandString <> "") Then
                btnSaveAs.Text = CommandString
            Else
                btnSaveAs.Text = "Save As"
            End If

            CommandString = PetchString(FileString, "PageOfCameraList", "btnRefresh", 1)
            If (CommandString <> "") Then
                btnRefresh.Text = CommandString
            Else
                btnRefresh.Text = "Refresh"
            End If

            CommandString = PetchString(FileString, "PageOfCameraList", "btnSave", 1)
            If (CommandString <> "") Then
                btnSave.Text = CommandString
            Else
                btnSave.Text = "Save"
            End If

            'page of camera configuration
            CommandString = PetchString(FileString, "PageOfCameraConfiguration", "colIPAddress", 1)
            ' lvCameraConfig gets the widths 115, 135 and 115, the same as lvCamList, but its
            ' third column is Location rather than MAC Address.
            If (CommandString <> "") Then
                lvCameraConfig.Columns.Add(CommandString, 115)
            Else
                lvCameraConfig.Columns.Add("IP Address", 115)
            End If

            ' Same colCamerName spelling as on the camera list page.
            CommandString = PetchString(FileString, "PageOfCameraConfiguration", "colCamerName", 1)
            If (CommandString <> "") Then
                lvCameraConfig.Columns.Add(CommandString, 135)
            Else
                lvCameraConfig.Columns.Add("Camera name", 135)
            End If

            CommandString = PetchString(FileString, "PageOfCameraConfiguration", "colLocation", 1)
            If (CommandString <> "") Then
                lvCameraConfig.Columns.Add(CommandString, 115)
            Else
                lvCameraConfig.Columns.Add("Location", 115)
            End If

            ' btnLinkWebPage is the only caption on this page that is not a column.
            CommandString = PetchString(FileString, "PageOfCameraConfiguration", "btnLinkWebPage", 1)
            If (CommandString <> "") Then
                btnLinkWebPage.Text = CommandString
            Else
                btnLinkWebPage.Text = "Link web page"
            End If

            'page of recording configuration
            CommandString = PetchString(FileString, "PageOfRecordingConfiguration", "grpRecordPath", 1)
            ' The recording page's four group box captions are read first, then its browse button
            ' and labels.
            If (CommandString <> "") Then
                grpRecordPath.Text = CommandString
            Else
                grpRecordPath.Text = "Record Path"
            End If

            CommandString = PetchString(FileString, "PageOfRecordingConfiguration", "grpEachRecordingFileSize", 1)
            If (CommandString <> "") Then
                grpEachRecordingFileSize.Text = CommandString
            Else
                grpEachRecordingFileSize.Text = "Each Recording File Size"
            End If

            CommandString = PetchString(FileString, "PageOfRecordingConfiguration", "grpReservedHDDSpaceforEachCamera", 1)
            If (CommandString <> "") Then
                grpReservedHDDSpaceforEachCamera.Text = CommandString
            Else
                ' The key name uses a lower-case "for" inside grpReservedHDDSpaceforEachCamera,
                ' and the file must match that spelling.
                grpReservedHDDSpaceforEachCamera.Text = "Reserved HDD space for each camera"
            End If

            CommandString = PetchString(FileString, "PageOfRecordingConfiguration", "grpEnableRecycleRecording", 1)
            If (CommandString <> "") Then
                grpEnableRecycleRecording.Text = CommandString
            Else
                grpEnableRecycleRecording.Text = "Enable Recycle Recording"
            End If

            CommandString = PetchString(FileString, "PageOfRecordingConfiguration", "btnBrowse", 1)
            If (CommandString <> "") Then
                ' The btnBrowse key fills btnRecodPathBrowse. The alarm page's Browse button has
                ' its own key further down.
                btnRecodPathBrowse.Text = CommandString
            Else
                btnRecodPathBrowse.Text = "Browse"
            End If

            CommandString = PetchString(FileString, "PageOfRecordingConfiguration", "lblMB", 1)
            If (CommandString <> "") Then
                ' One lblMB entry captions both MB labels.
                lblMB1.Text = CommandString
                lblMB2.Text = CommandString
            Else
                lblMB1.Text = "MB"
                lblMB2.Text = "MB"
            End If

            ' The key is lblHDDFreeSpace while the control is lblHDFreeSpace, so a file entry has
            ' to use the key's spelling, not the control's name.
            CommandString = PetchString(FileString, "PageOfRecordingConfiguration", "lblHDDFreeSpace", 1)
            If (CommandString <> "") Then
                lblHDFreeSpace.Text = CommandString
            Else
                lblHDFreeSpace.Text = "HDD free space"
            End If

            ' Keys chkCam1 to chkCam16 caption the sixteen chkRecycle boxes one to one.
            CommandString = PetchString(FileString, "PageOfRecordingConfiguration", "chkCam1", 1)
            ' Each fallback is "Cam" followed by the box number, so chkRecycle12 falls back to
            ' "Cam12".
            If (CommandString <> "") Then
                chkRecycle1.Text = CommandString
            Else
                chkRecycle1.Text = "Cam1"
            End If

            CommandString = PetchString(FileString, "PageOfRecordingConfiguration", "chkCam2", 1)
            If (CommandString <> "") Then
                chkRecycle2.Text = CommandString
            Else
                chkRecycle2.Text = "Cam2"
            End If

            CommandString = PetchString(FileString, "PageOfRecordingConfiguration", "chkCam3", 1)
            If (CommandString <> "") Then
                chkRecycle3.Text = CommandString
            Else
                chkRecycle3.Text = "Cam3"
            End If

            CommandString = PetchString(FileString, "PageOfRecordingConfiguration", "chkCam4", 1)
            If (CommandString <> "") Then
                chkRecycle4.Text = CommandString
            Else
                chkRecycle4.Text = "Cam4"
            End If

            CommandString = PetchString(FileString, "PageOfRecordingConfiguration", "chkCam5", 1)
            If (CommandString <> "") Then
                chkRecycle5.Text = CommandString
            Else
                chkRecycle5.Text = "Cam5"
            End If

            CommandString = PetchString(FileString, "PageOfRecordingConfiguration", "chkCam6", 1)
            If (CommandString <> "") Then
                chkRecycle6.Text = CommandString
            Else
                chkRecycle6.Text = "Cam6"
            End If

            CommandString = PetchString(FileString, "PageOfRecordingConfiguration", "chkCam7", 1)
            If (CommandString <> "") Then
                chkRecycle7.Text = CommandString
            Else
                chkRecycle7.Text = "Cam7"
            End If

            CommandString = PetchString(FileString, "PageOfRecordingConfiguration", "chkCam8", 1)
            If (CommandString <> "") Then
                chkRecycle8.Text = CommandString
            Else
                chkRecycle8.Text = "Cam8"
            End If

            CommandString = PetchString(FileString, "PageOfRecordingConfiguration", "chkCam9", 1)
            If (CommandString <> "") Then
                chkRecycle9.Text = CommandString
            Else
                chkRecycle9.Text = "Cam9"
            End If

            CommandString = PetchString(FileString, "PageOfRecordingConfiguration", "chkCam10", 1)
            If (CommandString <> "") Then
                chkRecycle10.Text = CommandString
            Else
                chkRecycle10.Text = "Cam10"
            End If

            CommandString = PetchString(FileString, "PageOfRecordingConfiguration", "chkCam11", 1)
            If (CommandString <> "") Then
                chkRecycle11.Text = CommandString
            Else
                chkRecycle11.Text = "Cam11"
            End If

            CommandString = PetchString(FileString, "PageOfRecordingConfiguration", "chkCam12", 1)
            If (CommandString <> "") Then
                chkRecycle12.Text = CommandString
            Else
                chkRecycle12.Text = "Cam12"
            End If

            CommandString = PetchString(FileString, "PageOfRecordingConfiguration", "chkCam13", 1)
            If (CommandString <> "") Then
                chkRecycle13.Text = CommandString
            Else
                chkRecycle13.Text = "Cam13"
            End If

            CommandString = PetchString(FileString, "PageOfRecordingConfiguration", "chkCam14", 1)
            If (CommandString <> "") Then
                chkRecycle14.Text = CommandString
            Else
                chkRecycle14.Text = "Cam14"
            End If

            CommandString = PetchString(FileString, "PageOfRecordingConfiguration", "chkCam15", 1)
            If (CommandString <> "") Then
                chkRecycle15.Text = CommandString
            Else
                chkRecycle15.Text = "Cam15"
            End If

            CommandString = PetchString(FileString, "PageOfRecordingConfiguration", "chkCam16", 1)
            If (CommandString <> "") Then
                chkRecycle16.Text = CommandString
            Else
                ' chkRecycle16 is the last box. A seventeenth would need its own key and If block
                ' here.
                chkRecycle16.Text = "Cam16"
            End If

            'page of schedule recording configuration

            CommandString = PetchString(FileString, "PageOfScheduleRecordingConfiguration", "tabDates", 1)
            If (CommandString <> "") Then
                ' Tab captions are set by position. tabSchedule needs at least two pages, and
                ' tabDaysSchedule needs seven ordered Sun through Sat, or a missing index ends the
                ' method at Line_Error.
                tabSchedule.TabPages(0).Text = CommandString
            Else
                tabSchedule.TabPages(0).Text = "Dates"
            End If

            CommandString = PetchString(FileString, "PageOfScheduleRecordingConfiguration", "tabDays", 1)
            If (CommandString <> "") Then
                ' Page 1 of tabSchedule is the Days page that holds tabDaysSchedule, whose seven
                ' tabs are captioned below.
                tabSchedule.TabPages(1).Text = CommandString
            Else
                tabSchedule.TabPages(1).Text = "Days"
            End If
            'list view in page of dates
            CommandString = PetchString(FileString, "PageOfScheduleRecordingConfiguration", "colNo", 1)
            ' The dates list gets three columns totalling 50+150+150 = 350 pixels.
            If (CommandString <> "") Then
                lvDatesSchedule.Columns.Add(CommandString, 50)
            Else
                lvDatesSchedule.Columns.Add("No.", 50)
            End If

            CommandString = PetchString(FileString, "PageOfScheduleRecordingConfiguration", "colStartTime", 1)
            If (CommandString <> "") Then
                lvDatesSchedule.Columns.Add(CommandString, 150)
            Else
                lvDatesSchedule.Columns.Add("Start time", 150)
            End If

            CommandString = PetchString(FileString, "PageOfScheduleRecordingConfiguration", "colStopTime", 1)
            If (CommandString <> "") Then
                lvDatesSchedule.Columns.Add(CommandString, 150)
            Else
                lvDatesSchedule.Columns.Add("Stop time", 150)
            End If

            ' The key btnDeleteSchedule fills BtnDelDatesSchedule and btnAddSchedule fills
            ' BtnAddDatesSchedule, so here the key names and control names differ.
            CommandString = PetchString(FileString, "PageOfScheduleRecordingConfiguration", "btnDeleteSchedule", 1)
            If (CommandString <> "") Then
                BtnDelDatesSchedule.Text = CommandString
            Else
                BtnDelDatesSchedule.Text = "Delete"
            End If

            CommandString = PetchString(FileString, "PageOfScheduleRecordingConfiguration", "btnAddSchedule", 1)
            If (CommandString <> "") Then
                BtnAddDatesSchedule.Text = CommandString
            Else
                BtnAddDatesSchedule.Text = "Add"
            End If

            ' Day tabs map by position, from tabSun to page 0 through tabSat to page 6.
            CommandString = PetchString(FileString, "PageOfScheduleRecordingConfiguration", "tabSun", 1)
            If (CommandString <> "") Then
                tabDaysSchedule.TabPages(0).Text = CommandString
            Else
                tabDaysSchedule.TabPages(0).Text = "Sun"
            End If

            CommandString = PetchString(FileString, "PageOfScheduleRecordingConfiguration", "tabMon", 1)
            If (CommandString <> "") Then
                tabDaysSchedule.TabPages(1).Text = CommandString
            Else
                tabDaysSchedule.TabPages(1).Text = "Mon"
            End If

            CommandString = PetchString(FileString, "PageOfScheduleRecordingConfiguration", "tabTue", 1)
            If (CommandString <> "") Then
                tabDaysSchedule.TabPages(2).Text = CommandString
            Else
                tabDaysSchedule.TabPages(2).Text = "Tue"
            End If

            CommandString = PetchString(FileString, "PageOfScheduleRecordingConfiguration", "tabWed", 1)
            If (CommandString <> "") Then
                tabDaysSchedule.TabPages(3).Text = CommandString
            Else
                tabDaysSchedule.TabPages(3).Text = "Wed"
            End If

            CommandString = PetchString(FileString, "PageOfScheduleRecordingConfiguration", "tabThu", 1)
            If (CommandString <> "") Then
                tabDaysSchedule.TabPages(4).Text = CommandString
            Else
                tabDaysSchedule.TabPages(4).Text = "Thu"
            End If

            CommandString = PetchString(FileString, "PageOfScheduleRecordingConfiguration", "tabFri", 1)
            If (CommandString <> "") Then
                tabDaysSchedule.TabPages(5).Text = CommandString
            Else
                tabDaysSchedule.TabPages(5).Text = "Fri"
            End If

            CommandString = PetchString(FileString, "PageOfScheduleRecordingConfiguration", "tabSat", 1)
            If (CommandString <> "") Then
                tabDaysSchedule.TabPages(6).Text = CommandString
            Else
                tabDaysSchedule.TabPages(6).Text = "Sat"
            End If

            ' The template keys differ from the control names: btnFetchTemplate fills
            ' btnFetchTemp, btnPasteTemplate fills btnPasteTemp and btnClear fills btnClearTemp.
            CommandString = PetchString(FileString, "PageOfScheduleRecordingConfiguration", "btnFetchTemplate", 1)
            If (CommandString <> "") Then
                btnFetchTemp.Text = CommandString
            Else
                btnFetchTemp.Text = "Fetch Template"
            End If

            CommandString = PetchString(FileString, "PageOfScheduleRecordingConfiguration", "btnPasteTemplate", 1)
            If (CommandString <> "") Then
                btnPasteTemp.Text = CommandString
            Else
                btnPasteTemp.Text = "Paste Template"
            End If

            CommandString = PetchString(FileString, "PageOfScheduleRecordingConfiguration", "btnClear", 1)
            If (CommandString <> "") Then
                btnClearTemp.Text = CommandString
            Else
                btnClearTemp.Text = "Clear"
            End If
            'end of page schedule recording configuration

            'page of motion configuration 
            CommandString = PetchString(FileString, "PageOfMotionConfiguration", "grpMotionOptions", 1)
            ' grpMotionOptions is the group caption for the motion page's options.
            If (CommandString <> "") Then
                grpMotionOptions.Text = CommandString
            Else
                grpMotionOptions.Text = "Motion Options"
            End If

            CommandString = PetchString(FileString, "PageOfMotionConfiguration", "grpMotionOptions", 1)
            If (CommandString <> "") Then
                grpMotionOptions.Text = CommandString
            Else
                grpMotionOptions.Text = "Motion Options"
            End If

            ' Each of the four motion action check boxes has its own key. chkMotionRecording falls
            ' back to "Recording", the same English text as the Recording column of the status
            ' list.
            CommandString = PetchString(FileString, "PageOfMotionConfiguration", "chkAlarm", 1)
            If (CommandString <> "") Then
                chkAlarm.Text = CommandString
            Else
                chkAlarm.Text = "Alarm"
            End If

            CommandString = PetchString(FileString, "PageOfMotionConfiguration", "chkMotionRecording", 1)
            If (CommandString <> "") Then
                chkMotionRecording.Text = CommandString
            Else
                chkMotionRecording.Text = "Recording"
            End If

            CommandString = PetchString(FileString, "PageOfMotionConfiguration", "chkSendMail", 1)
            If (CommandString <> "") Then
                chkSendMail.Text = CommandString
            Else
                chkSendMail.Text = "Send e-Mail"
            End If

            CommandString = PetchString(FileString, "PageOfMotionConfiguration", "chkTriggerOut", 1)
            If (CommandString <> "") Then
                chkTriggerOut.Text = CommandString
            Else
                chkTriggerOut.Text = "Trigger Out"
            End If

            CommandString = PetchString(FileString, "PageOfMotionConfiguration", "cboBeep", 1)
            If (CommandString <> "") Then
                ' Items are appended, so on an empty list Beep lands at position 0 and Music at
                ' position 1.
                cboAlarmType.Items.Add(CommandString)
            Else
                cboAlarmType.Items.Add("Beep")
            End If

            ' The no-file branch adds no items to cboAlarmType, so the combo's entries come only
            ' from this branch or from the designer.
            CommandString = PetchString(FileString, "PageOfMotionConfiguration", "cboMusic", 1)
            If (CommandString <> "") Then
                cboAlarmType.Items.Add(CommandString)
            Else
                cboAlarmType.Items.Add("Music")
            End If

            ' btnAlarmBrowse falls back to "Browse", the same English text as btnRecodPathBrowse,
            ' but each reads its own key in its own section.
            CommandString = PetchString(FileString, "PageOfMotionConfiguration", "btnAlarmBrowse", 1)
            If (CommandString <> "") Then
                btnAlarmBrowse.Text = CommandString
            Else
                btnAlarmBrowse.Text = "Browse"
            End If

            ' lblMotionAttention has the longest fallback on this page. Any translated entry
            ' replaces the whole text.
            CommandString = PetchString(FileString, "PageOfMotionConfiguration", "lblMotionAttention", 1)
            If (CommandString <> "") Then
                lblMotionAttention.Text = CommandString
            Else
                lblMotionAttention.Text = "Attention: Please double check the Motion-Detection functions of the IP Camera have been enable and set property,otherwise related functions will not work."
            End If
            'end of page motion configuration


            'page of email configuration 

            CommandString = PetchString(FileString, "PageOfEMailConfiguration", "lblMailServer", 1)
            ' The English fallbacks end with a colon. A file entry is used as stored, so it must
            ' include its own colon if one is wanted.
            If (CommandString <> "") Then
                lblMailServer.Text = CommandString
            Else
                lblMailServer.Text = "Mail Server:"
            End If

            CommandString = PetchString(FileString, "PageOfEMailConfiguration", "lblMailFrom", 1)
            If (CommandString <> "") Then
                lblMailFrom.Text = CommandString
            Else
                lblMailFrom.Text = "Mail From:"
            End If

            CommandString = PetchString(FileString, "PageOfEMailConfiguration", "lblMailTo", 1)
            If (CommandString <> "") Then
                lblMailTo.Text = CommandString
            Else
                lblMailTo.Text = "Mail To:"
            End If

            CommandString = PetchString(FileString, "PageOfEMailConfiguration", "lblUserName", 1)
            If (CommandString <> "") Then
                lblUserName.Text = CommandString
            Else
                lblUserName.Text = "User Name:"
            End If

            CommandString = PetchString(FileString, "PageOfEMailConfiguration", "lblPassword", 1)
            If (CommandString <> "") Then
                lblPassword.Text = CommandString
            Else
                lblPassword.Text = "Password:"
            End If

            CommandString = PetchString(FileString, "PageOfEMailConfiguration", "lblSubject", 1)
            If (CommandString <> "") Then
                lblSubject.Text = CommandString
            Else
                ' Subject is the last of the six mail labels read from PageOfEMailConfiguration.
                lblSubject.Text = "Subject:"
            End If
            'end of page email configuration

            CommandString = PetchString(FileString, "PageOfAccount", "grpAdministrator", 1)
            ' The key grpAdministrator fills the control grpAdmin.
            If (CommandString <> "") Then
                grpAdmin.Text = CommandString
            Else
                grpAdmin.Text = "Administrator"
            End If

            CommandString = PetchString(FileString, "PageOfAccount", "lblAdminID", 1)
            If (CommandString <> "") Then
                lblAdminID.Text = CommandString
            Else
                ' lblAdminID and lblAdminPWD fall back to "ID:" and "Password:". "Password:" is
                ' also the fallback for the mail page's lblPassword, but each reads its own key.
                lblAdminID.Text = "ID:"
            End If

            CommandString = PetchString(FileString, "PageOfAccount", "lblAdminPWD", 1)
            If (CommandString <> "") Then
                lblAdminPWD.Text = CommandString
            Else
                lblAdminPWD.Text = "Password:"
            End If

            ' The fallback for lblAccount is empty. Without a file entry the label shows no text,
            ' and an empty entry gives the same result.
            CommandString = PetchString(FileString, "PageOfAccount", "lblAccount", 1)
            If (CommandString <> "") Then
                lblAccount.Text = CommandString
            Else
                lblAccount.Text = ""
            End If

            ' PageOfOther supplies the scan-interval group caption and its Seconds label.
            CommandString = PetchString(FileString, "PageOfOther", "grpScanDelay", 1)
            If (CommandString <> "") Then
                grpScanDelay.Text = CommandString
            Else
                grpScanDelay.Text = "Time interval of scan"
            End If

            CommandString = PetchString(FileString, "PageOfOther", "lblScanSeconds", 1)
            If (CommandString <> "") Then
                lblScanSeconds.Text = CommandString
            Else
                lblScanSeconds.Text = "Seconds"
            End If

            ' PageOfAbout supplies the description label and the disclaimer text.
            CommandString = PetchString(FileString, "PageOfAbout", "lblDescription", 1)
            If (CommandString <> "") Then
                lblDescription.Text = CommandString
            Else
                lblDescription.Text = "This application is designed to remotely manage the Camera Server."
            End If

            CommandString = PetchString(FileString, "PageOfAbout", "lblDisclaimer", 1)
            If (CommandString <> "") Then
                ' The lblDisclaimer entry fills RichTextBox2.
                RichTextBox2.Text = CommandString
            Else
                RichTextBox2.Text = "Warning: This computer program is protected by copyright law and international treaties. Unauthorized reproduction or distribution of this program, or any portion of it, or the use with a registration key without the explicit permission may result in severe criminal and civil penalties, and will be prosecuted to the maximum extent possible under law."
            End If
            'end of page about

            'Messagebox
            For nTemp = 0 To 22                          'prepare for add message
                ' Keys run from Message0 through Message22, 23 entries in all. A missing or empty
                ' entry leaves that slot of m_sMessage as it was, so this loop has no English
                ' fallback of its own. m_sMessage must hold index 22, or the loop ends at
                ' Line_Error.
                CommandString = PetchString(FileString, "Message", "Message" & Trim$(nTemp.ToString), 1)
                ' The key is built from the counter. With nTemp = 7 the key is "Message7", with no
                ' zero padding, and Trim$ does not change the text of a non-negative number.
                If (CommandString <> "") Then
                    ' Only filled slots are overwritten, so for a missing key m_sMessage keeps
                    ' whatever it held before the call.
                    m_sMessage(nTemp) = CommandString
                End If
            Next nTemp

        Else
            ' With no language file, built-in English is applied and the method returns 1.
            Me.Text = "UltraView"

            'list view
            lvAllCameraStatus.Columns.Add("IP Address", 100)
            ' The columns and widths match the file branch: 100, 110, 110, 80, 70, 60, 60, 60.
            lvAllCameraStatus.Columns.Add("Name", 110)
            lvAllCameraStatus.Columns.Add("Location", 110)
            lvAllCameraStatus.Columns.Add("Link", 80)
            lvAllCameraStatus.Columns.Add("Recording", 70)
            lvAllCameraStatus.Columns.Add("Recycle", 60)
            lvAllCameraStatus.Columns.Add("Motion", 60)
            lvAllCameraStatus.Columns.Add("Trig. In", 60)

            'string
            m_sStatusString(0) = "Conn..."
            ' Only indices 0 through 7 are set here. Slots 8 to 10, m_sCameraString, m_sNodeString
            ' and m_sMessage keep the values they had before the call.
            m_sStatusString(1) = "On-Link"
            m_sStatusString(2) = "Off-Link"
            m_sStatusString(3) = "Unauthorized"
            m_sStatusString(4) = "Rec"
            m_sStatusString(5) = "Disk full"
            m_sStatusString(6) = "MD"
            m_sStatusString(7) = "ON"

            'misc
            'treeview
            tvSetting.Nodes.Add("Camera List")
            ' In this branch an extra top-level node follows Camera List, which shifts the
            ' top-level positions from the file branch. Recording Configuration becomes Nodes(2)
            ' and Motion Configuration becomes Nodes(3).
            tvSetting.Nodes.Add("Audio")
            ' Nodes(0) is still Camera List, so Camera Configuration sits under it as in the file
            ' branch.
            tvSetting.Nodes(0).Nodes.Add("Camera Configuration")

            tvSetting.Nodes.Add("Recording Configuration")
            ' Nodes(2) is Recording Configuration here, because Audio took index 1.
            tvSetting.Nodes(2).Nodes.Add("Schedule-Recording Configuration")

            tvSetting.Nodes.Add("Motion Configuration")
            ' Nodes(3) is Motion Configuration, so EMail Configuration goes under it.
            tvSetting.Nodes(3).Nodes.Add("EMail Configuration")

            ' Account, Other and About land at top-level indices 4, 5 and 6. That gives seven
            ' top-level nodes here, against six in the file branch.
            tvSetting.Nodes.Add("Account")
            tvSetting.Nodes.Add("Other")
            tvSetting.Nodes.Add("About")

            ' These are the shifted indexes, and they again point at the three nodes that have
            ' children.
            tvSetting.Nodes(0).Expand()
            tvSetting.Nodes(2).Expand()
            tvSetting.Nodes(3).Expand()

            'page of camera list
            lvCamList.Columns.Add("IP Address", 115)
            ' Same three columns and widths as in the file branch.
            lvCamList.Columns.Add("Camera name", 135)
            lvCamList.Columns.Add("MAC Address", 115)

            'page of camera configuration
            lvCameraConfig.Columns.Add("IP Address", 115)
            ' Same three columns and widths as in the file branch, again with Location third.
            lvCameraConfig.Columns.Add("Camera name", 135)
            lvCameraConfig.Columns.Add("Location", 115)

            'page of schedule recording configuration
            lvDatesSchedule.Columns.Add("No.", 50)
            ' The schedule list gets its columns, but this branch sets no button, label, group or
            ' tab captions and adds no combo items. Those controls keep their designer text.
            lvDatesSchedule.Columns.Add("Start time", 150)
            lvDatesSchedule.Columns.Add("Stop time", 150)

            ' 1 is assigned only after every step above has run. An error earlier in this branch
            ' ends at Line_Error and yields 0 instead.
            ReadLanguageFile = 1
        End If

        ' Skipping Line_Error lets a normal finish keep the result set above instead of 0.
        Exit Function

' Both branches share this handler, so a result of 0 does not tell whether a language file was
' found.
Line_Error:
        ' This point is reached only through On Error. The error itself is neither reported nor
        ' rethrown.
        ReadLanguageFile = 0
    End Function

End Class
End Namespace

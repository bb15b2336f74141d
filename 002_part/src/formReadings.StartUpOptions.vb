' Handles the Startup Options menu command by showing a modal dialog and, only when it closes with
' OK, copying the chosen settings into the form's Activate and Default_ fields. The activation
' mode also controls a shortcut in the user's Startup folder: manual activation deletes it, and
' the other modes copy one in if it is missing. The dialog is disposed both on the cancel path and
' at the normal end.
Option Strict Off
Option Explicit On

Partial Public Class formReadings
	Inherits System.Windows.Forms.Form


#Region "Startup Options"

    Private Sub MenuItemStartUpOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemStartUpOptions.Click

        'Opens formStartUpDialog
        Dim frmStartUp As New formStartUpDialog
        ' Any result other than OK, such as Cancel or closing the window, discards every choice.
        ' The form is disposed here because ShowDialog does not dispose it on close.
        If frmStartUp.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
            frmStartUp.Dispose()
            Return
        End If

        ' These blocks keep the three activation flags mutually exclusive. If no activation button
        ' is checked, the previous flags stay as they were.
        If frmStartUp.RadioButtonActivateAtStartUp.Checked Then
            ActivateAtStartUp = True
            ActivateDailyTime = False
            ActivateManually = False
        End If

        If frmStartUp.RadioButtonActivateDailyTime.Checked Then
            ActivateAtStartUp = False
            ActivateDailyTime = True
            ActivateManually = False
            ' Only the picker's time of day is kept, attached to today's date. For example, a
            ' picker at 7:30 AM gives today at 7:30 AM. The round trip through short strings drops
            ' seconds and is parsed with the current culture.
            ActivateTime = CDate(Today.ToShortDateString & " " & frmStartUp.DateTimePickerActivateTime.Value.ToShortTimeString)
        End If

        If frmStartUp.RadioButtonActivateManually.Checked Then
            ActivateAtStartUp = False
            ActivateDailyTime = False
            ActivateManually = True
        End If

        Try
            Dim strShortCutFileName As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Startup) & "\Holy Bible Project.lnk"

            If ActivateManually Then
                If System.IO.File.Exists(strShortCutFileName) Then
                    ' Attributes are reset first because File.Delete fails on a read-only file.
                    System.IO.File.SetAttributes(strShortCutFileName, IO.FileAttributes.Normal)
                    System.IO.File.Delete(strShortCutFileName)
                End If
            Else
                ' An existing shortcut is left alone. Otherwise it is copied from strHBPPath,
                ' which must end with a separator, or else from the Programs menu folder.
                If System.IO.File.Exists(strShortCutFileName) Then
                Else
                    If System.IO.File.Exists(strHBPPath & "Holy Bible Project.lnk") Then
                        System.IO.File.Copy(strHBPPath & "Holy Bible Project.lnk", strShortCutFileName)
                    ElseIf System.IO.File.Exists(System.Environment.GetFolderPath(System.Environment.SpecialFolder.Programs) & "\Holy Bible Project\Holy Bible Project.lnk") Then
                        System.IO.File.Copy(System.Environment.GetFolderPath(System.Environment.SpecialFolder.Programs) & "\Holy Bible Project\Holy Bible Project.lnk", strShortCutFileName)
                    Else
                        MsgBox("Unable to copy Holy Bible Project shortcut to startup programs." & vbCrLf & vbCrLf & _
                            "Daily Readings automatic view time at log on or set time may not work.")
                    End If
                End If
            End If

        Catch ex As Exception
            ' A file error only shows a message, and the remaining settings are still applied.
            MsgBox(ex.Source & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Menu Item StartUp Options: Activate Time")
        End Try


        ' The first Bible from 1 to nBibleMax whose NameComplete matches the selection becomes the
        ' default. If none matches, Default_nBible is unchanged.
        If frmStartUp.ComboBoxBibleList.SelectedItem <> Nothing Then
            Dim intB As Integer
            For intB = 1 To nBibleMax
                If frmStartUp.ComboBoxBibleList.SelectedItem = Bible(intB).NameComplete Then
                    Default_nBible = intB
                    Exit For
                End If
            Next
        End If

        ' If none of these buttons is checked, Default_strReading keeps its earlier code.
        If frmStartUp.RadioButtonFR.Checked Then Default_strReading = "FR"
        If frmStartUp.RadioButtonPR.Checked Then Default_strReading = "PR"
        If frmStartUp.RadioButtonSR.Checked Then Default_strReading = "SR"
        If frmStartUp.RadioButtonGR.Checked Then Default_strReading = "GR"

        If frmStartUp.chkboxViewVerseNumbers.Checked Then
            Default_ViewVerseNumbers = True
        Else
            Default_ViewVerseNumbers = False
        End If

        If frmStartUp.chkboxDayEventIsShown.Checked Then
            Default_DayEventIsShown = True
        Else
            Default_DayEventIsShown = False
        End If

        ' The style and window-size strings change only when a matching button is checked.
        If frmStartUp.rbtnViewFormSimple.Checked Then
            Default_FormStyle = "simple"
        ElseIf frmStartUp.rbtnViewFormStandard.Checked Then
            Default_FormStyle = "standard"
        End If

        If frmStartUp.rbtnWindowNormal.Checked Then
            Default_WindowSize = "normal"
        ElseIf frmStartUp.rbtnWindowHorizontal.Checked Then
            Default_WindowSize = "horizontal"
        ElseIf frmStartUp.rbtnWindowVertical.Checked Then
            Default_WindowSize = "vertical"
        ElseIf frmStartUp.rbtnWindowMaximize.Checked Then
            Default_WindowSize = "maximize"
        End If


        ' Each checkbox always overwrites its flag, unlike the radio groups above.
        If frmStartUp.chkboxViewMainMenu.Checked Then
            Default_ViewMainMenu = True
        Else
            Default_ViewMainMenu = False
        End If

        If frmStartUp.chkboxViewToolBars.Checked Then
            Default_ViewToolBar = True
        Else
            Default_ViewToolBar = False
        End If

        If frmStartUp.chkboxViewStatusBar.Checked Then
            Default_ViewStatusBar = True
        Else
            Default_ViewStatusBar = False
        End If

        ' The dialog's values have all been read, so it is released here.
        frmStartUp.Dispose()

    End Sub

#End Region

End Class

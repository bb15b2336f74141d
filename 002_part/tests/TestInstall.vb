Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helpers: a fresh copy of the built install folder for each test, with formReadings'
''' paths pointed at it, and an answerer for the message boxes and dialogs a tested path shows.
''' </summary>
Public Module TestInstall

    ''' <summary>The install folder that the test build copies from hbproj.exe's output.</summary>
    Public ReadOnly BuiltInstall As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "install")

    ''' <summary>
    ''' Copies the built install folder to a new temporary folder and points every path of
    ''' formReadings at it, the per-user settings folder included, as Application.StartupPath
    ''' would for a program installed there. Returns the folder, ending in a separator.
    ''' </summary>
    Public Function NewInstall() As String
        Dim strDir As String = Path.Combine(Path.GetTempPath(), "hbp-test-" & Guid.NewGuid().ToString("N")) & "/"
        For Each strFile As String In Directory.GetFiles(BuiltInstall, "*", SearchOption.AllDirectories)
            Dim strTarget As String = strDir & strFile.Substring(BuiltInstall.Length + 1)
            Directory.CreateDirectory(Path.GetDirectoryName(strTarget))
            File.Copy(strFile, strTarget)
        Next
        formReadings.strInstallPath = strDir
        formReadings.strHBPPath = strDir
        formReadings.strGraphicsPath = strDir & "graphics\"
        formReadings.strBibleDataPath = strDir & "data\"
        formReadings.strBackgroundPath = strDir & "background\"
        formReadings.strDRPath = strDir
        formReadings.strSettingsPath = strDir
        formReadings.strSettingsUserPath = strDir & "user\"
        formReadings.strHBPApplicationPathFilename = strDir & "hbproj.exe"
        formReadings.strProjDataPathFilename = strDir & "projdata.dat"
        formReadings.strSettingsPathFilename = strDir & "settings.dat"
        formReadings.strHelpRdgsPathFilename = strDir & "helprdgs.chm"
        formReadings.strHelpProjPathFilename = strDir & "helpproj.chm"
        formReadings.strPSupportPathFilename = strDir & "psupport.chm"
        formReadings.strSettingsUserPathFilename = strDir & "user\settings.duo"
        formReadings.strHBPIconPathFilename = strDir & "graphics\hbproj.ico"
        formReadings.strReadingIconPathFilename = strDir & "graphics\reading.ico"
        formReadings.strEULAPathFilename = strDir & "EULA_HBP.chm"
        formReadings.FirstLoad = True
        formReadings.ValidSettingsUserFile = True
        Return strDir
    End Function

    ''' <summary>
    ''' Builds formReadings on a new install folder and shows it, as the program's start does.
    ''' </summary>
    Public Function StartReadings(Optional ByVal answerer As DialogAnswerer = Nothing) As formReadings
        NewInstall()
        Return ShowReadings(answerer)
    End Function

    ''' <summary>
    ''' Builds and shows formReadings on the current install folder; answerer, which is then
    ''' disposed, answers the dialogs of the start.
    ''' </summary>
    Public Function ShowReadings(Optional ByVal answerer As DialogAnswerer = Nothing) As formReadings
        If answerer Is Nothing Then answerer = New DialogAnswerer()
        Try
            Dim form As New formReadings()
            form.Show()
            ' A window manager activates the shown window, and the program applies its start-up
            ' views then; Xvfb has none, so Mono never raises Activated by itself.
            GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, New Object() {EventArgs.Empty})
            Application.DoEvents()
            Return form
        Finally
            answerer.Dispose()
        End Try
    End Function

    ''' <summary>Answers the date dialog with a day of the guide, should today lie outside it.</summary>
    Public Function PickGuideDay(ByVal form As Form) As DialogResult
        If TypeOf form Is formDateDialog Then
            CType(form, formDateDialog).MonthCalendar1.SetDate(#12/15/2026#)
        End If
        Return DialogResult.OK
    End Function

    ''' <summary>Leaves the program as its Exit does and disposes the form.</summary>
    Public Sub ExitReadings(ByVal form As formReadings)
        Using New DialogAnswerer(Function(f) DialogResult.Yes)
            form.MenuItemExit.PerformClick()
        End Using
        form.Dispose()
    End Sub

    ''' <summary>Clicks a toolbar button as a user does: its toolbar raises ButtonClick.</summary>
    Public Sub ClickButton(ByVal button As ToolBarButton)
        GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance) _
            .Invoke(button.Parent, New Object() {New ToolBarButtonClickEventArgs(button)})
    End Sub

    ''' <summary>Reads a private field of formReadings, for what no control shows.</summary>
    Public Function Field(ByVal form As formReadings, ByVal name As String) As Object
        Return GetType(formReadings).GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.Static).GetValue(form)
    End Function

End Module

''' <summary>
''' While it lives, answers every modal dialog that opens on this thread: the answer function may
''' fill the dialog in, and its result closes it. Each dialog seen is kept as "caption: text".
''' Without an answer function, message boxes get OK and other dialogs Cancel.
''' </summary>
Public Class DialogAnswerer
    Implements IDisposable

    Public ReadOnly Seen As New List(Of String)
    Private ReadOnly answer As Func(Of Form, DialogResult)
    Private WithEvents timerAnswer As New Timer()

    Public Sub New(Optional ByVal answer As Func(Of Form, DialogResult) = Nothing)
        Me.answer = answer
        timerAnswer.Interval = 50
        timerAnswer.Start()
    End Sub

    ''' <summary>The text of a message box, or "" for another dialog.</summary>
    Public Shared Function MessageText(ByVal form As Form) As String
        Dim fieldText As FieldInfo = form.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If fieldText Is Nothing Then Return ""
        Return CStr(fieldText.GetValue(form))
    End Function

    ''' <summary>The font, colour or file dialog that Mono shows in form, held in its field "owner", or Nothing.</summary>
    Public Shared Function CommonDialogOf(ByVal form As Form) As CommonDialog
        Dim fieldOwner As FieldInfo = form.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance)
        If fieldOwner Is Nothing Then Return Nothing
        Return CType(fieldOwner.GetValue(form), CommonDialog)
    End Function

    Public Function SeenText() As String
        Return String.Join(vbLf, Seen)
    End Function

    Private Sub timerAnswer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timerAnswer.Tick
        For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If form.Modal AndAlso form.Visible AndAlso form.Tag IsNot Me AndAlso StopThumbnails(form) Then
                form.Tag = Me
                Seen.Add(form.Text & ": " & MessageText(form))
                Dim result As DialogResult = If(MessageText(form).Length > 0 OrElse form.GetType().Name = "MessageBoxForm", DialogResult.OK, DialogResult.Cancel)
                If answer IsNot Nothing Then result = answer(form)
                form.DialogResult = result
            End If
        Next
    End Sub

    ''' <summary>
    ''' Mono's file dialog makes its thumbnails on a thread that holds a lock while it waits for this
    ''' thread to redraw an item, and the dialog's close waits for that lock. So while the lock is
    ''' held, returns False and leaves the dialog for a later tick, which comes after this thread has
    ''' served the redraw; else stops the thumbnails under the lock, as the close does, and returns True.
    ''' </summary>
    Private Shared Function StopThumbnails(ByVal form As Form) As Boolean
        Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim dialog As FileDialog = TryCast(CommonDialogOf(form), FileDialog)
        If dialog Is Nothing Then Return True
        Dim view As Object = GetType(FileDialog).GetField("mwfFileView", Hidden).GetValue(dialog)
        Dim creator As Object = view.GetType().GetField("thumbCreator", Hidden).GetValue(view)
        If creator Is Nothing Then Return True
        Dim lockThumbnails As Object = creator.GetType().GetField("lockobject", Hidden).GetValue(creator)
        If Not Threading.Monitor.TryEnter(lockThumbnails) Then Return False
        Try
            view.GetType().GetMethod("StopThumbnailCreation", Hidden).Invoke(view, Nothing)
        Finally
            Threading.Monitor.Exit(lockThumbnails)
        End Try
        Return True
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        timerAnswer.Stop()
        timerAnswer.Dispose()
    End Sub

End Class

''' <summary>
''' Chooses an item of the next pop-up menu formReadings shows, as a click on it does, and keeps
''' the texts of the items listed; without the chosen item it closes the menu. Mono runs a shown
''' menu in a loop of its own, where timers do not tick outside Application.Run, so the picker
''' posts itself to the form's message queue, which that loop empties, until the menu is up.
''' </summary>
Public Class PopUpMenuPicker

    Public ReadOnly Listed As New List(Of String)
    Private ReadOnly form As Form
    Private ReadOnly choice As String
    Private nTries As Integer

    Public Sub New(ByVal form As Form, ByVal choice As String)
        Me.form = form
        Me.choice = choice
        form.BeginInvoke(New MethodInvoker(AddressOf Pick))
    End Sub

    Private Sub Pick()
        ' The form's ActiveTracker follows the menu while it is shown.
        Dim tracker As Object = GetType(Control).GetProperty("ActiveTracker", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form, Nothing)
        Dim menu As ContextMenu = If(tracker Is Nothing, Nothing, TryCast(tracker.GetType().GetField("TopMenu").GetValue(tracker), ContextMenu))
        If menu Is Nothing Then
            nTries += 1
            If nTries < 1000 Then form.BeginInvoke(New MethodInvoker(AddressOf Pick))
            Return
        End If
        Dim items As List(Of MenuItem) = menu.MenuItems.Cast(Of MenuItem)().ToList()
        Listed.AddRange(items.Select(Function(item) item.Text.Trim()))
        Dim chosen As MenuItem = items.FirstOrDefault(Function(item) item.Text.Trim() = choice)
        If chosen Is Nothing Then
            tracker.GetType().GetMethod("Deactivate", BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(tracker, Nothing)
        Else
            tracker.GetType().GetMethod("ExecFocusedItem", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tracker, New Object() {menu, chosen})
        End If
    End Sub

End Class

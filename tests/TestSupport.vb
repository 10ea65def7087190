Imports System.Reflection
Imports EverQuest_Inventory_Report.My

' The tests share the program's globals and its default form instances, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: an output folder on the case-insensitive volume that tests/run.sh mounts (EQIR_OUTPUT, sample files from EQIR_SAMPLE),
''' the user's saved settings, and a driver for the modal windows the program opens.
''' </summary>
Friend Module TestSupport

    ReadOnly Property Forms As MyProject.MyForms
        Get
            Return MyProject.Forms
        End Get
    End Property

    ReadOnly Property Settings As MySettings
        Get
            Return MySettings.Default
        End Get
    End Property

    ''' <summary>
    ''' A fresh folder under EQIR_OUTPUT holding the sample files whose names start with one of
    ''' the given character names (all of them when none is given).
    ''' </summary>
    Function OutputFolder(name As String, ParamArray characters() As String) As String
        Dim folder = Path.Combine(Environment.GetEnvironmentVariable("EQIR_OUTPUT"), name)
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Directory.CreateDirectory(folder)
        For Each sample In Directory.GetFiles(Environment.GetEnvironmentVariable("EQIR_SAMPLE"))
            If characters.Length = 0 OrElse characters.Any(Function(c) Path.GetFileName(sample).StartsWith(c & "_")) Then
                File.WriteAllBytes(Path.Combine(folder, Path.GetFileName(sample)), File.ReadAllBytes(sample))
            End If
        Next
        Return folder
    End Function

    ''' <summary>
    ''' Saves the folder and the characters ("Name [Server]") as CharacterForm and the setup dialog
    ''' would, so the next start or Loading() uses them.
    ''' </summary>
    Sub SaveSettings(folder As String, ParamArray characters() As String)
        Settings.EQFolderLocation = folder
        Settings.CharacterNames = New Specialized.StringCollection
        Settings.CharacterServers = New Specialized.StringCollection
        For Each character In characters
            Dim parts = character.TrimEnd("]"c).Split({" ["}, StringSplitOptions.None)
            Settings.CharacterNames.Add(parts(0))
            Settings.CharacterServers.Add(parts(1))
        Next
        Settings.ShowSetupHelp = False
        Settings.CheckForUpdate = False
        Settings.Save()
        ' As at a new start, before anything is loaded.
        Array.Clear(CharacterName, 0, CharacterName.Length)
        Array.Clear(CharacterServer, 0, CharacterServer.Length)
        TotalNumberOfCharacters = 0
    End Sub

    ''' <summary>
    ''' Shows a new MainForm, which runs its start-up checks and loads the saved characters.
    ''' </summary>
    Function StartMainForm() As MainForm
        Forms.MainForm = Nothing
        Forms.AllItemsFilterForm = Nothing
        Forms.MainForm.Show()
        System.Windows.Forms.Application.DoEvents()
        Return Forms.MainForm
    End Function

    ''' <summary>
    ''' Runs action. Each modal window it opens is handed to answer (which must close it); message
    ''' boxes are closed here. Returns the texts of the message boxes, in order.
    ''' </summary>
    Function WhileModal(action As Action, Optional answer As Action(Of Form) = Nothing) As List(Of String)
        Dim messages As New List(Of String)
        Dim handled As New HashSet(Of Form)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each window In System.Windows.Forms.Application.OpenForms.Cast(Of Form).ToList()
                    If window.Modal AndAlso window.Visible AndAlso handled.Add(window) Then
                        Dim text = window.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        If text IsNot Nothing Then
                            messages.Add(CStr(text.GetValue(window)))
                            window.Close()
                        Else
                            ' Answered after this tick, so that a window it opens gets its own tick.
                            window.BeginInvoke(answer, window)
                        End If
                        Exit For
                    End If
                Next
            End Sub
        ' WinForms reports an exception thrown in an event handler here instead of to the caller.
        Dim thrown As Exception = Nothing
        Dim report As Threading.ThreadExceptionEventHandler = Sub(sender, e) thrown = If(thrown, e.Exception)
        AddHandler System.Windows.Forms.Application.ThreadException, report
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
            RemoveHandler System.Windows.Forms.Application.ThreadException, report
        End Try
        If thrown IsNot Nothing Then Throw New Exception("An event handler threw", thrown)
        Return messages
    End Function

    ''' <summary>
    ''' Answers a file dialog with the given path, as a user types it and clicks Save or Open.
    ''' </summary>
    Function FileDialogAnswer(fileName As String) As Action(Of Form)
        Return Sub(dialog)
                   Dim controls = AllControls(dialog)
                   controls.OfType(Of ComboBox)().First(Function(box) box.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                   controls.OfType(Of Button)().First(Function(button) button.Text = "Save" OrElse button.Text = "Open").PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Raises a control's event as WinForms does, through its protected On... method.
    ''' </summary>
    Sub Raise(target As Control, onMethod As String, args As EventArgs)
        target.GetType().GetMethod(onMethod, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
    End Sub

    Function AllControls(parent As Control) As List(Of Control)
        Dim found As New List(Of Control)
        For Each child As Control In parent.Controls
            found.Add(child)
            found.AddRange(AllControls(child))
        Next
        Return found
    End Function

End Module

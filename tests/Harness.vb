<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' One start of the program, as a user starts it: its entry point runs on a thread of its own, and
''' its main window is that thread's default instance Form1. Tests act on the window through Invoke;
''' what opens a modal dialog is started with Begin, and the dialog is then answered.
''' </summary>
Friend NotInheritable Class RunningProgram
    Implements IDisposable

    Private ReadOnly gThread As Thread
    Friend ReadOnly Window As Form1

    Friend Sub New()
        Dim earlier = Application.OpenForms.OfType(Of Form1)().ToList()
        gThread = New Thread(Sub() GetType(Form1).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}}))
        gThread.SetApartmentState(ApartmentState.STA)
        gThread.IsBackground = True
        gThread.Start()
        Window = WaitFor(Function() Application.OpenForms.OfType(Of Form1)().FirstOrDefault(Function(f) f.IsHandleCreated AndAlso Not earlier.Contains(f)))
        Run(Sub() Application.DoEvents())
    End Sub

    Friend Sub Run(action As Action)
        Finish(Begin(action))
    End Sub

    Friend Function Run(Of T)(query As Func(Of T)) As T
        Return CType(Finish(Window.BeginInvoke(query)), T)
    End Function

    ''' <summary>Starts what will wait in a modal dialog; Finish waits for it to end.</summary>
    Friend Function Begin(action As Action) As IAsyncResult
        Return Window.BeginInvoke(action)
    End Function

    Friend Function Finish(started As IAsyncResult) As Object
        If Not started.AsyncWaitHandle.WaitOne(20000) Then Throw New TimeoutException("It did not end")
        Return Window.EndInvoke(started)
    End Function

    ''' <summary>通信 → 接続, returning the message it ends with.</summary>
    Friend Function Connect() As String
        Dim connecting = Begin(Sub() Window.接続RToolStripMenuItem.PerformClick())
        Dim message As String = Answer()
        Finish(connecting)
        Return message
    End Function

    ''' <summary>Waits for a message box, closes it with the given button and returns its text.</summary>
    Friend Function Answer(Optional button As DialogResult = DialogResult.OK) As String
        Return WaitFor(Function() Run(Function()
                                          Dim box As Form = MessageBox()
                                          If box Is Nothing Then Return Nothing
                                          box.DialogResult = button
                                          Return MessageText(box)
                                      End Function))
    End Function

    ''' <summary>Waits for a message box and returns its text, leaving it open.</summary>
    Friend Function WaitForMessage() As String
        Return WaitFor(Function() Run(Function() If(MessageBox() Is Nothing, Nothing, MessageText(MessageBox()))))
    End Function

    Private Shared Function MessageBox() As Form
        Return Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.Visible)
    End Function

    Private Shared Function MessageText(box As Form) As String
        Return CStr(box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box))
    End Function

    ''' <summary>Waits for a file dialog, types the path as its file name and presses its OK button.</summary>
    Friend Sub ChooseFile(dialog As FileDialog, path As String)
        Dim field = Function(name As String) dialog.GetType().BaseType.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim dialogForm As Form = CType(GetType(CommonDialog).GetField("form", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dialog), Form)
        WaitFor(Function() Run(Function() dialogForm.Visible))
        Run(Sub()
                CType(field("fileNameComboBox").GetValue(dialog), ComboBox).Text = path
                CType(field("openSaveButton").GetValue(dialog), Button).PerformClick()
            End Sub)
    End Sub

    ''' <summary>Waits for an open window of type T.</summary>
    Friend Function Dialog(Of T As Form)() As T
        Return CType(Dialog(GetType(T)), T)
    End Function

    Friend Function Dialog(type As Type) As Form
        Return WaitFor(Function() Run(Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso type.IsInstanceOfType(f))))
    End Function

    ''' <summary>Asks the same until it answers something other than Nothing or False (10 s at most).</summary>
    Friend Shared Function WaitFor(Of T)(query As Func(Of T)) As T
        Dim deadline As DateTime = DateTime.Now.AddSeconds(10)
        Do
            Try
                Dim answer As T = query()
                If answer IsNot Nothing AndAlso Not answer.Equals(False) Then Return answer
            Catch ex As InvalidOperationException
                'a collection changed on the program's thread while it was read
            End Try
            If DateTime.Now > deadline Then Throw New TimeoutException("Nothing came")
            Thread.Sleep(50)
        Loop
    End Function

    ''' <summary>Whether the program has ended (waiting 10 s at most).</summary>
    Friend Function Ended() As Boolean
        Return gThread.Join(10000)
    End Function

    ''' <summary>Leaves the program, saying OK to a question about unsaved changes.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If gThread.IsAlive Then Begin(Sub() Window.Close())
        Dim deadline As DateTime = DateTime.Now.AddSeconds(10)
        Do While gThread.IsAlive AndAlso DateTime.Now < deadline
            Try
                Run(Sub()
                        For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                            box.DialogResult = DialogResult.OK
                        Next
                        For Each dialog As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList()
                            dialog.Close()
                        Next
                    End Sub)
            Catch ex As Exception
                'the window is gone
            End Try
            gThread.Join(100)
        Loop
        If gThread.IsAlive Then Throw New TimeoutException("The program did not end")
    End Sub

End Class

''' <summary>
''' A serial port at /dev/ttyACM0 (or another path) made by socat, with the unit's stand-in, or
''' nothing, behind it.
''' </summary>
Friend NotInheritable Class PluggedPort
    Implements IDisposable

    Friend Const Link As String = "/dev/ttyACM0"
    Private ReadOnly gSocat As Process
    Private ReadOnly gPortPath As String

    Private Sub New(command As String, arguments As String, portPath As String)
        gPortPath = portPath
        gSocat = Process.Start(New ProcessStartInfo(command, arguments) With {.UseShellExecute = False})
        RunningProgram.WaitFor(Function() File.Exists(portPath))
    End Sub

    ''' <summary>The unit's stand-in, through the script that plugs it in.</summary>
    Friend Shared Function Unit(Optional firmware As Integer = 15, Optional faultBits As Integer = 0, Optional portPath As String = Link) As PluggedPort
        Return New PluggedPort("sh", String.Join(" ", Path.Combine(Root, "stubs", "plug-device.sh"), portPath, firmware, faultBits), portPath)
    End Function

    ''' <summary>A port with nothing that answers behind it.</summary>
    Friend Shared Function Silent() As PluggedPort
        Return New PluggedPort("socat", "PTY,raw,echo=0,link=" & Link & " SYSTEM:""cat >/dev/null""", Link)
    End Function

    Private Shared ReadOnly Property Root As String
        Get
            Dim folder As String = Path.GetDirectoryName(GetType(PluggedPort).Assembly.Location)
            Do Until File.Exists(Path.Combine(folder, "stubs", "plug-device.sh"))
                folder = Path.GetDirectoryName(folder)
            Loop
            Return folder
        End Get
    End Property

    ''' <summary>Unplugs it: socat ends and takes its link away.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not gSocat.HasExited Then Process.Start("kill", "-TERM " & gSocat.Id).WaitForExit()
        gSocat.WaitForExit(5000)
        If File.Exists(gPortPath) OrElse New FileInfo(gPortPath).Exists Then File.Delete(gPortPath)
    End Sub

End Class

''' <summary>What a user sees of the settings in the window, and a way to type them all in.</summary>
Friend Module Settings

    ''' <summary>Every number and every choice in the window, by control name.</summary>
    Friend Function Snapshot(window As Form) As Dictionary(Of String, Decimal)
        Dim values As New Dictionary(Of String, Decimal)
        For Each control As Control In AllControls(window)
            If TypeOf control Is NumericUpDown Then values(control.Name) = CType(control, NumericUpDown).Value
            If TypeOf control Is ComboBox Then values(control.Name) = CType(control, ComboBox).SelectedIndex
        Next
        Return values
    End Function

    ''' <summary>
    ''' Sets every number to the given share of its range and every choice to the same share of its
    ''' list, so two shares give two different sets of settings.
    ''' </summary>
    Friend Sub Fill(window As Form, share As Decimal)
        For Each control As Control In AllControls(window)
            If TypeOf control Is NumericUpDown Then
                Dim number = CType(control, NumericUpDown)
                number.Value = Math.Round(number.Minimum + share * (number.Maximum - number.Minimum))
            End If
            If TypeOf control Is ComboBox Then
                Dim list = CType(control, ComboBox)
                list.SelectedIndex = CInt(Math.Round(share * (list.Items.Count - 1)))
            End If
        Next
    End Sub

    Private Iterator Function AllControls(parent As Control) As IEnumerable(Of Control)
        For Each child As Control In parent.Controls
            Yield child
            For Each grandChild As Control In AllControls(child)
                Yield grandChild
            Next
        Next
    End Function

End Module

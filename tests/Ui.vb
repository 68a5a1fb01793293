Imports System.IO
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

''' <summary>
''' Helpers that drive the program as the user would: each test runs on a thread of its own, so that
''' it gets its own default instance of the window, in a working directory of its own.
''' </summary>
Friend Module Ui

    Sub OnOwnThread(ByVal body As Action)
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim thread As New Thread(Sub()
                                     Try
                                         Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(Path.GetTempPath, Path.GetRandomFileName)).FullName
                                         body()
                                     Catch ex As Exception
                                         failure = ExceptionDispatchInfo.Capture(ex)
                                     Finally
                                         For Each form In Application.OpenForms.Cast(Of Form).ToList
                                             form.Dispose()
                                         Next
                                     End Try
                                 End Sub)
        thread.IsBackground = True
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        If Not thread.Join(30000) Then Assert.Fail("The job did not finish: a dialog was left open.")
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ''' <summary>Runs a test on its own thread with the window shown, as the program starts it.</summary>
    Sub OnShownBoard(ByVal body As Action(Of SuperSoundboard.frmSoundBoard))
        OnOwnThread(Sub()
                        SuperSoundboard.My.Forms.frmSoundBoard.Show()
                        body(SuperSoundboard.My.Forms.frmSoundBoard)
                    End Sub)
    End Sub

    ''' <summary>Calls a control's protected On... method, as Windows Forms does for a user's input.</summary>
    Sub Raise(ByVal target As Control, ByVal handler As String, ByVal args As EventArgs)
        target.GetType.GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {args})
    End Sub

    Sub ClickLink(ByVal link As LinkLabel)
        Raise(link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(link.Links(0)))
    End Sub

    ''' <summary>
    ''' Runs a job that opens modal dialogs, and answers each in turn: types the next of the given
    ''' texts into its text box, if it has one, and clicks its OK button. Returns what each said.
    ''' </summary>
    Function Answering(ByVal job As Action, ByVal ParamArray typed() As String) As List(Of String)
        Dim said As New List(Of String)
        Dim answered As Integer = 0
        Dim pending As Form = Nothing
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   If pending IsNot Nothing AndAlso pending.Visible Then Return
                                   Dim dialog = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                                   If dialog Is Nothing Then Return
                                   pending = dialog
                                   Dim message = dialog.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                   said.Add(If(message IsNot Nothing, message.GetValue(dialog),
                                               String.Join(" ", dialog.Controls.OfType(Of Label).OrderBy(Function(l) l.Top).Select(Function(l) l.Text))))
                                   For Each box In dialog.Controls.OfType(Of TextBox)
                                       box.Text = typed(answered)
                                       answered += 1
                                   Next
                                   ' Clicked from the dialog's queue of messages, as a user's click is, so that its modal loop sees it.
                                   dialog.BeginInvoke(New MethodInvoker(AddressOf dialog.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "OK").PerformClick))
                               End Sub
        timer.Start()
        Try
            job()
        Finally
            timer.Dispose()
        End Try
        Return said
    End Function

    ''' <summary>Handles the window's messages until the condition holds, for five seconds at most.</summary>
    Function WaitFor(ByVal condition As Func(Of Boolean)) As Boolean
        Dim deadline = Now.AddSeconds(5)
        While Not condition() AndAlso Now < deadline
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Return condition()
    End Function

    ''' <summary>The mode of an open sound device, as the program asks it; "" once it is closed.</summary>
    Function Mode(ByVal name As String) As String
        Return New SuperSoundboard.modMP3()._Status(name).TrimEnd(" "c, ChrW(0))
    End Function

    Function Volume() As UInteger
        SuperSoundboard.frmSoundBoard.waveOutGetVolume(IntPtr.Zero, Volume)
    End Function

    ''' <summary>Writes a silent 8 kHz, 8-bit mono RIFF/WAVE file of the given length.</summary>
    Function WriteWave(ByVal name As String, ByVal seconds As Double) As String
        Dim samples = CInt(8000 * seconds)
        Using writer As New BinaryWriter(File.Create(name))
            writer.Write("RIFF".ToCharArray) : writer.Write(36 + samples) : writer.Write("WAVEfmt ".ToCharArray)
            writer.Write(16) : writer.Write(1S) : writer.Write(1S) : writer.Write(8000) : writer.Write(8000) : writer.Write(1S) : writer.Write(8S)
            writer.Write("data".ToCharArray) : writer.Write(samples) : writer.Write(New Byte(samples - 1) {})
        End Using
        Return Path.GetFullPath(name)
    End Function

    ''' <summary>Fills a button as a drop does, with a name and a sound file.</summary>
    Sub Fill(ByVal button As SuperSoundboard.DragDropButton, ByVal name As String, ByVal file As String)
        button._SFN = name
        button.SoundFile = file
    End Sub
End Module

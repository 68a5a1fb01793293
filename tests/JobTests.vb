Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>One test a job, through the program's window as it joins its parts.</summary>
Public Class JobTests

    <Fact>
    Public Sub StartReadsSettingsAndDeviceVolume()
        OnOwnThread(Sub()
            ' Each line holds one button's name and file, split by a bar, with tildes for spaces.
            ' The eleven bare bars leave the other buttons empty, for twelve lines in all.
            File.WriteAllLines("settings.jhf", {"drum~roll|/sounds/drum.wav"}.Concat(Enumerable.Repeat("|", 11)))
            ' Both channels are set to half of full scale, 32767 of 65535, before startup, so the
            ' slider should read this back as 49.
            frmSoundBoard.waveOutSetVolume(0, &H7FFF7FFF)
            Dim board = My.Forms.frmSoundBoard
            Dim buttons As Integer, cutOff As String() = Nothing
            ' The checks run once the window is shown, and then the window is closed, which lets
            ' the Main call below return.
            AddHandler board.Shown, Sub()
                                        buttons = board.Controls.OfType(Of DragDropButton).Count
                                        ' Each of these controls must lie wholly inside the
                                        ' window's client area, with none cut off by its edge.
                                        cutOff = (From part As Control In {board.TrackBar1, board.LinkLabel1, board.LinkLabel2, board.LinkLabel4, board.DragDropButton12}
                                                  Where Not board.ClientRectangle.Contains(part.Bounds) Select part.Name).ToArray
                                        board.Close()
                                    End Sub
            My.MyApplication.Main({})
            Assert.Equal(12, buttons)
            Assert.Empty(cutOff)
            Assert.Equal("drum roll", board.DragDropButton1.Text)
            Assert.Equal("/sounds/drum.wav", board.DragDropButton1.SoundFile)
            Assert.Equal(49, board.TrackBar1.Value)
        End Sub)
    End Sub

    <Fact>
    Public Sub DropTakesSoundFilesAndAsksForAName()
        OnShownBoard(Sub(board)
            Dim button = board.DragDropButton3
            ' Builds a file drop that carries a single path, as a drop from the desktop would.
            Dim drag = Function(path As String) New DragEventArgs(New DataObject(DataFormats.FileDrop, {path}), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
            For Each path In {"/a/song.mp3", "/a/drum.WAV", "/a/notes.txt"}
                Dim entering = drag(path)
                Raise(button, "OnDragEnter", entering)
                ' Only the text file is refused: the upper-case WAV extension is accepted just
                ' like the lower-case MP3.
                Assert.Equal(If(path.EndsWith(".txt"), DragDropEffects.None, DragDropEffects.Move), entering.Effect)
            Next
            ' Data that is only text, not a file drop, is refused even when it names a sound file.
            Dim text = New DragEventArgs(New DataObject(DataFormats.Text, "drum.wav"), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
            Raise(button, "OnDragEnter", text)
            Assert.Equal(DragDropEffects.None, text.Effect)
            ' The first name holds a tilde, so an error box comes between two prompts. The error
            ' box has no text field, so "my drum" goes to the second prompt.
            Dim said = Answering(Sub() Raise(button, "OnDragDrop", drag("/a/drum.wav")), "a~b", "my drum")
            Assert.Equal({"Name sound file:", "Invalid Character '~'", "Name sound file:"}, said)
            Assert.Equal("my drum", button.Text)
            ' The name is kept with tildes in place of spaces, which is the form Mode uses as the
            ' device's alias.
            Assert.Equal("my~drum", button._SFN)
            Assert.Equal("/a/drum.wav", button.SoundFile)
        End Sub)
    End Sub

    <Fact>
    Public Sub ClickPlaysPausesAndResumes()
        OnShownBoard(Sub(board)
            ' A sixty-second silent file keeps the device playing through all three clicks.
            Fill(board.DragDropButton1, "click song", WriteWave("song.wav", 60))
            board.DragDropButton1.PerformClick()
            Assert.Equal("playing", Mode("click~song"))
            board.DragDropButton1.PerformClick()
            Assert.Equal("paused", Mode("click~song"))
            board.DragDropButton1.PerformClick()
            Assert.Equal("playing", Mode("click~song"))
        End Sub)
    End Sub

    <Fact>
    Public Sub ClickOnAFileThatIsGoneShowsAnError()
        OnShownBoard(Sub(board)
            ' The path points at a file that was never written, so the device must not be opened
            ' at all.
            Fill(board.DragDropButton2, "gone song", Path.GetFullPath("gone.mp3"))
            Dim said = Answering(Sub() board.DragDropButton2.PerformClick())
            Assert.Equal({"File not found: " & vbCrLf & "'" & Path.GetFullPath("gone.mp3") & "'"}, said)
            Assert.Equal("", Mode("gone~song"))
        End Sub)
    End Sub

    <Fact>
    Public Sub RightClickMenuPlaysPausesAndStops()
        OnShownBoard(Sub(board)
            Dim button = board.DragDropButton4
            Dim rightClick = New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)
            ' A right click on an empty button shows no menu.
            Raise(board.DragDropButton5, "OnMouseUp", rightClick)
            Assert.False(board.DragDropButton5.cmsControl.Visible)
            Fill(button, "menu song", WriteWave("song.wav", 60))
            Raise(button, "OnMouseUp", rightClick)
            Assert.True(button.cmsControl.Visible)
            button.mniPlay.PerformClick()
            Assert.Equal("playing", Mode("menu~song"))
            button.mniPause.PerformClick()
            Assert.Equal("paused", Mode("menu~song"))
            ' The Pause item's check mark follows the paused state and clears again on resume.
            Assert.True(button.mniPause.Checked)
            button.mniPause.PerformClick()
            Assert.Equal("playing", Mode("menu~song"))
            Assert.False(button.mniPause.Checked)
            button.mniStop.PerformClick()
            Assert.Equal("", Mode("menu~song"))
        End Sub)
    End Sub

    <Fact>
    Public Sub EndOfPlaybackStopsAndClosesTheDevice()
        OnShownBoard(Sub(board)
            Dim button = board.DragDropButton6
            ' A fifth of a second of sound ends well within WaitFor's five seconds.
            Fill(button, "short", WriteWave("short.wav", 0.2))
            button.PerformClick()
            Assert.Equal("playing", Mode("short"))
            ' The position timer stopping marks the end of playback, and the device is closed by
            ' then.
            Assert.True(WaitFor(Function() Not button.tmrPos.Enabled))
            Assert.Equal("", Mode("short"))
            ' Playing again from the menu after the end runs to the end once more and leaves the
            ' device closed again.
            button.mniPlay.PerformClick()
            Assert.True(WaitFor(Function() Mode("short") = ""))
        End Sub)
    End Sub

    <Fact>
    Public Sub DeleteThenClickClearsTheButton()
        OnShownBoard(Sub(board)
            Dim button = board.DragDropButton7
            Fill(button, "old song", WriteWave("song.wav", 60))
            ' Delete followed by a click empties the button and closes any device opened under its
            ' old name.
            Raise(button, "OnKeyDown", New KeyEventArgs(Keys.Delete))
            button.PerformClick()
            Assert.Equal("", button.Text)
            Assert.Null(button._SFN)
            Assert.Null(button.SoundFile)
            Assert.Equal("", Mode("old~song"))
        End Sub)
    End Sub

    <Fact>
    Public Sub SliderSetsBothChannels()
        OnOwnThread(Sub()
            frmSoundBoard.waveOutSetVolume(0, 0)
            Dim board = My.Forms.frmSoundBoard
            board.Show()
            board.TrackBar1.Value = 50
            ' A slider value of 50 gives 32767 on each channel, with the low word for the left
            ' channel and the high word for the right.
            Assert.Equal(&H7FFF7FFFUI, Volume())
        End Sub)
    End Sub

    <Fact>
    Public Sub SettingsAreKeptBetweenRuns()
        OnShownBoard(Sub(board)
            Fill(board.DragDropButton1, "my song", "/s/my song.mp3")
            ' Closing the window writes the settings file.
            board.Close()
            Dim lines = File.ReadAllLines("settings.jhf")
            ' There is one line per button, and the last, empty button is stored as a bare bar.
            Assert.Equal(12, lines.Length)
            Assert.Equal("my~song|/s/my song.mp3", lines(0))
            Assert.Equal("|", lines(11))
            ' The closed window is disposed, so the default instance is a new one, loaded from the
            ' file just saved.
            Dim again = My.Forms.frmSoundBoard
            Assert.NotSame(board, again)
            again.Show()
            Assert.Equal("my song", again.DragDropButton1.Text)
            Assert.Equal("/s/my song.mp3", again.DragDropButton1.SoundFile)
            ' Loading with the file gone leaves the buttons as they are.
            File.Delete("settings.jhf")
            modIO.LoadSet()
            Assert.Equal("/s/my song.mp3", again.DragDropButton1.SoundFile)
        End Sub)
    End Sub

    <Fact>
    Public Sub MinLinkMinimizesAndQuitLinkClosesAndSaves()
        OnShownBoard(Sub(board)
            ' The minimized state is checked while the window's messages are handled, for up to
            ' five seconds.
            ClickLink(board.LinkLabel2)
            Assert.True(WaitFor(Function() board.WindowState = FormWindowState.Minimized))
            ClickLink(board.LinkLabel1)
            ' The quit link both disposes the window and saves the settings.
            Assert.True(board.IsDisposed)
            Assert.True(File.Exists("settings.jhf"))
        End Sub)
    End Sub

    <Fact>
    Public Sub DraggingTheFormOrItsTitleMovesTheWindow()
        OnShownBoard(Sub(board)
            Dim start = board.Location
            For Each part As Control In {board, board.Label1}
                ' Pressing at (10,10) and moving to (30,25) drags the window by (20,15). After
                ' release, the move to (90,90) must not shift it. Doing this on the form and then
                ' on its title label gives 40 by 30 in all.
                Raise(part, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
                Raise(part, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 30, 25, 0))
                Raise(part, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 30, 25, 0))
                Raise(part, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 90, 90, 0))
            Next
            Assert.Equal(New Point(start.X + 40, start.Y + 30), board.Location)
        End Sub)
    End Sub

    <Fact>
    Public Sub AboutLinkOpensTheAboutBoxAgainAndAgain()
        OnShownBoard(Sub(board)
            ' The box is opened twice, to show that it can come back after being closed.
            For Each time In {1, 2}
                Dim said = Answering(Sub() ClickLink(board.LinkLabel4))
                Assert.Equal(1, said.Count)
                ' The box's labels are read from top to bottom, and the first gives the product
                ' name.
                Assert.StartsWith("Super Soundboard", said(0))
            Next
            ' The title is set when the box loads, from the product name.
            Assert.Equal("About Super Soundboard", My.Forms.AboutBox1.Text)
        End Sub)
    End Sub
End Class

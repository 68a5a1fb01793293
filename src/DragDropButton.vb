''' <summary>
''' A Windows Forms button that holds one dropped sound file and plays it through its own modMP3
''' instance. A drag is accepted only if its first path ends in .wav, .mp3, .ogg, .m4a or .mp4. The
''' drop asks for a display name, then stores the full path (SoundFile, backed by _LFN2) and that
''' name with spaces turned into '~' (_SFN); every Player call receives both. A left click plays,
''' pauses or resumes, and a right click opens a Play/Pause/Stop menu. A Delete key press before a
''' click clears the button instead, and tmrPos polls the player status while sound plays.
''' </summary>
Public Class DragDropButton
    Inherits System.Windows.Forms.Button
    Public _LFN2 As String
    Public Property _LFN() As Object
        Get
            Return Me._LFN2
        End Get
        Set(ByVal Value As Object)
            Me._LFN2 = Value
            Me.SoundFile = Value
        End Set
    End Property
    Public _SFN2 As String
    Public Property _SFN() As Object
        Get
            Return Me._SFN2
        End Get
        Set(ByVal Value As Object)
            ' Text shows the name with '~' turned back into spaces, while the stored copy keeps
            ' '~' for spaces, so "My Song" gives Text "My Song" and _SFN2 "My~Song". Nothing
            ' clears the stored name but leaves Text unchanged.
            If Value IsNot Nothing Then
                Me.Text = Value.ToString.Replace("~", " ")
                Me._SFN2 = Value.ToString.Replace(" ", "~")
            Else
                Me._SFN2 = Nothing
            End If
        End Set
    End Property
    Public _Vol2 As Integer
    Public Property _VOL() As Object
        Get
            Return Me._Vol2
        End Get
        Set(ByVal Value As Object)
            Me._Vol2 = Value
        End Set
    End Property

    Private Sub DragDropButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles Me.Click
        ' Any run-time error in this handler is skipped, and execution continues with the next
        ' statement.
        On Error Resume Next
        Dim Obj As Button = DirectCast(sender, Button)
        If Me.SoundFile Is Nothing Then Exit Sub
        ' _Del is True only when Delete was the last key pressed; this branch empties the button
        ' and sets the flag back to False.
        If _Del = True Then
            Obj.Text = Nothing
            Me._SFN = Nothing
            Me._LFN = Nothing
            _Del = Not _Del
            Me.SoundFile = Nothing
            Exit Sub
        End If
        tmrPos.Start()
        ' Three states: playing pauses and stops polling, paused resumes, and otherwise playback
        ' starts from the file. mniPause then shows whether the sound is held.
        If Player.Playing = True Then
            Player._Pause(Me.SoundFile, Me._SFN, Player.Playing)
            Player.Playing = False
            Player.Paused = True
            tmrPos.Stop()
        Else
            If Player.Paused = True Then
                Player._Pause(Me.SoundFile, Me._SFN, Player.Playing)
                Player.Paused = False
                Player.Playing = True
            Else
                Player._Play(Me.SoundFile, Me._SFN) 'Spaces in filenames cause silent errors, solved by ~
                Player.Playing = True
                Player.Paused = False
            End If
        End If
        mniPause.Checked = Not Player.Playing
    End Sub

    Private Sub DragDropButton_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) _
            Handles Me.DragDrop
        Dim Data As Object = e.Data.GetData(DataFormats.FileDrop)
        ' Only the first dropped file is used, which is the same entry DragEnter checked.
        Dim FFN As String = Data(0)
        ' The suggested name is the last path segment, so C:\Sounds\door bell.wav gives "door
        ' bell.wav".
        Dim SFN As String = FFN.Split("\").GetValue(FFN.Split("\").Length - 1)
        Dim SFN2 As String
        ' Asks again until the name has no '~', because _SFN turns '~' back into spaces for
        ' display and a typed one would not come back unchanged.
        While True
            SFN2 = InputBox("Name sound file:", "Super Soundboard", SFN)
            If SFN2.Contains("~") = True Then
                MessageBox.Show("Invalid Character '~'", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                Exit While
            End If
        End While

        Me.Text = SFN2
        Me._SFN = SFN2.Replace(" ", "~")
        Me.SoundFile = FFN
    End Sub

    Private Sub DragDropButton_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) _
            Handles Me.DragEnter
        Dim Data As IDataObject = e.Data
        Dim DataS As Object = Data.GetData(DataFormats.FileDrop)
        ' Text or other data that holds no file gives no path, and is refused.
        Dim DataF As String = If(DataS Is Nothing, "", DataS(0))
        ' Paths are compared in lower case, so .MP3 also passes; Move lets the drop happen, while
        ' None prevents DragDrop from firing.
        If DataF.ToLower.EndsWith(".wav") = True Or
           DataF.ToLower.EndsWith(".mp3") = True Or
           DataF.ToLower.EndsWith(".ogg") = True Or
           DataF.ToLower.EndsWith(".m4a") = True Or
           DataF.ToLower.EndsWith(".mp4") = True Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.FlatAppearance.BorderSize = 0
        Me.BackColor = Color.DarkGray
        Me.FlatStyle = FlatStyle.Flat
    End Sub

    Public Property SoundFile() As String
        Set(ByVal value As String)
            Me._LFN2 = value
        End Set
        Get
            Return Me._LFN2
        End Get
    End Property

    Private Sub mniPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles mniPause.Click
        If Me.SoundFile Is Nothing Then Exit Sub
        ' The negated result of _Pause becomes the check mark, and the position timer runs only
        ' while the item is unchecked.
        Me.mniPause.Checked = Not Player._Pause(Me.SoundFile, Me._SFN, Player.Playing)
        Me.tmrPos.Enabled = Not Me.mniPause.Checked
    End Sub

    Private Sub mniPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles mniPlay.Click
        If Me.SoundFile Is Nothing Then Exit Sub
        ' Play always starts again through _Play, whatever the pause state, and restarts polling.
        Player._Play(Me.SoundFile, Me._SFN)
        Me.mniPause.Checked = False
        Player.Playing = True
        Me.tmrPos.Start()
    End Sub

    Private Sub mniStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles mniStop.Click
        If Me.SoundFile Is Nothing Then Exit Sub
        Player._Stop(Me.SoundFile, Me._SFN)
        Me.mniPause.Checked = False
        Player.Playing = False
        Me.tmrPos.Stop()
    End Sub

    Private Player As New modMP3
    Private _Del As Boolean
    Private Sub DragDropButton_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
            Handles Me.KeyDown
        ' Any other key clears the flag, so only a Delete pressed just before the click deletes.
        _Del = e.KeyCode = Keys.Delete
    End Sub

    Private Sub DragDropButton_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
            Handles Me.MouseUp
        ' The menu opens at the cursor position within the button, and only on a right click when
        ' a sound file is set.
        If e.Button = Windows.Forms.MouseButtons.Right And Me.SoundFile <> "" Then
            Me.cmsControl.Show(sender, e.X, e.Y)
        End If
    End Sub

    Private Sub tmrPos_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrPos.Tick
        ' The end of playback is found by polling: once the status for this short name contains
        ' "stopped", the sound is stopped and polling ends.
        Dim Status As String = Player._Status(Me._SFN)
        If Status.Contains("stopped") Then
            Player._Stop(Me.SoundFile, Me._SFN)
            Me.tmrPos.Stop()
        End If
    End Sub
End Class

' A sound-board window that can be dragged by its body or its label, closed or minimized through
' link labels, and that drives the wave-out volume from a trackbar. On load it calls LoadSet,
' reads the device volume, reduces it to one 16-bit channel and shows it as a percentage. Each
' trackbar change turns the percentage back into a level, packs it into both channels and writes
' it. SaveSet runs when the form closes.
Imports System.Runtime.InteropServices

Public Class frmSoundBoard

    Private Const CS_DROPSHADOW As Integer = &H20000   'Drop-shadow effect
    Private IsFormBeingDragged As Boolean = False
    Private MouseDownX As Integer
    Private MouseDownY As Integer
    ''' <summary>
    ''' 65535, the maximum of one 16-bit channel.
    ''' </summary>
    Private Const LEVEL_MAX As Integer = &HFFFF
    Private Vol As Long
    Public Declare Auto Function waveOutSetVolume Lib "winmm.dll" (ByVal uDeviceID As Integer, ByVal dwVolume As UInteger) As Integer
    Declare Function waveOutGetVolume Lib "winmm.dll" (ByVal hwo As IntPtr, ByRef dwVolume As UInteger) As Integer

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' Adding CS_DROPSHADOW to the class style makes the system draw a shadow under the
            ' window.
            cp.ClassStyle = cp.ClassStyle Or CS_DROPSHADOW
            Return cp
        End Get
    End Property

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveSet()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadSet()
        waveOutGetVolume(0, Vol)
        ' The returned value holds one channel per 16-bit word, and dividing by 65536 keeps the
        ' high word, e.g. &H80008000 gives 32768.5, stored as 32768, shown as 50%.
        If Vol > LEVEL_MAX Then Vol = Vol / 65536
        TrackBar1.Value = Me.VolumeToPercent(Vol)
        Me.Width = 525

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Me.Close()

    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Me.WindowState = FormWindowState.Minimized

    End Sub


    Private Sub Form1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            IsFormBeingDragged = True
            ' The grab point is kept in the clicked control's own coordinates, and MouseMove adds
            ' the cursor's offset from it to the form location.
            MouseDownX = e.X
            MouseDownY = e.Y
        End If
    End Sub

    Private Sub Form1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            IsFormBeingDragged = False
        End If
    End Sub

    Private Sub Form1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If IsFormBeingDragged Then
            Dim temppoint As Point
            temppoint = New Point
            ' The form follows the cursor, so e.X returns to MouseDownX after each move and the
            ' difference is only the movement since the previous event.
            temppoint.X = Me.Location.X + (e.X - MouseDownX)
            temppoint.Y = Me.Location.Y + (e.Y - MouseDownY)
            Me.Location = temppoint
            temppoint = Nothing
        End If
    End Sub


    Private Sub Label1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            IsFormBeingDragged = True
            MouseDownX = e.X
            MouseDownY = e.Y
        End If

    End Sub

    Private Sub Label1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseMove
        If IsFormBeingDragged Then
            Dim temppoint As Point
            temppoint = New Point
            temppoint.X = Me.Location.X + (e.X - MouseDownX)
            temppoint.Y = Me.Location.Y + (e.Y - MouseDownY)
            Me.Location = temppoint
            temppoint = Nothing
        End If

    End Sub

    Private Sub Label1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            IsFormBeingDragged = False
        End If
    End Sub

    ''' <summary>
    ''' The input is clamped to 1..100, so 0 still gives 655; 50 gives 65535 / 2 = 32767.5,
    ''' truncated to 32767.
    ''' </summary>
    Public Function PercentToVolume(ByVal intPercent As Integer) As Long

        If intPercent > 100 Then intPercent = 100
        If intPercent < 1 Then intPercent = 1
        Return Fix(LEVEL_MAX / (100 / intPercent))

    End Function

    Public Function VolumeToPercent(ByVal lngVolume As Long) As Integer

        If lngVolume > LEVEL_MAX Then lngVolume = LEVEL_MAX
        If lngVolume < 0 Then lngVolume = 0
        ' Truncation can lose a point on the way back: 32767 gives 49.998, so 49.
        Return Fix(lngVolume / LEVEL_MAX * 100)

    End Function

    Private Sub TrackBar1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.ValueChanged

        Dim Volume As Long

        ' The same level goes into both words, so both channels get equal volume.
        Volume = MakeDWord(PercentToVolume(TrackBar1.Value), _
            PercentToVolume(TrackBar1.Value))
        waveOutSetVolume(0, Volume)
        waveOutGetVolume(0, Vol)

    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        AboutBox1.ShowDialog()
    End Sub

    Public Function MakeDWord(ByVal LoWord As Integer, _
      ByVal HiWord As Integer) As Long

        ' Multiplying by &H10000 moves HiWord into the upper 16 bits, and the mask keeps only
        ' LoWord's lower 16 bits, so 32767 and 32767 give &H7FFF7FFF.
        Return (HiWord * &H10000&) Or (LoWord And &HFFFF&)

    End Function
End Class

Option Explicit On
Imports System
Imports System.Runtime.InteropServices
''' <summary>
''' All commands address the device by the alias passed to _Play as Name. CurrentSong keeps that
''' alias so Dispose can close it.
''' </summary>
Friend Class modMP3
    Implements IDisposable 'This prevents some of the common memory leaks
    Private Declare Function mciSendString Lib "winmm.dll" Alias "mciSendStringA" (ByVal lpszCommand As String, ByVal lpszReturnString As String, ByVal cchReturn As Integer, ByVal hwndCallback As Integer) As Integer
    'This API Is used For most of the commands
    'Commands with no reply pass "" as the buffer: Mono throws on a Declare's String left Nothing

    Public CurrentSong As String

    Public Playing As Boolean
    Public Paused As Boolean

    Public Sub _Play(ByVal [File] As String, ByVal Name As String)

        Dim Cmd As String
        ' The path is quoted so that MCI takes a path containing spaces as one argument.
        Cmd = """" & [File] & """"
        'Check to make sure the file exists
        If My.Computer.FileSystem.FileExists([File]) = False And Name <> "" Then
            MessageBox.Show("File not found: " & Chr(13) & Chr(10) & "'" & [File] & "'", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        '                                 ~~~~~~~
        'Check the file type using           MPEGVideo
        '"MPEGVideo" as the sound type
        '=================================================
        'Open the file
        mciSendString("open " & Cmd & " type MPEGVideo alias " & Name, "", 0, 0)
        '=================================================
        'Set the time format to seconds
        mciSendString("set " & Cmd & " time format seconds", "", 0, 0)
        '=================================================
        CurrentSong = Name
        '=================================================
        'Play
        mciSendString("play " & Name, "", 0, 0)
        Playing = True
        Paused = False
        '=================================================

    End Sub
    ''' <summary>
    ''' Stop comes before close, and close releases the alias so the same name can be opened again
    ''' by _Play.
    ''' </summary>
    Public Sub _Stop(ByVal [File] As String, ByVal name As String)

        mciSendString("stop " & name, "", 0, 0)
        '=================================================
        'Close to Free the memory from the MCI Control
        mciSendString("close " & name, "", 0, 0)
        Playing = False
        Paused = False
        '=================================================

    End Sub
    ''' <summary>
    ''' WasPlaying True sends pause and False sends resume. The result is the new Playing value, so
    ''' a caller can pass it back in to toggle.
    ''' </summary>
    Friend Function _Pause(ByVal [File] As String, ByVal name As String, ByVal WasPlaying As Boolean) As Boolean
        '=================================================
        'Handles both Pause and Resume with one function
        If Not WasPlaying Then
            mciSendString("resume " & name, "", 0, 0)
            Playing = True
            Paused = False
        Else
            mciSendString("pause " & name, "", 0, 0)
            Playing = False
            Paused = True
        End If

        Return Playing
        '=================================================
    End Function
    Public Function _Status(ByRef name As String) As String
        Dim ReturnString As String
        Dim Err As Exception
        Try
            ' MCI writes the mode word, such as "playing", "paused" or "stopped", into this
            ' 127-character buffer. The returned string keeps the padding after that word, so
            ' compare only after trimming.
            ReturnString = Space(127)
            mciSendString("status " & name & " mode", ReturnString, 128, 0)
            Return ReturnString
        Catch Err
        End Try
    End Function
    Private disposedValue As Boolean = False        ' To detect redundant calls
    'Memory Clean Up
    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' disposedValue makes any later Dispose call do nothing.
        If Not Me.disposedValue Then
            If disposing Then
                mciSendString("close " & CurrentSong, "", 0, 0)
            End If
            mciSendString("close " & CurrentSong, "", 0, 0)
        End If
        Me.disposedValue = True
    End Sub
#Region " IDisposable Support "
    Public Sub New()
        MyBase.New()
    End Sub
    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class

' Persists the twelve sound-board buttons' _SFN and _LFN values to a text file and restores them.
' Each button becomes one line of the form _SFN|_LFN. SaveSet writes the lines in button order 1
' to 12, and LoadSet reads them back in that same order. Line position alone decides which button
' gets which values, so both methods must keep the same sequence.
Option Explicit On

Imports System.IO
Module modIO
    ''' <summary>
    ''' Writes one line per button, so the file always ends up with exactly twelve lines.
    ''' </summary>
    Public Sub SaveSet()
        ' The path is relative, so the file is created in the current working directory, and this
        ' constructor replaces any existing file there.
        Dim SW As New StreamWriter("settings.jhf")
        ' A button with _SFN "Boom" and _LFN "C:\s\boom.mp3" produces the line
        ' "Boom|C:\s\boom.mp3".
        SW.WriteLine(frmSoundBoard.DragDropButton1._SFN & "|" & frmSoundBoard.DragDropButton1._LFN)
        SW.WriteLine(frmSoundBoard.DragDropButton2._SFN & "|" & frmSoundBoard.DragDropButton2._LFN)
        SW.WriteLine(frmSoundBoard.DragDropButton3._SFN & "|" & frmSoundBoard.DragDropButton3._LFN)
        SW.WriteLine(frmSoundBoard.DragDropButton4._SFN & "|" & frmSoundBoard.DragDropButton4._LFN)
        SW.WriteLine(frmSoundBoard.DragDropButton5._SFN & "|" & frmSoundBoard.DragDropButton5._LFN)
        SW.WriteLine(frmSoundBoard.DragDropButton6._SFN & "|" & frmSoundBoard.DragDropButton6._LFN)
        SW.WriteLine(frmSoundBoard.DragDropButton7._SFN & "|" & frmSoundBoard.DragDropButton7._LFN)
        SW.WriteLine(frmSoundBoard.DragDropButton8._SFN & "|" & frmSoundBoard.DragDropButton8._LFN)
        SW.WriteLine(frmSoundBoard.DragDropButton9._SFN & "|" & frmSoundBoard.DragDropButton9._LFN)
        SW.WriteLine(frmSoundBoard.DragDropButton10._SFN & "|" & frmSoundBoard.DragDropButton10._LFN)
        SW.WriteLine(frmSoundBoard.DragDropButton11._SFN & "|" & frmSoundBoard.DragDropButton11._LFN)
        SW.WriteLine(frmSoundBoard.DragDropButton12._SFN & "|" & frmSoundBoard.DragDropButton12._LFN)
        ' Closing flushes the buffered text to disk; without it the file can be left incomplete.
        SW.Close()
    End Sub

    ''' <summary>
    ''' Fills the buttons from settings.jhf, expecting the twelve-line layout that SaveSet produces.
    ''' </summary>
    Public Sub LoadSet()
        Dim SR As StreamReader
        Dim TC As String
        ' With no saved file, the buttons keep their current values and nothing is read.
        If Not My.Computer.FileSystem.FileExists("settings.jhf") Then
            Exit Sub
        End If
        SR = New StreamReader("settings.jhf")

        ' Every tilde is turned into a space before splitting. If the file has fewer lines,
        ' ReadLine returns Nothing and this call throws.
        TC = SR.ReadLine.Replace("~", " ")
        ' Index 0 is the text before the first "|" and index 1 the text after it, matching the
        ' order SaveSet writes.
        frmSoundBoard.DragDropButton1._SFN = TC.Split("|".ToCharArray).GetValue(0)
        frmSoundBoard.DragDropButton1._LFN = TC.Split("|".ToCharArray).GetValue(1)

        TC = SR.ReadLine.Replace("~", " ")
        frmSoundBoard.DragDropButton2._SFN = TC.Split("|".ToCharArray).GetValue(0)
        frmSoundBoard.DragDropButton2._LFN = TC.Split("|".ToCharArray).GetValue(1)

        TC = SR.ReadLine.Replace("~", " ")
        frmSoundBoard.DragDropButton3._SFN = TC.Split("|".ToCharArray).GetValue(0)
        frmSoundBoard.DragDropButton3._LFN = TC.Split("|".ToCharArray).GetValue(1)

        TC = SR.ReadLine.Replace("~", " ")
        frmSoundBoard.DragDropButton4._SFN = TC.Split("|".ToCharArray).GetValue(0)
        frmSoundBoard.DragDropButton4._LFN = TC.Split("|".ToCharArray).GetValue(1)

        TC = SR.ReadLine.Replace("~", " ")
        frmSoundBoard.DragDropButton5._SFN = TC.Split("|".ToCharArray).GetValue(0)
        frmSoundBoard.DragDropButton5._LFN = TC.Split("|".ToCharArray).GetValue(1)


        TC = SR.ReadLine.Replace("~", " ")
        frmSoundBoard.DragDropButton6._SFN = TC.Split("|".ToCharArray).GetValue(0)
        frmSoundBoard.DragDropButton6._LFN = TC.Split("|".ToCharArray).GetValue(1)

        TC = SR.ReadLine.Replace("~", " ")
        frmSoundBoard.DragDropButton7._SFN = TC.Split("|".ToCharArray).GetValue(0)
        frmSoundBoard.DragDropButton7._LFN = TC.Split("|".ToCharArray).GetValue(1)

        TC = SR.ReadLine.Replace("~", " ")
        frmSoundBoard.DragDropButton8._SFN = TC.Split("|".ToCharArray).GetValue(0)
        frmSoundBoard.DragDropButton8._LFN = TC.Split("|".ToCharArray).GetValue(1)

        TC = SR.ReadLine.Replace("~", " ")
        frmSoundBoard.DragDropButton9._SFN = TC.Split("|".ToCharArray).GetValue(0)
        frmSoundBoard.DragDropButton9._LFN = TC.Split("|".ToCharArray).GetValue(1)

        TC = SR.ReadLine.Replace("~", " ")
        frmSoundBoard.DragDropButton10._SFN = TC.Split("|".ToCharArray).GetValue(0)
        frmSoundBoard.DragDropButton10._LFN = TC.Split("|".ToCharArray).GetValue(1)

        TC = SR.ReadLine.Replace("~", " ")
        frmSoundBoard.DragDropButton11._SFN = TC.Split("|".ToCharArray).GetValue(0)
        frmSoundBoard.DragDropButton11._LFN = TC.Split("|".ToCharArray).GetValue(1)

        TC = SR.ReadLine.Replace("~", " ")
        frmSoundBoard.DragDropButton12._SFN = TC.Split("|".ToCharArray).GetValue(0)
        frmSoundBoard.DragDropButton12._LFN = TC.Split("|".ToCharArray).GetValue(1)

        ' Releases the file so that a later SaveSet can overwrite it.
        SR.Close()

    End Sub
End Module

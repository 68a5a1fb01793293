''' <summary>The rules that the jobs rest on.</summary>
Public Class RuleTests

    ''' <summary>
    ''' PercentToVolume caps 150 percent at 65535 and turns 0 into 655, which is one percent of
    ''' 65535 rounded down. VolumeToPercent keeps its results within 0 to 100.
    ''' </summary>
    <Fact>
    Public Sub VolumeAndPercentAreClamped()
        Dim board As New frmSoundBoard
        Assert.Equal(65535L, board.PercentToVolume(150))
        Assert.Equal(655L, board.PercentToVolume(0))
        Assert.Equal(100, board.VolumeToPercent(70000))
        Assert.Equal(0, board.VolumeToPercent(-5))
    End Sub

    ''' <summary>
    ''' The low word is masked to 16 bits, so -1 becomes FFFF. Adding 1 in the high word, which is
    ''' 10000 hex, gives 1FFFF.
    ''' </summary>
    <Fact>
    Public Sub MakeDWordPutsHiWordAboveAMaskedLoWord()
        Dim board As New frmSoundBoard
        Assert.Equal(&HABCD1234L, board.MakeDWord(&H1234, &HABCD))
        Assert.Equal(&H1FFFFL, board.MakeDWord(-1, 1))
    End Sub

    ''' <summary>
    ''' A name set with spaces is stored with tildes and shown with spaces, and a tilde set directly
    ''' also shows as a space.
    ''' </summary>
    <Fact>
    Public Sub StoredNameSwapsSpacesForTildes()
        Dim button As New DragDropButton
        button._SFN = "my song"
        Assert.Equal("my song", button.Text)
        Assert.Equal("my~song", button._SFN)
        button._SFN = "a~b"
        Assert.Equal("a b", button.Text)
        Assert.Equal("a~b", button._SFN)
    End Sub
End Class

''' <summary>
''' Checks the source list's buttons and clicks. Skipping drops entries from the list but keeps
''' their files. Deleting removes the shown file from disk. Clicking an entry previews it, and
''' clicking the preview opens and closes the large view. The quelle folder is new for each test,
''' since xUnit builds a new instance of the class per test.
''' </summary>
Public Class ListTests

    Private ReadOnly quelle As String = NewFolder()

    ''' <summary>Called in the test itself: a form made in the constructor hangs the test at its end.</summary>
    Private Function ReadyWithThree() As Form1
        MakeJpegs(quelle, "a.jpg", "b.jpg", "c.jpg")
        Return Ready(NewFolder(), quelle)
    End Function

    <Fact>
    Public Sub SkipDropsTheSelectedAndShowsTheNextInItsPlace()
        Dim form = ReadyWithThree()
        ' Selection is cleared first because Ready leaves entry 0 selected; ClickOn then runs the
        ' list's own click handler, so the form takes up the new selection.
        form.ListBox1.ClearSelected()
        form.ListBox1.SelectedIndex = 1
        ClickOn(form.ListBox1)

        form.Button4.PerformClick()

        Assert.Equal({"a.jpg", "c.jpg"}, form.ListBox1.Items.Cast(Of String))
        Assert.True(File.Exists(Path.Combine(quelle, "b.jpg")))
        Assert.Equal("c.jpg", form.TextBox1.Text)
        Assert.Equal(quelle & "\c.jpg", form.PictureBox1.ImageLocation)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub SkipOfTheLastTwoShowsTheOneLeft()
        Dim form = ReadyWithThree()
        form.ListBox1.ClearSelected()
        form.ListBox1.SelectedIndex = 2
        ClickOn(form.ListBox1)
        ' Entry 1 is added to the selection after the click, so skip removes both b and c, and the
        ' preview falls back to a, the one entry left.
        form.ListBox1.SetSelected(1, True)

        form.Button4.PerformClick()

        Assert.Equal("a.jpg", form.TextBox1.Text)
        Assert.Equal(quelle & "\a.jpg", form.PictureBox1.ImageLocation)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheShownPictureFromDisk()
        Dim form = ReadyWithThree()

        form.Button5.PerformClick()

        Assert.False(File.Exists(Path.Combine(quelle, "a.jpg")))
        Assert.Equal({"b.jpg", "c.jpg"}, form.ListBox1.Items.Cast(Of String))
        form.Dispose()
    End Sub

    <Fact>
    Public Sub ClickedEntryIsPreviewed()
        Dim form = ReadyWithThree()
        form.ListBox1.ClearSelected()
        form.ListBox1.SelectedIndex = 2

        ClickOn(form.ListBox1)

        Assert.Equal("c.jpg", form.TextBox1.Text)
        Assert.Equal(quelle & "\c.jpg", form.PictureBox1.ImageLocation)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub LargeViewOpensAndClosesOnClick()
        Dim form = ReadyWithThree()

        ClickOn(form.PictureBox1)
        Assert.True(form.Bigpic.Visible)
        Assert.Equal(form.StrDatei, form.Bigpic.ImageLocation)

        ClickOn(form.Bigpic)
        Assert.False(form.Bigpic.Visible)
        form.Dispose()
    End Sub

End Class

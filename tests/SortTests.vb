''' <summary>
''' Checks how a click on a named tile sorts the selected pictures into the project folder. Each
''' picture is copied into a subfolder named after the tile's box, with a five-digit number. The
''' tile's database line gets the name, and the source list moves on. The originals are removed
''' unless CheckBox2 is ticked, and Button7 undoes the last copy. A tile without a name, or a form
''' without a source folder, copies nothing.
''' </summary>
Public Class SortTests

    <Fact>
    Public Sub ClickedNameBoxTurnsBeige()
        Dim form = OpenForm()
        NameBox(form, 4).Text = "Blau"

        ' ClickOn raises the box's own click handler; a box holding a name turns Beige.
        ClickOn(NameBox(form, 4))

        Assert.Equal(Color.Beige, NameBox(form, 4).BackColor)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub NamedTileTakesTheShownPictureOnItsLetterPage()
        Dim projekt = NewFolder()
        Dim quelle = NewFolder()
        MakeJpegs(quelle, "a.jpg", "b.jpg")
        MakeJpegs(Directory.CreateDirectory(Path.Combine(projekt, "Blau")).FullName, "alt.jpg")
        Dim form = Ready(projekt, quelle)
        form.Controls.OfType(Of Button).Single(Function(knopf) knopf.Text = "B").PerformClick()
        NameBox(form, 2).Text = "Blau"

        ClickOn(Tile(form, 2))

        ' With alt.jpg already in Blau, the copy is numbered 00002.
        Dim kopie = projekt & "\Blau\Blau_00002.jpg"
        Assert.True(File.Exists(kopie))
        Assert.False(File.Exists(Path.Combine(quelle, "a.jpg")))
        Assert.Equal("Blau", File.ReadAllLines(Path.Combine(projekt, "Database.dbs"))(72))
        Assert.Equal(kopie, Tile(form, 2).ImageLocation)
        Assert.Equal({"b.jpg"}, form.ListBox1.Items.Cast(Of String))
        Assert.Equal("b.jpg", form.TextBox1.Text)
        Assert.Equal(quelle & "\b.jpg", form.PictureBox1.ImageLocation)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub TwoSelectedAreNumberedInTurnAndOriginalsKeptWhenTicked()
        Dim projekt = NewFolder()
        Dim quelle = NewFolder()
        MakeJpegs(quelle, "a.jpg", "b.jpg")
        Dim form = Ready(projekt, quelle)
        form.CheckBox2.Checked = True
        ' Ready selected entry 0; adding entry 1 makes two selected entries, which are copied as
        ' 00001 and 00002 in turn.
        form.ListBox1.SetSelected(1, True)
        NameBox(form, 0).Text = "Rot"

        ClickOn(Tile(form, 0))

        Assert.Equal({"Rot_00001.jpg", "Rot_00002.jpg"}, Directory.GetFiles(Path.Combine(projekt, "Rot")).Select(Function(datei) Path.GetFileName(datei)).OrderBy(Function(name) name))
        Assert.True(File.Exists(Path.Combine(quelle, "a.jpg")) AndAlso File.Exists(Path.Combine(quelle, "b.jpg")))
        Assert.Empty(form.ListBox1.Items)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub TileCopiesNothingWithoutNameOrSourceFolder()
        Dim projekt = NewFolder()
        Dim quelle = NewFolder()
        MakeJpegs(quelle, "a.jpg")
        Dim ohneQuelle = OpenForm()
        Choose(ohneQuelle, ohneQuelle.FolderBrowserDialog1, projekt, ohneQuelle.Button2)
        NameBox(ohneQuelle, 0).Text = "Rot"
        ' Without a source folder the click neither copies anything nor offers undo.
        ClickOn(Tile(ohneQuelle, 0))
        Assert.False(ohneQuelle.Button7.Visible)
        ohneQuelle.Dispose()

        Dim form = Ready(projekt, quelle)
        ' The name box of tile 1 is empty here.
        ClickOn(Tile(form, 1))

        ' Only the database exists afterwards, so no category folder was made.
        Assert.Equal({"Database.dbs"}, Directory.GetFileSystemEntries(projekt).Select(Function(eintrag) Path.GetFileName(eintrag)))
        Assert.Equal({"a.jpg"}, form.ListBox1.Items.Cast(Of String))
        Assert.True(File.Exists(Path.Combine(quelle, "a.jpg")))
        Assert.False(form.Button7.Visible)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub TakenNumberIsPassedOver()
        Dim projekt = NewFolder()
        Dim quelle = NewFolder()
        MakeJpegs(quelle, "a.jpg")
        ' The only file in Blau already holds number 00002, so the new copy passes over it to
        ' 00003.
        MakeJpegs(Directory.CreateDirectory(Path.Combine(projekt, "Blau")).FullName, "Blau_00002.jpg")
        Dim form = Ready(projekt, quelle)
        NameBox(form, 0).Text = "Blau"

        ClickOn(Tile(form, 0))

        Assert.True(File.Exists(Path.Combine(projekt, "Blau", "Blau_00003.jpg")))
        Assert.Empty(form.ListBox1.Items)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub UndoBringsTheOriginalBackAndTheTileShowsWhatRemains()
        Dim projekt = NewFolder()
        Dim quelle = NewFolder()
        MakeJpegs(quelle, "a.jpg", "b.jpg")
        MakeJpegs(Directory.CreateDirectory(Path.Combine(projekt, "Blau")).FullName, "Blau_00001.jpg")
        Dim form = Ready(projekt, quelle)
        NameBox(form, 5).Text = "Blau"
        ClickOn(Tile(form, 5))
        ' The box is ticked only after the copy, and undo still brings a.jpg back into the source
        ' folder.
        form.CheckBox2.Checked = True

        form.Button7.PerformClick()

        Assert.False(File.Exists(Path.Combine(projekt, "Blau", "Blau_00002.jpg")))
        Assert.True(File.Exists(Path.Combine(quelle, "a.jpg")))
        Assert.Equal({"a.jpg", "b.jpg"}, form.ListBox1.Items.Cast(Of String))
        Assert.Equal(quelle & "\a.jpg", form.PictureBox1.ImageLocation)
        ' The tile falls back to the picture still left in the category.
        Assert.EndsWith("Blau_00001.jpg", Tile(form, 5).ImageLocation)
        Assert.False(form.Button7.Visible)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub UndoOfTheOnlyPictureOfACategoryLeavesItsTileEmpty()
        Dim projekt = NewFolder()
        Dim quelle = NewFolder()
        MakeJpegs(quelle, "a.jpg")
        Dim form = Ready(projekt, quelle)
        NameBox(form, 5).Text = "Blau"
        ClickOn(Tile(form, 5))

        form.Button7.PerformClick()

        Assert.True(File.Exists(Path.Combine(quelle, "a.jpg")))
        Assert.True(String.IsNullOrEmpty(Tile(form, 5).ImageLocation))
        Assert.False(form.Button7.Visible)

        ' With Blau empty again, copying a.jpg anew takes number 00001 once more.
        ClickOn(Tile(form, 5))
        Assert.True(File.Exists(Path.Combine(projekt, "Blau", "Blau_00001.jpg")))
        form.Dispose()
    End Sub

End Class

''' <summary>
''' Checks what choosing folders through Form1's two folder dialogs does. A project folder without a
''' database gets a blank one. An existing database is loaded untouched, and a letter button then
''' shows its page. A source folder fills the list with its JPEG files only. Each test makes fresh
''' temporary folders, answers the dialogs through Choose, and disposes the form at its end.
''' </summary>
Public Class FolderTests

    <Fact>
    Public Sub NewProjectFolderGetsBlankDatabase()
        Dim projekt = NewFolder()
        Dim form = OpenForm()

        Choose(form, form.FolderBrowserDialog1, projekt, form.Button2)

        Dim zeilen = File.ReadAllLines(Path.Combine(projekt, "Database.dbs"))
        ' A blank database has 2101 lines, the same length as the array of 0 to 2100 that the next
        ' test writes.
        Assert.Equal(2101, zeilen.Length)
        Assert.All(zeilen, Sub(zeile) Assert.Equal("", zeile))
        Assert.Equal(Color.Gold, form.TextBox2.BackColor)
        Assert.True(form.Button1.Visible)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub ExistingDatabaseIsLoadedAndItsLetterPageShown()
        Dim projekt = NewFolder()
        ' Index 2100 gives 2101 elements, the length of a blank database; the elements left unset
        ' are Nothing and are written as empty lines, which is why the loop below reads them
        ' through If(..., "").
        Dim zeilen(2100) As String
        zeilen(143) = "Cello"
        zeilen(145) = "Viola"
        File.WriteAllLines(Path.Combine(projekt, "Database.dbs"), zeilen)
        ' Kept so that the assertion below can prove that loading leaves the file unchanged byte
        ' for byte.
        Dim gespeichert = File.ReadAllBytes(Path.Combine(projekt, "Database.dbs"))
        MakeJpegs(Directory.CreateDirectory(Path.Combine(projekt, "Cello")).FullName, "Cello_00001.jpg")
        Dim form = OpenForm()

        Choose(form, form.FolderBrowserDialog1, projekt, form.Button2)
        Assert.Equal(Color.AliceBlue, form.TextBox2.BackColor)
        Assert.Equal(gespeichert, File.ReadAllBytes(Path.Combine(projekt, "Database.dbs")))

        form.Controls.OfType(Of Button).Single(Function(knopf) knopf.Text = "C").PerformClick()

        Assert.Equal(140, form.Seite)
        Assert.Equal("C", form.Label1.Text)
        For i = 0 To 69
            Assert.Equal(If(zeilen(140 + i), ""), NameBox(form, i).Text)
        Next
        ' The box of the named tile turns Beige, and the empty box beside it turns AntiqueWhite.
        Assert.Equal(Color.Beige, NameBox(form, 3).BackColor)
        Assert.Equal(Color.AntiqueWhite, NameBox(form, 4).BackColor)
        Assert.Equal(projekt & "\Cello\Cello_00001.jpg", Tile(form, 3).ImageLocation)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub SourceFolderListsItsJpegsAndShowsTheFirst()
        Dim quelle = NewFolder()
        MakeJpegs(quelle, "b.jpg", "a.jpg")
        File.WriteAllText(Path.Combine(quelle, "notiz.txt"), "")

        Dim form = Ready(NewFolder(), quelle)

        ' Only the two .jpg files are listed, in name order, although b.jpg was written first.
        Assert.Equal({"a.jpg", "b.jpg"}, form.ListBox1.Items.Cast(Of String))
        Assert.Equal(0, form.ListBox1.SelectedIndex)
        Assert.Equal(quelle & "\a.jpg", form.PictureBox1.ImageLocation)
        Assert.True(form.Button4.Visible AndAlso form.Button5.Visible)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub EmptySourceFolderIsReportedAndChangesNothing()
        Dim quelle = NewFolder()
        MakeJpegs(quelle, "a.jpg")
        Dim form = Ready(NewFolder(), quelle)
        Messages.Clear()

        Dim ohneJpeg = NewFolder()
        File.WriteAllText(Path.Combine(ohneJpeg, "notiz.txt"), "")
        Directory.CreateDirectory(Path.Combine(ohneJpeg, "alt"))

        Choose(form, form.FolderBrowserDialog2, NewFolder(), form.Button1)
        Choose(form, form.FolderBrowserDialog2, ohneJpeg, form.Button1)

        Assert.Equal({"Dieses Verzeichnis enthält keine Bilddateien!", "Dieses Verzeichnis enthält keine Bilddateien!"}, Messages)
        Assert.Equal({"a.jpg"}, form.ListBox1.Items.Cast(Of String))
        Assert.Equal(quelle, form.Dirtext)
        form.Dispose()
    End Sub

End Class

Imports System.IO
Imports System.IO.Directory
Imports System.IO.Path

Public Class Form1
    Public StrDatei As String = ""
    ''' <summary>
    ''' Holds 2101 slots, one category name per tile. With 30 letter pages of 70 tiles, the highest
    ''' index used is 29 * 70 + 69 = 2099.
    ''' </summary>
    Public Database(2100) As String
    Public Projektpfad As String
    Public Bildname As String
    ''' <summary>
    ''' While True, tile clicks copy nothing. It is set at start and whenever the list runs empty,
    ''' and cleared when a source folder is chosen or undo puts a picture back.
    ''' </summary>
    Public Block As Boolean = False
    Public Dirtext As String = ""
    ''' <summary>
    ''' Offset of the current letter page into Database, always a multiple of 70.
    ''' </summary>
    Public Seite As Long = 0
    Public Listpos As Integer = 0
    Dim Fname As String = ""
    Dim Boxindex As Integer = 0
    Dim Kategorieordner As String = ""

    Dim TxtArray(69) As TextBox
    Dim LetArray(29) As Button
    Dim PicArray(69) As PictureBox

    Dim helpStr(23) As String
    Dim Qundo(10) As String
    Dim Zundo(10) As String

    Dim Quelle As String
    Dim Ziel As String


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim i As Long = -1

        ' No source folder yet, so tile clicks must not copy anything.
        Block = True

        ' Builds 10 columns of 7 tiles. The index runs down each column first, so index = column *
        ' 7 + row.
        For spalte = 0 To 9
            For zeile = 0 To 6

                i = i + 1
                PicArray(i) = New PictureBox
                With PicArray(i)

                    .Parent = Me

                    .Parent.Controls.Add(PicArray(i))
                    .Name = "picbox" & i
                    .Size = New Size(142, 108)
                    .Location = New Point(12 + spalte * 130, 12 + zeile * 139)
                    .Visible = True
                    .BorderStyle = BorderStyle.Fixed3D
                    .SizeMode = PictureBoxSizeMode.Zoom
                    AddHandler PicArray(i).Click, AddressOf PicArray_Click

                End With

            Next
        Next

        i = -1

        'Textboxen einfügen und positionieren
        For spalte = 0 To 9
            For zeile = 0 To 6

                i = i + 1
                TxtArray(i) = New TextBox
                With TxtArray(i)

                    .Parent = Me
                    .Parent.Controls.Add(TxtArray(i))
                    .Name = "TextBox" & i
                    .TextAlign = HorizontalAlignment.Center
                    .TabIndex = i
                    .Size = New Size(142, 20)
                    .Location = New Point(12 + spalte * 130, 123 + zeile * 139)
                    .Visible = True
                    .BackColor = Color.AntiqueWhite
                    .BorderStyle = BorderStyle.Fixed3D
                    AddHandler TxtArray(i).Click, AddressOf TxtArray_Click

                End With

            Next

        Next


        ' Buchstabenbuttons einfügen und positionieren

        Dim alphabet As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZÄÖÜ-"

        i = -1
        ' 6 columns of 5 buttons; alphabet must have at least 30 characters for the Substring
        ' call.
        For spalte = 0 To 5
            For zeile = 0 To 4

                i = i + 1
                LetArray(i) = New Button
                With LetArray(i)

                    .Parent = Me
                    .Parent.Controls.Add(LetArray(i))
                    .Name = "LetButton" & i
                    .Size = New Size(25, 23)
                    .Location = New Point(1388 + spalte * 30, 450 + zeile * 31)
                    .Visible = True
                    AddHandler LetArray(i).Click, AddressOf LetArray_Click

                    LetArray(i).Text = alphabet.Substring(i, 1)

                End With

            Next

        Next


        Label1.Visible = False
        Label2.Visible = False


    End Sub

    Private Sub PicArray_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim nummer As String = ""

        Dim counter As Long = 1

        If Block = False Then

            Label4.Text = "In Arbeit"

            Dim clickedpic As PictureBox
            clickedpic = CType(sender, PictureBox)

            Dim location As Long
            location = -1

            ' Suchen welche der Boxen angeklickt wurde
            For i As Long = LBound(PicArray) To UBound(PicArray)
                If PicArray(i) Is clickedpic Then
                    ' Boxindex keeps the tile so the undo button can refresh its picture.
                    Boxindex = i
                    location = i
                    Exit For
                End If
            Next

            ' Hat die angeklickte Box auch nen richtigen Namen?
            If location > -1 AndAlso TxtArray(location).Text > "" Then

                counter = 0

                ' Kopie des Dateinamens in ein Array zur weiteren Bearbeitung anlegen
                Dim auswahl(ListBox1.SelectedItems.Count - 1) As String
                ListBox1.SelectedItems.CopyTo(auswahl, 0)

                ' SElektierte Einträge löschen
                For i As Long = ListBox1.SelectedItems.Count - 1 To 0 Step -1
                    ListBox1.Items.RemoveAt(ListBox1.SelectedIndices(i))
                Next

                ' Dateien kopieren
                For a As Long = LBound(auswahl) To UBound(auswahl)

                    ' The tile text is used directly as folder name and file prefix. Kategorieordner is
                    ' kept for the undo button to refresh the tile.
                    Kategorieordner = Projektpfad & "\" & TxtArray(location).Text & "\"

                    If Not Directory.Exists(Kategorieordner) = True Then
                        Try
                            ' If creation fails, the error is swallowed here and the
                            ' GetDirectories call below raises instead.
                            CreateDirectory(Kategorieordner)
                        Catch ex As Exception
                        End Try
                    End If


                    If Directory.GetDirectories(Kategorieordner).Length = 0 AndAlso _
                      Directory.GetFiles(Kategorieordner).Length = 0 Then
                        counter = 0
                    End If

                    ' The running number is the count of all files already in the folder plus one,
                    ' so 4 files give 5 and the name "Name_00005.jpg".
                    counter = Directory.GetFiles(Kategorieordner).Length + 1


                    ' Pads to five digits: 7 gives "00007" and 123 gives "00123". From 10000 on the
                    ' number is used as it is.
                    If counter < 10 Then
                        nummer = "0000" & counter
                    ElseIf counter < 100 Then
                        nummer = "000" & counter
                    ElseIf counter < 1000 Then
                        nummer = "00" & counter
                    ElseIf counter < 10000 Then
                        nummer = "0" & counter
                    Else
                        nummer = CStr(counter)
                    End If

                    ' A name already taken, e.g. after an earlier picture of the folder was deleted,
                    ' moves on to the next free number.
                    Do While File.Exists(Kategorieordner & TxtArray(location).Text & "_" & nummer & ".jpg")
                        counter = counter + 1
                        nummer = Format(counter, "00000")
                    Loop

                    ' Pfad der Originaldatei
                    Dim original As String
                    original = Dirtext & "\" & auswahl(a)
                    ' Fname also holds only the last name of the batch.
                    Fname = auswahl(a) 'Dateiname zwischenspeichern für Möglichkeit des Rückgängigmachens

                    ' Dateien kopieren
                    My.Computer.FileSystem.CopyFile(original, Projektpfad & "\" & TxtArray(location).Text & "\" & _
                    TxtArray(location).Text & "_" & nummer & ".jpg")

                    PicArray(location).ImageLocation = Projektpfad & "\" & TxtArray(location).Text & "\" & _
                    TxtArray(location).Text & "_" & nummer & ".jpg"


                    ' Löschen der Originale. jeweils checkbox2 abfragen
                    If CheckBox2.Checked = False Then
                        ' Runs only while the "Originaldateien nicht löschen" box is unchecked.
                        ' This delete is permanent, not to the recycle bin.
                        My.Computer.FileSystem.DeleteFile(original)
                    End If

                    ' Quelle is the new copy and Ziel the original path. Both are overwritten on
                    ' each pass, so undo only sees the last picture of a multi-selection.
                    Quelle = Projektpfad & "\" & TxtArray(location).Text & "\" & _
                   TxtArray(location).Text & "_" & nummer & ".jpg"

                    Ziel = original

                    ' Database überarbeiten und im Verzeichnis abspeichern
                    Database(location + Seite) = TxtArray(location).Text
                    System.IO.File.WriteAllLines(Projektpfad & "\Database.dbs", Database)


                Next

                Button7.Visible = True
                laden()

            End If

        End If

        Label4.Text = "Bereit"


    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        ' Originaldatei zurückkopieren, falls gewünscht
        If Not File.Exists(Ziel) Then
            ' The original is copied back only if it was deleted during sorting.
            My.Computer.FileSystem.CopyFile(Quelle, Ziel)
        End If

        ' kopierte Datei wieder löschen
        My.Computer.FileSystem.DeleteFile(Quelle)

        'Dateiname zur Listbox hinzufügen
        ListBox1.Items.Insert(0, Fname)
        ListBox1.Refresh()
        Block = False

        ' Diashow anpassen
        PicArray(Boxindex).ImageLocation = My.Computer.FileSystem.GetFiles(Kategorieordner).FirstOrDefault

        ' Erstes Element der LIstbox aktivieren
        ListBox1.SelectedIndex = 0


        ' Bild in Picturebox1 anzeigen
        PictureBox1.ImageLocation = Dirtext & "\" & ListBox1.SelectedItem.ToString

        Button7.Visible = False

    End Sub

    Private Sub laden()


        ' Elemente aus der Liste entfernen
        ListBox1.Items.Remove(ListBox1.SelectedItem)
        ListBox1.Refresh()


        ' An empty list blocks further tile clicks until a new source folder is loaded or undo puts a
        ' picture back.
        If ListBox1.Items.Count = 0 Then
            Block = True
            Exit Sub
        End If

        ' Moves to the last item when the remembered position is past the end, e.g. 5 items and
        ' Listpos 5 or 6 give 4.
        If Listpos >= ListBox1.Items.Count Then
            Listpos = ListBox1.Items.Count - 1
        End If

        ListBox1.SelectedIndex = Listpos

        TextBox1.Text = ListBox1.SelectedItem.ToString

        StrDatei = Dirtext & "\" & ListBox1.SelectedItem.ToString
        PictureBox1.ImageLocation = StrDatei


    End Sub

    Private Sub LetArray_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim SearchButton As Button
        SearchButton = CType(sender, Button)

        Dim location As Long
        location = -1

        ' Suchen welche der Umblätterbuttons angeklickt wurde und Offset für Database ausrechnen
        For i As Long = LBound(LetArray) To UBound(LetArray)
            If LetArray(i) Is SearchButton Then
                location = i
                Exit For
            End If
        Next

        If location > -1 Then
            ' Page offset is letter index times 70, e.g. "C" (index 2) gives 140.
            Seite = location * 70
        End If


        ' loeren der Picboxen
        For i As Long = LBound(PicArray) To UBound(PicArray)

            PicArray(i).Image = Nothing

            TxtArray(i).BackColor = Color.AntiqueWhite
            TxtArray(i).Text = Database(Seite + i)

            ' Farbänderung bei belegter Box und Eintrag
            ' Enstprechende Bilder laden
            If TxtArray(i).Text <> "" Then
                TxtArray(i).BackColor = Color.Beige

                ' A category folder that no longer exists under Projektpfad counts as empty.
                Dim ordner As New IO.DirectoryInfo(Projektpfad & "\" & TxtArray(i).Text)
                Dim dateien() As IO.FileInfo = {}
                Dim datei As IO.FileInfo
                If ordner.Exists Then dateien = ordner.GetFiles("*.*")
                Dim dname As String = ""

                ' Leaves dname at the last file found. An empty folder leaves "", which clears the
                ' tile.
                For Each datei In dateien

                    dname = Projektpfad & "\" & TxtArray(i).Text & "\" & datei.Name

                Next

                ' Bild in PicArray anzeigen. PfadDatei in Dname
                PicArray(i).ImageLocation = dname

            End If

        Next

        Label1.ForeColor = Color.Black
        Label1.Text = LetArray(location).Text

    End Sub

    ' Ändern der Farbe einer Textbox, wenn angeklickt
    ' und Rückübertragung des Boxnamens in Quelltextbox
    ' darüber, welche Box angeklickt wurde

    Private Sub TxtArray_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim SearchTextBox As TextBox
        SearchTextBox = CType(sender, TextBox)

        Dim location As Long
        location = -1

        ' Suchen welche der Textboxen angeklickt wurde
        For i As Long = LBound(TxtArray) To UBound(TxtArray)
            If TxtArray(i) Is SearchTextBox Then
                location = i
                Exit For
            End If
        Next

        If location > -1 Then
            TxtArray(location).BackColor = Color.Beige
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Ende
        End
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim Fileordner As IO.DirectoryInfo
        Dim datei As IO.FileInfo
        Dim dateien() As IO.FileInfo
        Dim PfadDatei As String = ""

        With Me.FolderBrowserDialog2
            If FolderBrowserDialog2.ShowDialog = DialogResult.OK Then

                PfadDatei = .SelectedPath

                ' Prüfen ob das Verzeichnis Bilder enthält
                If Directory.GetFiles(PfadDatei, "*.jpg").Length = 0 Then
                    If MsgBox("Dieses Verzeichnis enthält keine Bilddateien!", MsgBoxStyle.OkOnly) = MsgBoxResult.Ok Then
                        FolderBrowserDialog2.Dispose()
                        Exit Sub
                    End If
                End If

                Dirtext = PfadDatei
                Block = False

                Fileordner = New IO.DirectoryInfo(PfadDatei)
                dateien = Fileordner.GetFiles("*.jpg")
                ListBox1.Items.Clear()

                ' Laden der Bilder mit der Dateiendung jpg
                For Each datei In dateien
                    ListBox1.Items.Add(datei.Name)
                    ListBox1.Refresh()

                Next

                ListBox1.SelectedIndex = 0
                TextBox1.Text = ListBox1.SelectedItem
                StrDatei = Fileordner.FullName & "\" & TextBox1.Text
                PictureBox1.ImageLocation = StrDatei
                TextBox3.Text = StrDatei
                FolderBrowserDialog2.Dispose()

                Block = False

                Label4.Text = "Bereit"
                Label1.Visible = True
                Label1.ForeColor = Color.Red
                Label2.Visible = False
                Button4.Visible = True
                Button5.Visible = True

            End If
        End With
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        With FolderBrowserDialog1
            If FolderBrowserDialog1.ShowDialog = DialogResult.OK Then
                Projektpfad = .SelectedPath
                TextBox2.Text = Projektpfad

                ' Prüfen ob das gewählte Projekt bereits ne Datenbank  hat und diese laden,
                ' ansonsten automatisch Datenbank mitanlegen
                If My.Computer.FileSystem.FileExists(Projektpfad & "\Database.dbs") Then
                    TextBox2.BackColor = Color.AliceBlue
                    ' After this the array is as long as the file has lines. A file written by
                    ' this code has 2101 lines, which the Seite + i indexing relies on.
                    Database = System.IO.File.ReadAllLines(Projektpfad & "\Database.dbs")
                Else
                    ' A new project gets the empty array written out, so the file starts with 2101
                    ' blank lines.
                    System.IO.File.WriteAllLines(Projektpfad & "\Database.dbs", Database)
                    TextBox2.BackColor = Color.Gold
                End If

                .Dispose()

                Label2.Visible = True
                Label3.Visible = False
                Button1.Visible = True
                TextBox3.Visible = True

            End If
        End With

    End Sub

    ''' <summary>
    ''' Fills the 70 tiles from Database(0) to Database(69), without the page offset.
    ''' </summary>
    Private Sub einlesen()
        Dim i As Long
        Dim j As Long = 0

        For i = LBound(TxtArray) To UBound(TxtArray)
            j = i
            TxtArray(j).Text = Database(j)

        Next i

    End Sub

    Private Sub ClrPicBoxes()


        For j As Long = LBound(PicArray) To UBound(PicArray)

            'Löschen der angeschauten Bilder

            PicArray(0).Image.Dispose()

            TxtArray(j).BackColor = Color.AntiqueWhite
            TxtArray(j).Text = Database(Seite + j)

            If TxtArray(j).Text <> "" Then
                TxtArray(j).BackColor = Color.Beige

            End If

        Next j

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        ' Elemente aus der Liste entfernen
        For i As Long = ListBox1.SelectedItems.Count - 1 To 0 Step -1
            ListBox1.Items.RemoveAt(ListBox1.SelectedIndices(i))
        Next

        laden()

    End Sub


    Private Sub ListBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.Click

        If ListBox1.Items.Count = 0 Then
            Block = True
            Exit Sub
        End If

        ' Texbox mit Dateinamen eines Bildes füllen
        TextBox1.Text = ListBox1.SelectedItem.ToString
        ' Remembered so laden reselects the same position after removals.
        Listpos = ListBox1.SelectedIndex
        ' Variable mit Bildpfad füllen

        StrDatei = Dirtext & "\" & TextBox1.Text
        ' Bild anzeigen
        PictureBox1.ImageLocation = StrDatei
    End Sub

    ' Löschen des angezeigten Bildes aus der Diashow
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        If ListBox1.Items.Count = 0 Then
            Block = True
            Exit Sub
        End If

        ' Deletes the shown picture from disk permanently; laden then drops it from the list.
        My.Computer.FileSystem.DeleteFile(Dirtext & "\" & ListBox1.SelectedItem.ToString)
        laden()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        'Hilfemodul aufrufen
        ' BaseDirectory ends with a separator, so the help file name is appended directly.
        System.Diagnostics.Process.Start(AppDomain.CurrentDomain.BaseDirectory & "help.CHM")
    End Sub

    ' Bild groß anzeigen
    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

        If PictureBox1.Image Is Nothing Then Exit Sub

        ' Bigpic was added to Controls before the tiles, so it lies in front of the grid it
        ' covers.
        Bigpic.Visible = True
        Bigpic.ImageLocation = StrDatei

    End Sub

    Private Sub Bigpic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bigpic.Click
        Bigpic.Visible = False
    End Sub
End Class

Imports System.Drawing.Imaging
Imports System.Reflection

' Form1 and the message boxes are one set of windows, so the tests run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives Form1 as a user would: answers its dialogs, clicks its tiles and makes the pictures.
''' </summary>
Friend Module FormDriver

    ''' <summary>The texts of the message boxes that Choose answered.</summary>
    Friend Messages As New List(Of String)

    Friend Function NewFolder() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "eps-" & Guid.NewGuid().ToString("N"))).FullName
    End Function

    Friend Sub MakeJpegs(folder As String, ParamArray names() As String)
        For Each name In names
            Using bild As New Bitmap(8, 6)
                bild.Save(Path.Combine(folder, name), ImageFormat.Jpeg)
            End Using
        Next
    End Sub

    Friend Function OpenForm() As Form1
        Dim form As New Form1
        form.Show()
        Return form
    End Function

    ''' <summary>
    ''' Clicks the button that shows the folder dialog and answers it, and any message box after it,
    ''' with its default button.
    ''' </summary>
    Friend Sub Choose(form As Form1, dialog As FolderBrowserDialog, folder As String, button As Button)
        dialog.SelectedPath = folder
        Dim antwort As New Timer With {.Interval = 100}
        AddHandler antwort.Tick,
            Sub()
                For Each offen In Application.OpenForms.Cast(Of Form).ToArray()
                    If offen IsNot form AndAlso offen.AcceptButton IsNot Nothing Then
                        Dim text = offen.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        If text IsNot Nothing Then Messages.Add(CStr(text.GetValue(offen)))
                        offen.AcceptButton.PerformClick()
                    End If
                Next
            End Sub
        antwort.Start()
        button.PerformClick()
        antwort.Stop()
    End Sub

    ''' <summary>A form with the project folder and the source folder chosen, its first picture shown.</summary>
    Friend Function Ready(projekt As String, quelle As String) As Form1
        Dim form = OpenForm()
        Dim geladen = False
        AddHandler form.PictureBox1.LoadCompleted, Sub() geladen = True
        Choose(form, form.FolderBrowserDialog1, projekt, form.Button2)
        Choose(form, form.FolderBrowserDialog2, quelle, form.Button1)
        Dim bis = Now.AddSeconds(5)
        While Not geladen AndAlso Now < bis
            Application.DoEvents()
        End While
        Return form
    End Function

    Friend Function Tile(form As Form1, i As Integer) As PictureBox
        Return CType(form.Controls("picbox" & i), PictureBox)
    End Function

    ''' <summary>The name box of tile i; the designer's TextBox1 to TextBox3 come before the tiles'.</summary>
    Friend Function NameBox(form As Form1, i As Integer) As TextBox
        Return form.Controls.OfType(Of TextBox).Last(Function(box) box.Name = "TextBox" & i)
    End Function

    ''' <summary>
    ''' Raises Click through Control.OnClick, so the handlers Form1 attached run. The pictures that
    ''' this click and the ones after it load are loaded one at a time.
    ''' </summary>
    Friend Sub ClickOn(control As Control)
        Threading.SynchronizationContext.SetSynchronizationContext(New OneLoadAtATime)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

End Module

' Drives frmEdytor through its menus and buttons as a user would. One test loads a temporary file,
' searches, replaces one occurrence, undoes, replaces all and saves; the other sets chart globals
' before Show so the form opens a contact text from the data files.
Imports System.IO
Imports ASTROLOG_5._0.Deklar

' The text editor: open a text, find a word, replace it, undo, save.
Public Class EdytorTests
    <Fact>
    Public Sub OpensFindsReplacesUndoesAndSaves()
        Dim plik As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "edytor-test.txt")
        File.WriteAllText(plik, "Słońce w Wadze, Księżyc w Wadze." & vbCrLf & "Koniec." & vbCrLf)
        Dim f As New frmEdytor()
        f.Show()
        Application.DoEvents()
        f.wczytajPlik(plik)
        Assert.Contains("Księżyc w Wadze", f.RichTextBox1.Text)

        f.mnuEditRename.PerformClick()
        Assert.True(f.txtRename.Visible)
        ' With chkFind unchecked, the lowercase "wadze" leaves the selection empty, although
        ' "Wadze" is in the text.
        f.txtFind.Text = "wadze"
        f.chkFind.Checked = False
        f.cmdFind.PerformClick()
        Assert.Equal(0, f.RichTextBox1.SelectionLength)
        f.txtFind.Text = "Wadze"
        f.cmdFind.PerformClick()
        Assert.Equal(f.RichTextBox1.Text.IndexOf("Wadze"), f.RichTextBox1.SelectionStart)
        Assert.Equal("Wadze", f.RichTextBox1.SelectedText)

        ' Only the selected first "Wadze" is replaced here; the second stays.
        f.txtRename.Text = "Rybach"
        f.cmdRename.PerformClick()
        Assert.StartsWith("Słońce w Rybach, Księżyc w Wadze.", f.RichTextBox1.Text)
        ' the next occurrence is selected after the replacement
        Assert.Equal(f.RichTextBox1.Text.IndexOf("Wadze"), f.RichTextBox1.SelectionStart)

        f.mnuEditUndo.PerformClick()
        Assert.StartsWith("Słońce w Wadze, Księżyc w Wadze.", f.RichTextBox1.Text)

        ' txtRename still holds "Rybach" after the undo, so both occurrences change.
        f.cmdRenameAll.PerformClick()
        Assert.StartsWith("Słońce w Rybach, Księżyc w Rybach.", f.RichTextBox1.Text)

        ' Zapisz jako: the dialog's OK runs SaveFileDialog1_FileOk
        f.SaveFileDialog1.FileName = plik
        ' The handler is private and invoked through reflection, so no dialog opens; FileName must
        ' be set first.
        GetType(frmEdytor).GetMethod("SaveFileDialog1_FileOk", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(f, {f.SaveFileDialog1, New ComponentModel.CancelEventArgs()})
        Assert.Equal(f.RichTextBox1.Text, File.ReadAllText(plik))

        f.mnuEditEnd.PerformClick()
        Assert.False(f.txtFind.Visible)
        f.Close()
    End Sub

    ' The text of a young-relation contact chart of two sample persons opens in the editor.
    <Fact>
    Public Sub OpensYoungRelationContactText()
        ' Copies the data files beside the test host, since this test may run before
        ' DataFilesTests.
        DataFilesTests.DaneObok()
        horoskop = "kontaktMlod" : aw = "" : osobaA1 = "Jan Kowalski" : osobaB1 = "Zofia Malinowska"
        Dim f As New frmEdytor()
        f.Show()
        Application.DoEvents()
        Assert.Equal("Opis w tej wersji jest pusty." & vbCrLf, f.RichTextBox1.Text)
        f.Close()
    End Sub
End Class

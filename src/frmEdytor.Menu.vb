' The editor's menu handlers cover opening a text, exporting it as RTF, leaving the editor,
' printing a chosen page range, undo and redo, find and replace, and font and colours. For
' printing, cmdOK_Click or mnuUstawStandard_Click sets strona1 and strona2. BeginPrint then resets
' the counters, and PrintPage measures the text from docIndex one page at a time. Every
' replacement or deletion first calls zapamietaj, which pushes the whole text onto cofnij; Undo
' and Redo read those stacks before falling back to the control's own history. Find, find all,
' replace and replace all share one case rule, taken from opcjeSzukania. CurrentFileName, linia1
' and edytnum are also used by frmEdytor_Load.
Imports System.IO

Partial Public Class frmEdytor
    Inherits System.Windows.Forms.Form

#Region "Plik"
    Private Sub mnuFileNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileNew.Click
        RichTextBox1.Clear()
        ' An empty name makes mnuWord_Click fall back to "Opis" for the RTF file.
        CurrentFileName = ""
        Me.Text = "ASTROLOG 5.0 DEMO      E D Y T O R"
    End Sub

    Private Sub mnuFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpen.Click
        ' Starts in the same koment folder that frmEdytor_Load gives the save dialog.
        OpenFileDialog1.InitialDirectory = Application.StartupPath & "\koment"
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        wczytajPlik(OpenFileDialog1.FileName)
    End Sub

    ''' <summary>
    ''' Reads a text file into RichTextBox1 line by line, as frmEdytor_Load reads the Opisy texts.
    ''' </summary>
    Friend Sub wczytajPlik(ByVal nazwa As String)
        CurrentFileName = nazwa
        edytnum = FreeFile()
        FileOpen(edytnum, nazwa, OpenMode.Input)
        linia1 = ""
        ' EOF is tested before the first read, unlike the loops in frmEdytor_Load, so an empty
        ' file gives an empty box rather than an error.
        Do Until EOF(edytnum)
            linia1 = linia1 & LineInput(edytnum) & vbCrLf
        Loop
        FileClose(edytnum)
        ' Assigning Text loads plain text, so any formatting in the box is dropped.
        RichTextBox1.Text = linia1
        Me.Text = "ASTROLOG 5.0 DEMO      Opis  " & CurrentFileName
    End Sub

    Private Sub mnuFileSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSaveAs.Click
        SaveFileDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Zapis do Worda: the text with its font and colours as an .rtf file in the chosen folder.
    ''' </summary>
    Private Sub mnuWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWord.Click
        ' The RTF takes the opened file's base name: "...\koment\Opis1.txt" gives "Opis1.rtf".
        ' After New, the name is empty and "Opis.rtf" is used.
        Dim nazwa As String = Path.GetFileNameWithoutExtension(CurrentFileName)
        If nazwa = "" Then nazwa = "Opis"
        FolderBrowserDialog1.SelectedPath = Application.StartupPath & "\koment"
        If FolderBrowserDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' The RichText stream keeps the font and colours that Text alone would lose.
        RichTextBox1.SaveFile(Path.Combine(FolderBrowserDialog1.SelectedPath, nazwa & ".rtf"), RichTextBoxStreamType.RichText)
    End Sub

    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click
        ' Undoes what frmEdytor_Load set: the editor flag, the 0.85 opacity of the main window,
        ' and its hiding when lupka is on.
        formEdyt = False
        frmAstrolog.Opacity = 1
        menuTak()
        ' Opened from the main menu (mnuEdytor hid its menus), the editor returns to the menu.
        If horoskop = "edytor" Then wczytajMenu(1)
        frmAstrolog.Show()
        Me.Close()
    End Sub
#End Region

#Region "Drukowanie"
    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click
        If PrintDialog1.ShowDialog() = DialogResult.OK Then PrintDocument1.Print()
    End Sub

    Private Sub imgFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgFilePrint.Click
        ' Prints straight away, with no dialog, on the current printer and with the current page
        ' range.
        PrintDocument1.Print()
    End Sub

    Private Sub mnuStrony_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStrony.Click
        fraDruk.Visible = True
        fraDruk.BringToFront()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If optCałość.Checked Then
            ' Integer.MaxValue acts as no upper limit, so the nrStrony <= strona2 test in
            ' PrintPage never ends the job early.
            strona1 = 1 : strona2 = Integer.MaxValue
        Else
            ' Example: Od 2 and Do 3 measure page 1 without drawing it, then draw pages 2 and 3.
            strona1 = CInt(txtOd.Value) : strona2 = CInt(txtDo.Value)
        End If
        fraDruk.Visible = False
    End Sub

    Private Sub Anuluj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Anuluj.Click
        fraDruk.Visible = False
    End Sub

    Private Sub mnuUstawienia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUstawienia.Click
        PageSetupDialog1.ShowDialog()
    End Sub

    Private Sub mnuUstawStandard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUstawStandard.Click
        ' Builds new page settings from the printer's defaults, which discards the margins and
        ' paper chosen in PageSetupDialog1.
        PrintDocument1.DefaultPageSettings = New Printing.PageSettings(PrintDocument1.PrinterSettings)
        strona1 = 1 : strona2 = Integer.MaxValue
        optCałość.Checked = True
    End Sub

    Private Sub mnuFilePreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePreview.Click
        PrintPreviewDialog1.ShowDialog()
    End Sub

    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        ' Runs at the start of every job, preview included, so each job starts from the top of the
        ' text at page 1.
        docIndex = 0 : ileWierszy = 0 : nrStrony = 1
        ' A strona2 below 1, as when no range has been set yet, prints the whole text.
        If strona2 < 1 Then strona1 = 1 : strona2 = Integer.MaxValue
    End Sub

    ''' <summary>
    ''' Prints the text page by page in the editor's font and colour; pages before strona1 are
    ''' measured but not drawn, and printing stops after strona2.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim tekst As String = RichTextBox1.Text
        Dim znaki As Integer
        Dim narysowana As Boolean = False
        ' Number of whole lines that fit the margin height: 900 units with a font height of 15
        ' give 60.
        dlStrony = CInt(Int(e.MarginBounds.Height / RichTextBox1.Font.GetHeight(e.Graphics)))
        ' Pages before strona1 are skipped inside this one event; the loop ends once a page has
        ' been drawn or the text runs out.
        Do While docIndex < Len(tekst) And Not narysowana
            printLine = Mid(tekst, docIndex + 1)
            ' znaki receives how many characters of the rest of the text fit inside the margin
            ' box, and ileWierszy how many lines they take.
            e.Graphics.MeasureString(printLine, RichTextBox1.Font, e.MarginBounds.Size, StringFormat.GenericDefault, znaki, ileWierszy)
            ' If not even one character fits, the loop ends here instead of running forever.
            If znaki < 1 Then Exit Do
            If nrStrony >= strona1 Then
                Using pisak As New SolidBrush(RichTextBox1.ForeColor)
                    e.Graphics.DrawString(Strings.Left(printLine, znaki), RichTextBox1.Font, pisak, e.MarginBounds, StringFormat.GenericDefault)
                End Using
                narysowana = True
            End If
            ' docIndex moves on by this page's characters whether the page was drawn or skipped.
            docIndex += znaki
            zmienStrone()
        Loop
        ' Asks for another page only while text is left and the page number has not passed
        ' strona2.
        e.HasMorePages = docIndex < Len(tekst) And nrStrony <= strona2
    End Sub
#End Region

#Region "Edycja"
    ' The text before and after each replacement, for Cofnij and Ponów: Mono's RichTextBox
    ' undoes a replaced selection at the wrong place.
    Private cofnij As New Stack(Of String), ponow As New Stack(Of String)

    Private Sub zapamietaj()
        ' Only plain text is kept, so undoing this change also drops colours such as the yellow
        ' marks from cmdFindAll_Click.
        cofnij.Push(RichTextBox1.Text)
        ' A new change makes the older redo steps invalid.
        ponow.Clear()
    End Sub

    Private Sub mnuEditUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditUndo.Click
        ' With no saved replacement, typing is undone by the control itself.
        If cofnij.Count = 0 Then RichTextBox1.Undo() : Exit Sub
        ponow.Push(RichTextBox1.Text)
        ' The current text goes onto ponow first, so Redo can bring it back.
        RichTextBox1.Text = cofnij.Pop()
    End Sub

    Private Sub mnuEditRedo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditRedo.Click
        If ponow.Count = 0 Then RichTextBox1.Redo() : Exit Sub
        cofnij.Push(RichTextBox1.Text)
        RichTextBox1.Text = ponow.Pop()
    End Sub

    Private Sub mnuEditCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditCut.Click
        RichTextBox1.Cut()
    End Sub

    Private Sub mnuEditCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditCopy.Click
        RichTextBox1.Copy()
    End Sub

    Private Sub mnuEditPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditPaste.Click
        RichTextBox1.Paste()
    End Sub

    Private Sub mnuEditDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditDelete.Click
        ' Deletion is saved on the stack; Cut and Paste rely on the control's own undo.
        zapamietaj()
        RichTextBox1.SelectedText = ""
    End Sub

    Private Sub mnuFileSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSelectAll.Click
        RichTextBox1.SelectAll()
    End Sub

    ''' <summary>
    ''' Znajdź shows the search row; Zamień shows it with the replace row, which takes the place of
    ''' chkFind and of the gender options; Zakończ edycję hides both rows again.
    ''' </summary>
    Private Sub mnuEditFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditFind.Click
        pokazSzukanie(False)
    End Sub

    Private Sub mnuEditRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditRename.Click
        pokazSzukanie(True)
    End Sub

    Private Sub mnuEditEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditEnd.Click
        lblFind.Visible = False : txtFind.Visible = False : chkFind.Visible = False
        cmdFind.Visible = False : cmdFindAll.Visible = False
        lblRename.Visible = False : txtRename.Visible = False
        cmdRename.Visible = False : cmdRenameAll.Visible = False
        optKobieta.Visible = True : optMezczyzna.Visible = True
    End Sub

    Private Sub pokazSzukanie(ByVal zamiana As Boolean)
        lblFind.Visible = True : txtFind.Visible = True
        cmdFind.Visible = True : cmdFindAll.Visible = True
        chkFind.Visible = Not zamiana
        lblRename.Visible = zamiana : txtRename.Visible = zamiana
        cmdRename.Visible = zamiana : cmdRenameAll.Visible = zamiana
        optKobieta.Visible = Not zamiana : optMezczyzna.Visible = Not zamiana
        ' Updates the buttons for whatever text is already in txtFind.
        txtFind_TextChanged(txtFind, EventArgs.Empty)
        txtFind.Focus()
    End Sub

    Private Sub txtFind_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFind.TextChanged
        ' All four search buttons need a non-empty search text.
        cmdFind.Enabled = txtFind.Text <> ""
        cmdFindAll.Enabled = cmdFind.Enabled
        cmdRename.Enabled = cmdFind.Enabled
        cmdRenameAll.Enabled = cmdFind.Enabled
    End Sub

    Private Function opcjeSzukania() As RichTextBoxFinds
        ' Case is ignored only when chkFind is both checked and visible. In replace mode chkFind
        ' is hidden, so replacements always match case.
        If chkFind.Checked And chkFind.Visible Then Return RichTextBoxFinds.None
        Return RichTextBoxFinds.MatchCase
    End Function

    ''' <summary>
    ''' Selects the next occurrence of txtFind after the selection, starting again from the top
    ''' when the end is reached; returns its position or -1.
    ''' </summary>
    Friend Function znajdzNastepny() As Integer
        Dim poz As Integer = -1
        ' The search starts just past the current selection, so repeated calls step from one match
        ' to the next.
        Dim start As Integer = RichTextBox1.SelectionStart + RichTextBox1.SelectionLength
        ' A start equal to the text length is not searched; only the wrap below can still find a
        ' match.
        If start < RichTextBox1.TextLength Then poz = RichTextBox1.Find(txtFind.Text, start, opcjeSzukania())
        ' The search wraps to the top only if it did not start there. When nothing matches, -1 is
        ' returned and the selection is left as it was.
        If poz < 0 And start > 0 Then poz = RichTextBox1.Find(txtFind.Text, 0, opcjeSzukania())
        ' Mono's Find returns the place without selecting it.
        If poz >= 0 Then RichTextBox1.Select(poz, txtFind.TextLength) : RichTextBox1.ScrollToCaret()
        Return poz
    End Function

    Private Sub cmdFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        znajdzNastepny()
        RichTextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Marks every occurrence of txtFind with a yellow background.
    ''' </summary>
    Private Sub cmdFindAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFindAll.Click
        Dim poz As Integer = RichTextBox1.Find(txtFind.Text, 0, opcjeSzukania())
        Do While poz >= 0
            RichTextBox1.Select(poz, txtFind.TextLength)
            RichTextBox1.SelectionBackColor = Color.Yellow
            ' A match that ends at the last character ends the loop, because no text is left to
            ' search.
            If poz + txtFind.TextLength >= RichTextBox1.TextLength Then Exit Do
            poz = RichTextBox1.Find(txtFind.Text, poz + txtFind.TextLength, opcjeSzukania())
        Loop
    End Sub

    ''' <summary>
    ''' Replaces the selected occurrence of txtFind with txtRename, then selects the next one.
    ''' </summary>
    Private Sub cmdRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRename.Click
        ' The third argument makes String.Compare ignore case exactly when Find does, so a match
        ' selected by znajdzNastepny is accepted.
        If String.Compare(RichTextBox1.SelectedText, txtFind.Text, opcjeSzukania() = RichTextBoxFinds.None) = 0 And RichTextBox1.SelectionLength > 0 Then
            Dim poz As Integer = RichTextBox1.SelectionStart
            zapamietaj()
            RichTextBox1.SelectedText = txtRename.Text
            ' Putting the caret after the new text makes znajdzNastepny continue past it. Example:
            ' replacing "ab" with "xaby" does not find the "ab" inside "xaby".
            RichTextBox1.Select(poz + txtRename.TextLength, 0)
        End If
        znajdzNastepny()
    End Sub

    Private Sub cmdRenameAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRenameAll.Click
        Dim poz As Integer = RichTextBox1.Find(txtFind.Text, 0, opcjeSzukania())
        ' One snapshot covers the whole pass, so a single Undo reverts every replacement.
        If poz >= 0 Then zapamietaj()
        Do While poz >= 0
            RichTextBox1.Select(poz, txtFind.TextLength)
            RichTextBox1.SelectedText = txtRename.Text
            ' Same end check as in find all, measured after the replacement.
            If poz + txtRename.TextLength >= RichTextBox1.TextLength Then Exit Do
            ' The search resumes after the inserted text, so a replacement containing the search
            ' text is never matched again. Example: "a" to "aa" does not loop.
            poz = RichTextBox1.Find(txtFind.Text, poz + txtRename.TextLength, opcjeSzukania())
        Loop
    End Sub
#End Region

#Region "Widok"
    Private Sub mnuFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFont.Click
        ' The dialog opens on the font currently in use.
        FontDialog1.Font = RichTextBox1.Font
        If FontDialog1.ShowDialog() = DialogResult.OK Then RichTextBox1.Font = FontDialog1.Font
    End Sub

    Private Sub mnuKolorTekstu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKolorTekstu.Click
        ColorDialog1.Color = RichTextBox1.ForeColor
        If ColorDialog1.ShowDialog() = DialogResult.OK Then RichTextBox1.ForeColor = ColorDialog1.Color
    End Sub

    Private Sub mnuKolorTła_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKolorTła.Click
        ColorDialog1.Color = RichTextBox1.BackColor
        If ColorDialog1.ShowDialog() = DialogResult.OK Then RichTextBox1.BackColor = ColorDialog1.Color
    End Sub

    ''' <summary>
    ''' Back to the colours frmEdytor_Load sets and to the designer's font.
    ''' </summary>
    Private Sub mnuDomyuśłne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDomyślne.Click
        ' These are the same colours frmEdytor_Load gives the box.
        RichTextBox1.BackColor = kolorekTla
        RichTextBox1.ForeColor = atrament
        RichTextBox1.Font = New Font("Arial", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(238, Byte))
    End Sub
#End Region

End Class

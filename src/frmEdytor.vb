' Part of an editor form that shows, reformats and saves generated text held in a RichTextBox and
' the shared strings linia and linia1. reformatDoc walks linia in segments of at most 10000
' characters, cut back to a space, and counts them as lines against a page length, with
' zmienStrone moving to the next page until the requested last page is passed. The menu handlers
' all go through zrodlo, which resets visible controls and copies the box text into linia1, then
' set the korekta flag that the next zrodlo call reads. The FileOk handler writes the box text to
' a .txt file using the numbered-file runtime calls.
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEdytor
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' savenum holds the runtime file number from FreeFile between FileOpen and FileClose in the
    ''' save handler.
    ''' </summary>
    Private edytnum, savenum As Integer
    ''' <summary>
    ''' docIndex is the 1-based read position in linia, lineIndex the length of printLine,
    ''' ileWierszy the lines counted on the current page, dlStrony the lines per page and strona2
    ''' the last page reformatDoc processes.
    ''' </summary>
    Private docIndex, lineIndex, ileWierszy, dlStrony, strona1, strona2 As Integer
    Private printLine As String
    Private horoskopOld As String

    Friend WithEvents mnuFilePreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUstawienia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditUndo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditRedo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFont As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDomyślne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKolorTła As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKolorTekstu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditRename As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblFind As System.Windows.Forms.Label
    Friend WithEvents txtFind As System.Windows.Forms.TextBox
    Friend WithEvents lblRename As System.Windows.Forms.Label
    Friend WithEvents txtRename As System.Windows.Forms.TextBox
    Friend WithEvents cmdRename As System.Windows.Forms.Button
    Friend WithEvents cmdRenameAll As System.Windows.Forms.Button
    Friend WithEvents cmdFind As System.Windows.Forms.Button
    Friend WithEvents cmdFindAll As System.Windows.Forms.Button
    Friend WithEvents chkFind As System.Windows.Forms.CheckBox
    Friend WithEvents mnuEditEnd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStrony As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtDo As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtOd As System.Windows.Forms.NumericUpDown
    Friend WithEvents flbKomentarz As System.Windows.Forms.ListBox
    Friend WithEvents mnuUstawStandard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboProgresje As System.Windows.Forms.ComboBox
    Friend WithEvents mnuProgresje As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKorProgresje As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboSolar As System.Windows.Forms.ComboBox
    Friend WithEvents mnuSolarne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKorSolar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWord As System.Windows.Forms.ToolStripMenuItem
#Region "Poprawianie tekstu"

    ''' <summary>
    ''' Splits linia into segments and counts each segment as one printed line, advancing pages as
    ''' they fill.
    ''' </summary>
    Private Sub reformatDoc()
        '*****************
        Dim seg As String
        Dim segLen As Integer

        docIndex = 1
        lineIndex = 0
        segLen = 0
        printLine = ""

        ' docIndex only moves forward in the Case Else branch, and truncateLine moves it back, so
        ' the loop ends only after each character has been read into some segment.
        Do While docIndex <= Len(linia)
            seg = Mid(linia, docIndex, 1)
            Select Case segLen
                ' A segment is closed once it holds 10001 characters; the character count, not
                ' lineIndex, decides this because truncateLine changes lineIndex.
                Case Is > 10000
                    ' Moves lineIndex and docIndex back to the last space so the next segment
                    ' starts just after it; if the 10001st character is itself a space nothing
                    ' moves.
                    truncateLine()
                    Dim Nr1 As Integer = nrStrony
                    Dim nr2 As Object
                    nr2 = strona1
                    ' The segment text is dropped and the counters restart, so the characters
                    ' after the space are read again into the next segment.
                    printLine = ""
                    lineIndex = 0
                    segLen = 0
                    ileWierszy += 1
                    ' With dlStrony = 50, the 50th counted segment calls zmienStrone, which resets
                    ' ileWierszy to 0 and raises nrStrony.
                    If ileWierszy >= dlStrony Then
                        zmienStrone()
                    End If
                    ' Stops as soon as the page number passes strona2, leaving the rest of linia
                    ' unread.
                    If nrStrony > strona2 Then Exit Sub
                Case Else
                    printLine = printLine & seg
                    lineIndex += 1
                    segLen += 1
                    docIndex += 1
            End Select
        Loop

        ' nie wiem czy to potrzebuję
        If nrStrony <= strona2 Then
            Dim Nr1 As Integer = nrStrony
            Dim nr2 As Object
            nr2 = strona1
            ileWierszy += 1
            If ileWierszy >= dlStrony Then
                zmienStrone()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Replaces linia with a copy where each character code is raised by its 1-based position mod
    ''' 11, so "AB" becomes "BD" (65+1, 66+2), and positions 11, 22 and so on are unchanged.
    ''' </summary>
    Public Sub szyfruj()
        Dim i As Integer
        Dim asciiCode As Integer
        Dim sRow As String = ""
        ' An empty linia skips the loop and is set back to the empty sRow.
        If linia <> "" Then
            For i = 1 To Len(linia)
                asciiCode = Asc(Mid(linia, i, 1)) + (i Mod 11)

                sRow = sRow & Chr(asciiCode)
            Next i
        End If
        linia = sRow
    End Sub

#End Region
    ''' <summary>
    ''' Walks lineIndex and docIndex back together, one character at a time, until printLine has a
    ''' space at lineIndex, so both indexes stay aligned. For example, with the space at 9990 of
    ''' 10001, both move back 11 and docIndex then points just after the space.
    ''' </summary>
    Private Sub truncateLine()
        '-------------------------------------------------------
        '   Skracamy tekst do spacji !
        '-------------------------------------------------------
        Dim seg As String = Mid(printLine, lineIndex, 1)
        Do While seg <> (" ")
            lineIndex = lineIndex - 1
            docIndex = docIndex - 1
            seg = Mid(printLine, lineIndex, 1)
        Loop
    End Sub
    ''' <summary>
    ''' Starts a new page by zeroing the line count and raising the shared page number that
    ''' reformatDoc checks against strona2.
    ''' </summary>
    Public Sub zmienStrone()
        ileWierszy = 0
        nrStrony += 1
        Dim j As Integer = nrStrony - 1
        Dim nr2 As Object = strona1
    End Sub
    ''' <summary>
    ''' Resets the form to its plain editing state. It reads korekta before the calling handlers set
    ''' it, so a clear by the previous handler empties CurrentFileName here, and korekta is always
    ''' left at 0 for the caller to overwrite.
    ''' </summary>
    Public Sub zrodlo()
        If korekta = 1 Then CurrentFileName = ""
        optKobieta.Visible = True
        optMezczyzna.Visible = True
        txtFind.Visible = False
        lblFind.Visible = False : chkFind.Visible = False
        cmdFind.Visible = False : cmdFindAll.Visible = False
        txtRename.Visible = False : lblRename.Visible = False
        cmdRename.Visible = False : cmdRenameAll.Visible = False
        mnuFileSaveAs.Enabled = True
        cboRadix.Visible = False
        cboPorownawczy.Visible = False
        cboKontakt.Visible = False : cboTranzyty.Visible = False
        cboProgresje.Visible = False
        cboSolar.Visible = False
        cboSabian.Visible = False
        korekta = 0
        ' Copies the current box text into linia1 before the clearing handlers empty both.
        linia1 = RichTextBox1.Text
    End Sub
    Private Sub SaveFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk
        Dim rozszerz As String
        Dim isText As Boolean
        ' Only the last four characters decide whether the name already ends in .txt.
        rozszerz = Strings.Right(SaveFileDialog1.FileName, 4)
        If rozszerz = ".txt" Then
            CurrentFileName = SaveFileDialog1.FileName
            savenum = FreeFile()
            FileOpen(savenum, CurrentFileName, OpenMode.Output,
                             OpenAccess.Write, OpenShare.Shared, -1)
            isText = True
        Else
            ' CurrentFileName keeps the name as chosen while the file actually written gets .txt
            ' appended, so "opis" is saved as "opis.txt".
            CurrentFileName = SaveFileDialog1.FileName
            savenum = FreeFile()
            FileOpen(savenum, SaveFileDialog1.FileName + ".txt", OpenMode.Output,
                             OpenAccess.Write, OpenShare.Shared, -1)
            isText = False
        End If
        Me.Text = "ASTROLOG 5.0 DEMO      Opis  " & CurrentFileName
        ' Print writes the whole box text as one item to the open file number, and FileClose
        ' releases that number for later FreeFile calls.
        Print(savenum, RichTextBox1.Text)
        FileClose(savenum)
        ' The title set before writing is replaced here by one showing the dialog's file name.
        Me.Text = "ASTROLOG 5.0 DEMO      " & SaveFileDialog1.FileName
    End Sub

    ''' <summary>
    ''' Handles the chart menus that start fresh text: after zrodlo it sets korekta to 1 and empties
    ''' the box, linia1 and the file name, with Save As enabled only when naszaStopka is True.
    ''' </summary>
    Private Sub mnuKontakt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKontakt.Click, mnuRadix.Click, mnuTranzyty.Click, mnuProgresje.Click, mnuSolarne.Click, mnuSabian.Click
        optKobieta.Checked = False
        optMezczyzna.Checked = False
        optKobieta.Enabled = False
        optMezczyzna.Enabled = False
        zrodlo()
        korekta = 1
        mnuFileSaveAs.Enabled = naszaStopka
        linia1 = ""
        RichTextBox1.Text = ""
        CurrentFileName = ""

    End Sub

    ''' <summary>
    ''' The Kor menu variants keep the existing text and leave korekta at 0, so the next zrodlo call
    ''' keeps CurrentFileName.
    ''' </summary>
    Private Sub mnuKontaktowe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKorKontakt.Click, mnuKorRadix.Click, mnuKorTranzyty.Click, mnuKorProgresje.Click, mnuKorSolar.Click, mnuKorSabian.Click
        optKobieta.Checked = False
        optMezczyzna.Checked = False
        optKobieta.Enabled = False
        optMezczyzna.Enabled = False
        zrodlo()
        korekta = 0
    End Sub

    ''' <summary>
    ''' Same clearing sequence as mnuKontakt_Click, for the partner menu.
    ''' </summary>
    Private Sub mnuPorównanie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPartner.Click
        optKobieta.Checked = False
        optMezczyzna.Checked = False
        optKobieta.Enabled = False
        optMezczyzna.Enabled = False
        zrodlo()
        korekta = 1
        mnuFileSaveAs.Enabled = naszaStopka
        linia1 = ""
        RichTextBox1.Text = ""
        CurrentFileName = ""
    End Sub


    ''' <summary>
    ''' Same keep-text sequence as mnuKontaktowe_Click, for the partner correction menu.
    ''' </summary>
    Private Sub mnuPorównawcze_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKorPartner.Click
        optKobieta.Checked = False
        optMezczyzna.Checked = False
        optKobieta.Enabled = False
        optMezczyzna.Enabled = False
        zrodlo()
        korekta = 0
    End Sub
End Class

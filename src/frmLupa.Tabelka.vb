' Shows a chart enlarged in its own window and, when tabelkaAsp is set, lists the aspect pairs
' held in tabAsp in the grid dgvTabela. Loading the form sets lupa, dims the main window and locks
' its menu. For the clock modes it also stops frm1's timer and hides frmAstrolog, and closing
' reverses these steps and restores o1 from o1Old. Each activation resizes and centres the window
' and reapplies the background theme chosen by tlo. tabelka fills the grid together with the
' arrays tabpl1, tabas and tabpl2, whose entry n describes grid row n - 1.
Partial Public Class frmLupa
    Inherits System.Windows.Forms.Form

    Friend WithEvents menuForm As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuLinie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAspekty As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Runs only while a clock chart is magnified: Load starts it unless the chart is a relocation
    ''' to the radix, and FormClosed stops it before restarting frm1's timer.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

    ''' <summary>
    ''' Set on each activation: the height less 39 and the menu strip, and the width less 16.
    ''' </summary>
    Dim hOld, wOld As Integer

    ''' <summary>
    ''' Rebuilds the grid from tabAsp when tabelkaAsp is set, and hides it otherwise; lp ends up
    ''' holding the number of rows.
    ''' </summary>
    Private Sub tabelka()
        dgvTabela.Visible = tabelkaAsp
        If tabelkaAsp = True Then
            wiersznum = 0
            dgvTabela.Rows.Clear()

            ' CShort(True) is -1, so a set ("zestaw") scans bodies 1 to 15 instead of 1 to 20.
            For g As Short = 1 To 20 + 5 * CShort(odkryj = "zestaw")
                ' For typ 1 the bound becomes g - 1, so only pairs with g2 below g are read; g = 5
                ' gives g2 = 1 to 4, and g = 1 reads nothing.
                For g2 As Short = 1 To 20 + (21 - g) * CShort(typ = 1)
                    ' Exit For leaves only the inner loop, so in antiscia these values of g add no
                    ' rows.
                    If horoskop = "antiscia" And (g > 8 And g < 13 Or g = 16 Or g = 17 Or g = 19) Then Exit For
                    ' And binds tighter than Or. A pair is listed when its code is above zero and
                    ' neither exclusion holds: for a set, codes 2, 6 and above 7, or any pair
                    ' touching body 6 or 12; for antiscia, the g2 values that the line above skips
                    ' for g.
                    If tabAsp(g, g2) > 0 And Not (odkryj = "zestaw" And (tabAsp(g, g2) = 2 Or tabAsp(g, g2) = 6 Or tabAsp(g, g2) > 7 Or g = 6 Or g2 = 6 Or g = 12 Or g2 = 12) Or horoskop = "antiscia" And (g2 > 8 And g2 < 13 Or g2 = 16 Or g2 = 17 Or g2 = 19)) Then
                        ' The last column is empty for mundoskop; otherwise it is S when gr is 0
                        ' and A for any other value.
                        If horoskop = "mundoskop" Then wyraz = Nothing Else If gr(g, g2) = 0 Then wyraz = "S" Else wyraz = "A"
                        dgvTabela.ForeColor = Color.Black
                        ' Str puts a space before a positive number, so Right(…, 2) gives a
                        ' right-aligned number: row 1 shows " 1" and row 12 shows "12". The symbol
                        ' columns take one character from pla4 or kk4 at the body or aspect index.
                        dgvTabela.Rows.Add(Strings.Right(Str(wiersznum + 1), 2), Mid(pla4, g, 1), Mid(kk4, tabAsp(g, g2), 1), Mid(pla4, g2, 1), ay(g, g2), wyraz)
                        ' Rows are 17 pixels high for a set and 22 otherwise.
                        dgvTabela.Rows(wiersznum).Height = 22 + 5 * CShort(odkryj = "zestaw")

                        ' Each colour fills all six cells; codes 8 to 12, 14 and above 15 keep the
                        ' grid's default colours.
                        If tabAsp(g, g2) = 1 Then   'koniunktio
                            dgvTabela.Rows(wiersznum).Cells(0).Style.BackColor = Color.FromArgb(255, 255, 128)
                            dgvTabela.Rows(wiersznum).Cells(1).Style.BackColor = Color.FromArgb(255, 255, 128)
                            dgvTabela.Rows(wiersznum).Cells(2).Style.BackColor = Color.FromArgb(255, 255, 128)
                            dgvTabela.Rows(wiersznum).Cells(3).Style.BackColor = Color.FromArgb(255, 255, 128)
                            dgvTabela.Rows(wiersznum).Cells(4).Style.BackColor = Color.FromArgb(255, 255, 128)
                            dgvTabela.Rows(wiersznum).Cells(5).Style.BackColor = Color.FromArgb(255, 255, 128)
                        ElseIf tabAsp(g, g2) = 2 Or tabAsp(g, g2) = 3 Or tabAsp(g, g2) = 5 Then   'trino, sezkvadra, opposito
                            dgvTabela.Rows(wiersznum).Cells(0).Style.BackColor = Color.FromArgb(128, 255, 128)
                            dgvTabela.Rows(wiersznum).Cells(1).Style.BackColor = Color.FromArgb(128, 255, 128)
                            dgvTabela.Rows(wiersznum).Cells(2).Style.BackColor = Color.FromArgb(128, 255, 128)
                            dgvTabela.Rows(wiersznum).Cells(3).Style.BackColor = Color.FromArgb(128, 255, 128)
                            dgvTabela.Rows(wiersznum).Cells(4).Style.BackColor = Color.FromArgb(128, 255, 128)
                            dgvTabela.Rows(wiersznum).Cells(5).Style.BackColor = Color.FromArgb(128, 255, 128)
                        ElseIf tabAsp(g, g2) = 4 Or tabAsp(g, g2) = 6 Or tabAsp(g, g2) = 7 Then   'sesklimax,  kvinkunks, seskvikvad
                            dgvTabela.Rows(wiersznum).Cells(0).Style.BackColor = Color.FromArgb(255, 128, 128)
                            dgvTabela.Rows(wiersznum).Cells(1).Style.BackColor = Color.FromArgb(255, 128, 128)
                            dgvTabela.Rows(wiersznum).Cells(2).Style.BackColor = Color.FromArgb(255, 128, 128)
                            dgvTabela.Rows(wiersznum).Cells(3).Style.BackColor = Color.FromArgb(255, 128, 128)
                            dgvTabela.Rows(wiersznum).Cells(4).Style.BackColor = Color.FromArgb(255, 128, 128)
                            dgvTabela.Rows(wiersznum).Cells(5).Style.BackColor = Color.FromArgb(255, 128, 128)
                        ElseIf tabAsp(g, g2) = 13 Or tabAsp(g, g2) = 15 Then   'sowchvad, kvavsovch
                            dgvTabela.Rows(wiersznum).Cells(0).Style.BackColor = Color.FromArgb(255, 128, 128)
                            dgvTabela.Rows(wiersznum).Cells(1).Style.BackColor = Color.FromArgb(255, 128, 128)
                            dgvTabela.Rows(wiersznum).Cells(2).Style.BackColor = Color.FromArgb(255, 128, 128)
                            dgvTabela.Rows(wiersznum).Cells(3).Style.BackColor = Color.FromArgb(255, 128, 128)
                            dgvTabela.Rows(wiersznum).Cells(4).Style.BackColor = Color.FromArgb(255, 128, 128)
                            dgvTabela.Rows(wiersznum).Cells(5).Style.BackColor = Color.FromArgb(255, 128, 128)
                        End If
                        ' The counter rises before the arrays are written, so they are 1-based:
                        ' the pair in grid row 0 is stored at index 1.
                        wiersznum += 1
                        tabpl1(wiersznum) = g
                        tabas(wiersznum) = tabAsp(g, g2)
                        tabpl2(wiersznum) = g2
                    End If
                Next g2
            Next g
            lp = wiersznum
            ' In a normal window, a short list gets a grid just tall enough for a 23-pixel header
            ' and its rows, with its bottom edge at 811; 10 rows of 22 give a height of 243 and a
            ' Top of 568. The limit is 28 rows, or 36 for a set. Longer lists, or a window that is
            ' not normal, pin the grid to the right edge at a height of 618.
            If lp < 28 - 8 * CShort(odkryj = "zestaw") And WindowState = FormWindowState.Normal Then dgvTabela.Height = 23 + (22 + 5 * CShort(odkryj = "zestaw")) * lp : dgvTabela.Top = 811 - dgvTabela.Height Else dgvTabela.Left = Me.Width - dgvTabela.Width : dgvTabela.Height = 618

            ' Clears the selection that the first cell of a set's table would otherwise show.
            If odkryj = "zestaw" Then dgvTabela.Rows(0).Cells(0).Selected = False : dgvTabela.Refresh()
        End If
    End Sub

    Private Sub wczytajtloLupki()
        ' kolor becomes 0 for theme 0 and 1 for themes 1 and 2; themes 3 to 6 leave it as it was,
        ' and other values of tlo change no colour.
        If tlo = 0 Then
            kolor = 0
            BackColor = Color.White
            ForeColor = Color.Black
            menuForm.BackColor = Color.White
            menuForm.ForeColor = Color.Black
        ElseIf tlo = 1 Then
            kolor = 1
            BackColor = Color.White
            ForeColor = Color.Black
            menuForm.BackColor = Color.White
            menuForm.ForeColor = Color.Black
        ElseIf tlo = 2 Then
            kolor = 1
            ' And binds tighter than Or: this shade applies when kolZyw is set, or when ter is set
            ' and typ is 1.
            If kolZyw Or ter And typ = 1 Then
                BackColor = Color.LightSteelBlue
                menuForm.BackColor = Color.LightSteelBlue
            Else
                BackColor = Color.FromArgb(192, 192, 255)
                menuForm.BackColor = Color.FromArgb(192, 192, 255)
            End If
            ForeColor = Color.Black
            menuForm.ForeColor = Color.Black
        ElseIf tlo = 3 Then
            BackColor = Color.Navy
            ForeColor = Color.White
            menuForm.BackColor = Color.Navy
            menuForm.ForeColor = Color.White
        ElseIf tlo = 4 Then
            BackColor = Color.Silver
            ForeColor = Color.Black
            menuForm.BackColor = Color.Silver
            menuForm.ForeColor = Color.Black
        ElseIf tlo = 5 Then
            If kolZyw Or ter And typ = 1 Then
                BackColor = Color.DimGray
                menuForm.BackColor = Color.DimGray
            Else
                BackColor = Color.FromArgb(64, 64, 64)
                menuForm.BackColor = Color.FromArgb(64, 64, 64)
            End If
            ForeColor = Color.White
            menuForm.ForeColor = Color.White
        ElseIf tlo = 6 Then
            BackColor = Color.Black
            ForeColor = Color.White
            menuForm.BackColor = Color.Black
            menuForm.ForeColor = Color.White
        End If

        ' Stores the colour in use, which is the previous one when tlo matches no theme.
        kolorekTlaLupki = BackColor
    End Sub

    ''' <summary>
    ''' Runs on every activation, so size, theme and position are reapplied each time the window
    ''' regains focus.
    ''' </summary>
    Private Sub frmLupa_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Width = 1185
        ' The height is 866, or the screen height less 39 when the screen is 866 or less.
        If pixY > 866 Then Height = 866 Else Height = pixY - 39
        wczytajtloLupki()
        ' / divides as Double, and the assignment rounds to even: with pixX 1920, 367.5 becomes
        ' 368.
        Left = (pixX - Width) / 2
        Top = (pixY - Height) / 2 - 20
        menuForm.Show()
        mnuAspekty.Enabled = typ < 4 And horoskop <> "profekcja"       'menu Aspekty
        mnuLinie.Enabled = horoskop <> "profekcja"    'menu Linie
        hOld = Height - 39 - menuForm.Height
        wOld = Width - 16
    End Sub

    ''' <summary>
    ''' Undoes what Load set up, in every mode.
    ''' </summary>
    Private Sub frmLupa_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        lupa = False
        ' For a relocation to the radix, odkryj takes the current horoskop and horoskop becomes
        ' "doradixu". This runs before the clock test, which therefore sees "doradixu".
        If typ = 2 And odkryj = "doradixu" Then odkryj = horoskop : horoskop = "doradixu"
        o1 = o1Old
        ' And binds only to the last test, so the three clock modes always match, and doradixu
        ' matches only with aw "l"; Load uses the same test.
        If horoskop = "zegar" Or horoskop = "kontaktzegar" Or horoskop = "tranzegar" Or horoskop = "doradixu" And aw = "l" Then
            Timer1.Stop() : wloz = True
            frm1.Show() : frm1.Timer1.Start()
            frmAstrolog.Show()
        End If

        frmAstrolog.Opacity = 1
        frmAstrolog.menuForm.Enabled = True
    End Sub

    Private Sub frmLupa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Cleared again in FormClosed.
        lupa = True
        ' The background of the theme, also for a first showing that Mono does not activate (a set's
        ' charts, whose copies were black).
        wczytajtloLupki()
        ' The dimming and the menu lock last until FormClosed restores both.
        frmAstrolog.Opacity = 0.85
        frmAstrolog.menuForm.Enabled = False
        ' Comparing the last nine characters hides both menus for any mode ending in mundoskop; lw
        ' "3" also hides them.
        mnuLinie.Visible = lw <> "3" And Strings.Right(horoskop, 9) <> "mundoskop"
        mnuAspekty.Visible = lw <> "3" And Strings.Right(horoskop, 9) <> "mundoskop"
        If horoskop = "zegar" Or horoskop = "kontaktzegar" Or horoskop = "tranzegar" Or horoskop = "doradixu" And aw = "l" Then
            frm1.Timer1.Stop()
            frmAstrolog.Hide()
            ' Only a clock follows the present: a relocation to the radix keeps its moment.
            If horoskop <> "doradixu" Then Timer1.Start()
        End If
        ' Hides frmGwiazdOpis when foremka names it.
        If foremka = "GwiazdOpis" Then frmGwiazdOpis.Visible = False

        ' Outside a set the grid starts hidden, and tabelka shows it only after tabelkaAsp is set.
        If odkryj <> "zestaw" Then tabelkaAsp = False
    End Sub

End Class

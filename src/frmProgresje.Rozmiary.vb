' Rescales the progressions form and its child controls from stored base geometry whenever the
' form is resized. The form's Resize handler pins the window inside the main window, derives scale
' factors against a 990×640 reference when lupka is set, and repositions the thirteen top-level
' controls. Changing a frame's size raises that frame's own Resize handler, which scales its
' children from the next slice of the shared karta arrays. All handlers share skalaX/skalaY and
' the blokuj gate. skalaFormy, wejscie and forma track which scaling mode and background were last
' applied. Double-clicking a standalone copy saves its PNG screenshot.
Partial Public Class frmProgresje
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' blokuj starts True, so no control is moved until it is cleared elsewhere. skalaFormy holds
    ''' the lupka value last applied, wejscie suppresses the background image, wypełnij enables the
    ''' row-height loop, and vedpam is copied into ved on close.
    ''' </summary>
    Private blokuj As Boolean = True, skalaFormy, wejscie, wypełnij, vedpam As Boolean
    ''' <summary>
    ''' Base geometry per control in 50 slots: 0–12 top-level controls, 13–16 fraZakres, 17–28
    ''' fraAspekty, 29–49 fraPlanety, each in the order of the matching handler's array.
    ''' </summary>
    Private kartaL(49), kartaW(49), kartaT(49), kartaH(49) As Integer
    ''' <summary>
    ''' Base font sizes; these are scaled by skalaY only, so fonts follow the form's height.
    ''' </summary>
    Private kartaF(49) As Single

    Private Sub frmProgresje_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Order must match karta slots 0–12.
        Dim Kontrole() As Control = {picLogo, lblProgresje, lblPlanety, lblDomy, lblData, lblCzas, lblOsoba,
                                     fraZakres, fraAspekty, fraPlanety, cmdOk, lblCopy, dgvTabela}
        forma = "Progresje"
        Me.Left = 0
        Me.Top = 0
        ' Position is pinned to 0,0 even when the rest is skipped; a form with a caption or a set
        ' blokResize keeps its size.
        If blokResize Or Me.Text <> Nothing Then Exit Sub
        Me.Width = frmAstrolog.Width - 20
        Me.Height = frmAstrolog.Height - 70

        If lupka Then
            ' E.g. width 1500 and height 960 give skalaX ≈ 1.515 and skalaY = 1.5; skalaF keeps
            ' the smaller, 1.5.
            skalaX = Me.Width / 990
            skalaY = Me.Height / 640
            If skalaX > skalaY Then
                skalaF = skalaY
            Else
                skalaF = skalaX
            End If
        Else
            ' Without lupka, every control returns to base size.
            skalaX = 1
            skalaY = 1
        End If

        ' While still blocked in lupka mode, hides the main window through Opacity, starts its
        ' timer under the "startResize" tag, and reloads the data.
        If blokuj And lupka Then
            wyrazOpa = "startResize"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
            wczytajProgresjeLocal()
        End If

        zmianaRozmiaru = lupka <> skalaFormy

        If skalaX = 1 And skalaY = 1 And lupka And zmianaRozmiaru Then
            Me.BackgroundImage = Nothing
            Exit Sub
        End If

        ' Since zmianaRozmiaru is lupka <> skalaFormy, the bracket reduces to "mode unchanged", so
        ' a resize only rescales after lupka has flipped since skalaFormy was stored.
        If skalaX = 0 Or skalaY = 0 Or (skalaFormy = lupka And Not zmianaRozmiaru) Then Exit Sub

        If wybraneTlo <> Color.FromArgb(64, 64, 64) And zmianaRozmiaru Then Me.BackgroundImage = Nothing
        If Not blokuj Then
            For i As Int16 = 0 To 12
                ' The Double product is rounded into the Integer property, e.g. 100 × 1.515 → 152.
                Kontrole(i).Left = kartaL(i) * skalaX
                Kontrole(i).Top = kartaT(i) * skalaY
                Kontrole(i).Width = kartaW(i) * skalaX
                Kontrole(i).Height = kartaH(i) * skalaY
                Kontrole(i).Font = New Font(Kontrole(i).Font.Name, kartaF(i) * skalaY, Kontrole(i).Font.Style, Kontrole(i).Font.Unit)
            Next
            ' Right-aligns the label with the table's right edge.
            lblDomy.Left = dgvTabela.Left + dgvTabela.Width - lblDomy.Width
            lblData.Left = dgvTabela.Left + dgvTabela.Width - lblDomy.Width
            lblDomy.Text = "System domów " & sd
            lblPlanety.Left = lblProgresje.Left + lblProgresje.Width
            ' If the planets label would run into the date label, the "Zakres dat" prefix is
            ' dropped and the shorter text is re-aligned using its new width.
            If lblPlanety.Left + lblPlanety.Width > lblData.Left Then
                lblData.Text = yp.ToString & " - " & yk.ToString
                lblData.Left = dgvTabela.Left + dgvTabela.Width - lblData.Width
            Else
                lblData.Text = "Zakres dat " & yp.ToString & " - " & yk.ToString
            End If
            lblDomy.Refresh()
            lblData.Refresh()
            lblPlanety.Refresh()
        End If

        ' The background returns only at base scale or when both axes grow, and not while wejscie
        ' is set.
        If wybraneTlo <> Color.FromArgb(64, 64, 64) And ((skalaX = 1 And skalaY = 1) Or (skalaX > 1 And skalaY > 1)) And Not wejscie Then
            Me.BackgroundImage = My.Resources.niebo_blue
        End If

        ' When an axis shrinks or the axes differ, the mode is not recorded, so the next resize
        ' tries again.
        If skalaX = 1 And skalaY = 1 Or (skalaX > 1 And skalaY > 1) Then
            zmianaRozmiaru = False
            skalaFormy = lupka
        End If

    End Sub

    Private Sub fraZakres_Resize(sender As Object, e As EventArgs) Handles fraZakres.Resize
        Dim kontrole() As Control = {lblOd, txtDataP, lblDo, txtDataK}
        If Not blokuj Then
            For i As Short = 0 To 3
                ' This frame's children use slots 13–16.
                kontrole(i).Left = kartaL(i + 13) * skalaX
                kontrole(i).Top = kartaT(i + 13) * skalaY
                kontrole(i).Width = kartaW(i + 13) * skalaX
                kontrole(i).Height = kartaH(i + 13) * skalaY
                kontrole(i).Font = New Font(kontrole(i).Font.Name, kartaF(i + 13) * skalaY, kontrole(i).Font.Style, kontrole(i).Font.Unit)
            Next
        End If
    End Sub

    Private Sub fraAspekty_Resize(sender As Object, e As EventArgs) Handles fraAspekty.Resize
        Dim Kontrole() As Control = {optKoniunkcja, optPolsekstyl, optSekstyl, optKwadratura, optTrygon,
                             optKwinkunks, optOpozycja, chkKierunekPlus, chkKierunekMinus, optDowolny,
                             optNegatywny, optPozytywny}
        If Not blokuj Then
            For i As Short = 0 To 11
                ' Slots 17–28.
                Kontrole(i).Left = kartaL(i + 17) * skalaX
                Kontrole(i).Top = kartaT(i + 17) * skalaY
                Kontrole(i).Width = kartaW(i + 17) * skalaX
                Kontrole(i).Height = kartaH(i + 17) * skalaY
                Kontrole(i).Font = New Font(Kontrole(i).Font.Name,
                                    kartaF(i + 17) * skalaY, Kontrole(i).Font.Style, Kontrole(i).Font.Unit)
            Next
        End If
    End Sub
    Private Sub fraPlanety_Resize(sender As Object, e As EventArgs) Handles fraPlanety.Resize
        Dim Kontrole() As Control = {chkPlaneta0, chkPlaneta1, chkPlaneta2, chkPlaneta3, chkPlaneta4, chkPlaneta5,
                                     chkPlaneta6, chkPlaneta7, chkPlaneta8, chkPlaneta9, chkPlaneta10, chkPlaneta11,
                                     chkPlaneta14, chkPlaneta15, chkPlaneta16, chkPlaneta18, chkPlaneta19, cmdLekkie,
                                     cmdCiezkie, cmdOdznacz, cmdZaznacz}
        If Not blokuj Then
            For i As Short = 0 To 20
                ' Slots 29–49; the last control fills the final array slot.
                Kontrole(i).Left = kartaL(i + 29) * skalaX
                Kontrole(i).Top = kartaT(i + 29) * skalaY
                Kontrole(i).Width = kartaW(i + 29) * skalaX
                Kontrole(i).Height = kartaH(i + 29) * skalaY
                Kontrole(i).Font = New Font(Kontrole(i).Font.Name, kartaF(i + 29) * skalaY, Kontrole(i).Font.Style, Kontrole(i).Font.Unit)
            Next
        End If
    End Sub

    Private Sub dgvTabela_Resize(sender As Object, e As EventArgs) Handles dgvTabela.Resize
        ' Columns use fixed base values rather than the karta arrays, so they rescale on every
        ' table resize, even while blokuj is set. At scale 1, each column returns to its design
        ' width.
        Me.dgvTabela.ColumnHeadersDefaultCellStyle.Font = New Font(Me.dgvTabela.ColumnHeadersDefaultCellStyle.Font.Name, 11.25 * skalaY, Me.dgvTabela.ColumnHeadersDefaultCellStyle.Font.Style, Me.dgvTabela.ColumnHeadersDefaultCellStyle.Font.Unit)
        Me.dgvTabela.ColumnHeadersHeight = 25 * skalaY
        Me.colLp.Width = 50 * skalaX
        Me.colLp.DefaultCellStyle.Font = New Font("Arial", 11.25 * skalaY)
        ' The extra term widens only above scale 1, e.g. skalaX 1.5 → 225 + 7.5 = 232.5.
        Me.colData.Width = 150 * skalaX + 15 * (skalaX - 1)
        Me.colData.DefaultCellStyle.Font = New Font("Arial", 11.25 * skalaY)
        Me.colAspekt1.Width = 80 * skalaX
        Me.colAspekt1.DefaultCellStyle.Font = New Font("Astrolog4", 11.25 * skalaY)
        Me.colAspekt2.Width = 100 * skalaX
        Me.colAspekt2.DefaultCellStyle.Font = New Font("Arial", 11.25 * skalaY)
        Me.colAspekt3.Width = 250 * skalaX
        Me.colAspekt3.DefaultCellStyle.Font = New Font("Arial", 11.25 * skalaY)
        Cursor = Cursors.WaitCursor
        Cursor = Cursors.WaitCursor
        If wypełnij Then
            ' Touches rows 0 to wiersznum−1, so wiersznum must not exceed the table's row count.
            ' The refresh at row 25 shows the rows resized so far.
            For i1 As Int16 = 1 To wiersznum
                Me.dgvTabela.Rows(i1 - 1).Height = 22 * skalaY
                If i1 = 25 Then
                    Cursor = Cursors.WaitCursor
                    Me.dgvTabela.Refresh()
                End If
            Next
        End If
        Cursor = Cursors.Default
    End Sub

    Private Sub frmProgresje_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        ' Recording the mode here makes the next resize exit early unless lupka changes meanwhile.
        skalaFormy = lupka
    End Sub

    Private Sub frmProgresje_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Shows the image only for the visible current form when the 64,64,64 colour is not
        ' chosen; clearing wejscie lets the Resize handler restore it too.
        If Me.Visible And forma = "Progresje" And wybraneTlo <> Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = My.Resources.niebo_blue
            wejscie = False
        ElseIf (lupka And forma <> "Progresje" And Not Me.Visible) Or wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
            wejscie = True
        End If
    End Sub
    Private Sub frmProgresje_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If vedpam Then ved = True
    End Sub
    Private Sub frmProgresje_DoubleClick(sender As Object, e As EventArgs) Handles Me.DoubleClick
        ' Runs only for a standalone copy, whose caption must begin with three digits forming a
        ' Byte, or CByte throws.
        If Me.MdiParent Is Nothing Then
            kopiaAkt = CByte(Me.Text.Substring(0, 3))
            kopiaOrient = True
            sciezynka = Application.StartupPath & "\Kopie ekranowe\" & kopiaHor(kopiaAkt)
            ' Using disposes the captured image once it has been written.
            Using obraz As Image = frmAstrolog.GetDecoratedFormImage()
                obraz.Save(sciezynka, System.Drawing.Imaging.ImageFormat.Png)
            End Using

            MsgBox("Obraz kopii zapisano w pliku " & sciezynka, MsgBoxStyle.Information, "Zapis bitmapy w formacie Png")
            kopiaDruk(kopiaAkt) = True
        End If
    End Sub


End Class

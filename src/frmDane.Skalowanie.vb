' Scales the data form's controls to its current size and handles the city-entry fields. Each
' container's Resize handler walks a fixed list of its child controls. It sets position, size and
' font from base values in the karta arrays, multiplied by the shared factors skalaX and skalaY.
' The VisibleChanged handler recomputes those factors and lays out the top-level controls from
' slots 0 to 24. Choosing a country unlocks the coordinate boxes and shows cmdInfo; clicking it
' converts the coordinates, looks up the table and zone, and locks the fields again.
Partial Friend Class frmDane
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts True; every Resize handler and the layout step in VisibleChanged skip all scaling
    ''' while it stays True.
    ''' </summary>
    Dim blokuj As Boolean = True
    Dim wejscie As Boolean ' zabezpieczenie pętli Resize przed rekurencyjnym powtarzaniem
    ''' <summary>
    ''' Parallel base geometry, one slot per control: 0–24 for the form's own controls, 45–68 for
    ''' fraDaneMiast, 69–76 fraPamiec, 77–78 fraMiasto, 79–82 panHarmoniczne, 83–86 fraHarmoniczna,
    ''' 87–91 fraZakres and 92–94 fraDomy.
    ''' </summary>
    Dim kartaL(94) As Integer, kartaW(94) As Integer, kartaT(94) As Integer, kartaH(94) As Integer
    ''' <summary>
    ''' Base font sizes, indexed the same way as the position arrays.
    ''' </summary>
    Dim kartaF(94) As Single
    Dim blokSort As Boolean 'zabezp zdarzenia przed niechcianym wywoł przy przeladow okna
    ' bazowe położenie, rozmiar i czcionka lblKomunikat, zapamiętane przy pierwszym Resize
    Dim komBaza As Boolean
    Dim komL As Integer, komT As Integer, komW As Integer, komH As Integer
    Dim komF As Single

    Public WithEvents fraPamiec As System.Windows.Forms.GroupBox
    Public WithEvents cmdZamien31 As System.Windows.Forms.Button
    Public WithEvents cmdWprowadzDane As System.Windows.Forms.Button
    Public WithEvents cmdZamien12 As System.Windows.Forms.Button
    Public WithEvents optPamiecC As System.Windows.Forms.RadioButton
    Public WithEvents cmdZamien23 As System.Windows.Forms.Button
    Public WithEvents lblPamiec As System.Windows.Forms.Label
    Public WithEvents cboBiezacaPamiec As System.Windows.Forms.ComboBox
    Public WithEvents fraDaneMiast As System.Windows.Forms.Panel
    Public WithEvents lblDlugGeogr As System.Windows.Forms.Label
    Public WithEvents lblTablica As System.Windows.Forms.Label
    Public WithEvents lblPanstwo As System.Windows.Forms.Label
    Public WithEvents lblMiasto As System.Windows.Forms.Label
    Public WithEvents lblStrefa As System.Windows.Forms.Label
    Public WithEvents lblSpis As System.Windows.Forms.Label
    Public WithEvents cboSpisy As System.Windows.Forms.ComboBox
    Public WithEvents cmdNowaOsoba As System.Windows.Forms.Button
    Public WithEvents cmdZapiszOsobe As System.Windows.Forms.Button
    Public WithEvents cmdUsunOsobe As System.Windows.Forms.Button
    Public WithEvents cmdNoweMiasto As System.Windows.Forms.Button
    Public WithEvents cmdZapiszMiasto As System.Windows.Forms.Button
    Public WithEvents cmdUsunMiasto As System.Windows.Forms.Button
    Public WithEvents fraMiasto As System.Windows.Forms.GroupBox

#Region "  kod wg zakładki  "

#Region " 1   DANE OSOBY/MIASTA "

    Private Sub fraDaneMiast_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraDaneMiast.Resize
        ' The order of this array must match karta slots 45 to 68, since control i reads slot i +
        ' 45; adding a control means extending the array, the loop bound and the karta arrays
        ' together.
        Dim obiekt() As Control = {lblMiasto, txtMiasto, lblPanstwo, txtPanstwo, lblDlugGeogr, txtDlugStopien, lblSepDlugStopien, txtDlugMinuty, lblSepDlugMinuty, txtWE, txtSzerStopien, lblSepSzerStopien, txtSzerMinuty, lblSepSzerMinuty, txtNS, lblStrefa, chkGMT, txtStrefa, txtCzasStrefowy, lblTablica, txtTablica, fraKomunikat, cboPanstwo, cmdInfo}
        Dim i As Short
        If blokuj = False Then
            For i = 0 To 23
                obiekt(i).Left = kartaL(i + 45) * skalaX
                obiekt(i).Top = kartaT(i + 45) * skalaY
                obiekt(i).Width = kartaW(i + 45) * skalaX
                obiekt(i).Height = kartaH(i + 45) * skalaY
                ' A new Font is built each time with the scaled size, keeping name, style and
                ' unit; for example, a base size of 8.25 with skalaY 1.2 gives 9.9.
                obiekt(i).Font = New System.Drawing.Font(obiekt(i).Font.Name, kartaF(i + 45) * skalaY, obiekt(i).Font.Style, obiekt(i).Font.Unit)
            Next i
            ' After scaling, the zone-time and hemisphere boxes take the resulting heights of
            ' their neighbours, so each row lines up whatever height the font gave them.
            txtCzasStrefowy.Height = txtStrefa.Height
            txtWE.Height = txtDlugStopien.Height
            txtNS.Height = txtSzerStopien.Height
        End If

    End Sub

    Private Sub cboPanstwo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPanstwo.SelectedIndexChanged
        ' For entries starting with USA or Canada the text is cut just before a dash, dropping the
        ' dash and the character in front of it: for "USA X - Y" the dash is at position 7, so
        ' Left(text, 5) gives "USA X". With several dashes the last one wins; with none,
        ' txtPanstwo keeps its previous text.
        If Strings.Left(cboPanstwo.Text, 3) = "USA" Or Strings.Left(cboPanstwo.Text, 6) = "Canada" Then
            For i As Integer = 1 To Len(cboPanstwo.Text)
                If Mid(cboPanstwo.Text, i, 1) = "-" Then
                    txtPanstwo.Text = Strings.Left(cboPanstwo.Text, i - 2)
                End If
            Next i
        Else
            txtPanstwo.Text = cboPanstwo.Text
        End If
        ' ptw is set from the trimmed country box, whichever branch filled it.
        ptw = Trim(txtPanstwo.Text)
        ' Moves the list behind its sibling controls; the coordinate fields are then unlocked and
        ' cmdInfo appears, so coordinates are entered before they are confirmed with cmdInfo.
        cboPanstwo.SendToBack()
        txtDlugStopien.ReadOnly = False
        txtDlugMinuty.ReadOnly = False
        txtSzerStopien.ReadOnly = False
        txtSzerMinuty.ReadOnly = False
        cmdInfo.Visible = True
        txtDlugStopien.Focus()
    End Sub

    Private Sub cboDomy_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDomy.MouseEnter
        ' Only sets the shared ToolTip flag; MouseLeave clears the tooltip text on cboDomy but
        ' leaves this flag as it is.
        ToolTip = True
    End Sub

    Private Sub cboDomy_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDomy.MouseLeave
        Me.ToolTip1.SetToolTip(cboDomy, Nothing)
    End Sub

#End Region

#Region " 2  PAMIEĆ "

    Private Sub fraPamiec_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraPamiec.Resize
        ' Control i reads karta slot i + 69, so this order must stay in step with slots 69 to 76.
        Dim obiekt() As Control = {lblPamiec, optPamiecA, optPamiecB, optPamiecC, cmdZamien12, cmdZamien23, cmdZamien31, cmdWprowadzDane}
        Dim i As Short
        If blokuj = False Then
            For i = 0 To 7
                obiekt(i).Left = kartaL(i + 69) * skalaX
                obiekt(i).Top = kartaT(i + 69) * skalaY
                obiekt(i).Width = kartaW(i + 69) * skalaX
                obiekt(i).Height = kartaH(i + 69) * skalaY
                obiekt(i).Font = New System.Drawing.Font(obiekt(i).Font.Name, kartaF(i + 69) * skalaY, obiekt(i).Font.Style, obiekt(i).Font.Unit)
            Next i
        End If
    End Sub

    Private Sub txtPamiecA_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPamiecA.TextChanged

        osoba1 = osoba1
        osoba2 = osoba2
        osoba3 = osoba3
        osobaA1 = osobaA1
        osobaA2 = osobaA2
        osobaA3 = osobaA3


    End Sub
#End Region

#Region " 3  NOWE MIASTO "

    Private Sub fraMiasto_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraMiasto.Resize
        ' Slots 77 and 78 belong to these two options.
        Dim obiekt() As Control = {optPolskie, optZagraniczne}
        Dim i As Short
        If blokuj = False Then
            For i = 0 To 1
                obiekt(i).Left = kartaL(i + 77) * skalaX
                obiekt(i).Top = kartaT(i + 77) * skalaY
                obiekt(i).Width = kartaW(i + 77) * skalaX
                obiekt(i).Height = kartaH(i + 77) * skalaY
                obiekt(i).Font = New System.Drawing.Font(obiekt(i).Font.Name, kartaF(i + 77) * skalaY, obiekt(i).Font.Style, obiekt(i).Font.Unit)
            Next i
        End If
    End Sub
#End Region

#Region " 4  PANEL HARMONICZNE "

    Private Sub panHarmoniczne_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles panHarmoniczne.Resize
        ' Slots 79 to 82; when the three frames change size here, their own Resize handlers fire
        ' and scale their children from later slots.
        Dim obiekt() As Control = {fraHarmoniczna, fraZakres, fraDomy, cmdDiagramHarm}
        Dim i As Short
        If blokuj = False Then
            For i = 0 To 3
                obiekt(i).Left = kartaL(i + 79) * skalaX
                obiekt(i).Top = kartaT(i + 79) * skalaY
                obiekt(i).Width = kartaW(i + 79) * skalaX
                obiekt(i).Height = kartaH(i + 79) * skalaY
                obiekt(i).Font = New System.Drawing.Font(obiekt(i).Font.Name, kartaF(i + 79) * skalaY, obiekt(i).Font.Style, obiekt(i).Font.Unit)
            Next i
        End If
    End Sub

    Private Sub fraHarmoniczna_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraHarmoniczna.Resize
        ' Slots 83 to 86, in this order.
        Dim obiekt() As Control = {optPrzez, optRazy, txtHarmon1, txtHarmon2}
        Dim i As Short
        If blokuj = False Then
            For i = 0 To 3
                obiekt(i).Left = kartaL(i + 83) * skalaX
                obiekt(i).Top = kartaT(i + 83) * skalaY
                obiekt(i).Width = kartaW(i + 83) * skalaX
                obiekt(i).Height = kartaH(i + 83) * skalaY
                obiekt(i).Font = New System.Drawing.Font(obiekt(i).Font.Name, kartaF(i + 83) * skalaY, obiekt(i).Font.Style, obiekt(i).Font.Unit)
            Next i
        End If
    End Sub

    Private Sub fraZakres_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraZakres.Resize
        ' Slots 87 to 91, in this order.
        Dim obiekt() As Control = {lblOrb, lblStopnie, lblSepOrbStopien, lblMinuty, lblSepOrbMinuty}
        Dim i As Short
        If blokuj = False Then
            For i = 0 To 4
                obiekt(i).Left = kartaL(i + 87) * skalaX
                obiekt(i).Top = kartaT(i + 87) * skalaY
                obiekt(i).Width = kartaW(i + 87) * skalaX
                obiekt(i).Height = kartaH(i + 87) * skalaY
                obiekt(i).Font = New System.Drawing.Font(obiekt(i).Font.Name, kartaF(i + 87) * skalaY, obiekt(i).Font.Style, obiekt(i).Font.Unit)
            Next i
        End If
    End Sub

    Private Sub fraDomy_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraDomy.Resize
        ' Slots 92 to 94, the last entries of the 95-slot arrays.
        Dim obiekt() As Control = {optBez, optAsc, optMC}
        Dim i As Short
        If blokuj = False Then
            For i = 0 To 2
                obiekt(i).Left = kartaL(i + 92) * skalaX
                obiekt(i).Top = kartaT(i + 92) * skalaY
                obiekt(i).Width = kartaW(i + 92) * skalaX
                obiekt(i).Height = kartaH(i + 92) * skalaY
                obiekt(i).Font = New System.Drawing.Font(obiekt(i).Font.Name, kartaF(i + 92) * skalaY, obiekt(i).Font.Style, obiekt(i).Font.Unit)
            Next i
        End If
    End Sub

#End Region

#Region " 5  FRAME KOMUNIKAT"

    Private Sub cmdInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInfo.Click
        ' Degrees plus minutes over 60 give decimal degrees, and Val yields 0 for text that does
        ' not start with a number. For example, 21 and 30 give 21.5, which an uppercase W turns
        ' into -21.5; a lowercase w leaves it positive. Latitude works the same way with S.
        lm = (Val(txtDlugStopien.Text) + Val(txtDlugMinuty.Text) / 60)
        If txtWE.Text = "W" Then lm = -lm
        bm = (Val(txtSzerStopien.Text) + Val(txtSzerMinuty.Text) / 60)
        If txtNS.Text = "S" Then bm = -bm
        ' The outcome is read from Akcept after ZnajdzTetke runs with lm and bm already set.
        Call ZnajdzTetke()
        ' On success the city fields are locked, cmdInfo is hidden again and nowemiasto is
        ' cleared; tetka is kept in tetkamiast and shown trimmed in txtTablica.
        If Akcept Then
            okinfo = 0
            cmdInfo.Visible = False
            txtMiasto.ReadOnly = True
            txtPanstwo.ReadOnly = True
            txtDlugStopien.ReadOnly = True
            txtDlugMinuty.ReadOnly = True
            txtWE.ReadOnly = True
            txtSzerStopien.ReadOnly = True
            txtSzerMinuty.ReadOnly = True
            txtNS.ReadOnly = True
            txtStrefa.ReadOnly = True
            nowemiasto = False
            tetkamiast = tetka
            txtTablica.Text = Trim(tetka)
            ' TabeleStref is called only after tetka is copied; the value of sc afterwards fills
            ' the zone box and strefazap.
            Call TabeleStref()
            txtStrefa.Text = sc
            strefazap = sc
            Exit Sub
        Else
            ' On failure the fields stay editable and the cursor returns to longitude degrees for
            ' another try.
            txtDlugStopien.Focus()
        End If
    End Sub
#End Region

#End Region

#Region " FORMA "

    Private Sub fraKomunikat_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraKomunikat.Resize
        If blokuj = False Then
            ' The label's base geometry is captured once, from its values at the first enabled
            ' Resize; later calls scale from those, not from the already scaled label.
            If Not komBaza Then
                komL = lblKomunikat.Left
                komT = lblKomunikat.Top
                komW = lblKomunikat.Width
                komH = lblKomunikat.Height
                komF = lblKomunikat.Font.Size
                komBaza = True
            End If
            lblKomunikat.Left = komL * skalaX
            lblKomunikat.Top = komT * skalaY
            lblKomunikat.Width = komW * skalaX
            lblKomunikat.Height = komH * skalaY
            lblKomunikat.Font = New System.Drawing.Font(lblKomunikat.Font.Name, komF * skalaY, lblKomunikat.Font.Style, lblKomunikat.Font.Unit)
        End If
    End Sub

    Private Sub txtNS_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNS.TextChanged
    End Sub

    Private Sub txtWE_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtWE.TextChanged
        ' Typing an uppercase W or E completes the longitude hemisphere and moves the cursor to
        ' latitude degrees; any other text leaves focus where it is.
        If txtWE.Text = "W" Or txtWE.Text = "E" Then txtSzerStopien.Focus()
    End Sub

    Private Sub frmDane_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Dim obiekt() As Control = {txtPamiecA, txtPamiecB, txtPamiecC, cboOsoby, cboBiezacaPamiec, fraDaneOsob, fraDaneMiast, cboMiasta, cboTown, cboTowns, fraPamiec, lblSpis, cboSpisy, cmdWykreslHoroskop, cmdNowaOsoba, cmdZapiszOsobe, cmdUsunOsobe, cmdNoweMiasto, cmdZapiszMiasto, cmdUsunMiasto, cmdWyjscie, fraMiasto, linHarmoniczne, panHarmoniczne, chkSort}
        ' Under Mono the panel's background label (the last of its controls) is drawn over the
        ' others: they are raised above it, where Windows puts them.
        If Me.Visible Then Array.ForEach(New Control() {optPamiecA, optPamiecB, optPamiecC, cmdZamien12, cmdZamien23, cmdZamien31, cmdWprowadzDane}, Sub(c) c.BringToFront())
        ' When the form is shown on the Dane screen with any background colour other than dark
        ' grey (64, 64, 64), the sky image is used and no layout is done.
        If Me.Visible And forma = "Dane" And wybraneTlo <> Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = My.Resources.niebo0
            wejscie = False
            Exit Sub
        ElseIf lupka And forma <> "Dane" And Me.Visible = False Or wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
            wejscie = True
            ' The harmonic panel and the matching menu item in frmAstrolog are shown only when
            ' horoskop starts with harmon or okresharmon.
            panHarmoniczne.Visible = Strings.Left(horoskop, 6) = "harmon" Or Strings.Left(horoskop, 11) = "okresharmon"
            frmAstrolog.menuHarmon.Visible = Strings.Left(horoskop, 6) = "harmon" Or Strings.Left(horoskop, 11) = "okresharmon"
            ' True converts to -1 here, so the width is 990 - 200 × -1 = 1190 for harmonic charts
            ' and 990 otherwise.
            Me.Width = 990 - 200 * (Strings.Left(horoskop, 6) = "harmon" Or Strings.Left(horoskop, 11) = "okresharmon")
            ' skalaX divides the width the form actually took by the same requested width, so it
            ' is 1 when the form accepts that width. skalaY compares the height with a base of
            ' 667; for example, 834 / 667 ≈ 1.25.
            skalaX = Me.Width / (990 - 200 * (Strings.Left(horoskop, 6) = "harmon" Or Strings.Left(horoskop, 11) = "okresharmon"))
            skalaY = Me.Height / 667
            If blokuj = False Then
                For i As Short = 0 To 24
                    obiekt(i).Left = kartaL(i) * skalaX
                    obiekt(i).Top = kartaT(i) * skalaY
                    obiekt(i).Width = kartaW(i) * skalaX
                    obiekt(i).Height = kartaH(i) * skalaY
                    ' Fonts of these top-level controls scale by skalaF, while the container
                    ' handlers scale fonts by skalaY.
                    obiekt(i).Font = New System.Drawing.Font(obiekt(i).Font.Name, kartaF(i) * skalaF, obiekt(i).Font.Style, obiekt(i).Font.Unit)
                Next i
                ' The weekday label gets a fixed base left of 495 rather than a karta slot.
                lblDzienTyg.Left = 495 * skalaX
            End If
        End If
    End Sub

    Private Sub chkSort_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSort.CheckedChanged
        blokSort = True
        ' Checked shows the horoscope caption and reloads with WczytSpisOsob; unchecked shows the
        ' surname caption and reloads with wczytSpisOsobSort.
        If chkSort.Checked Then
            chkSort.Text = "sortuj spis wg horoskopów"
            ' The list is reloaded only when osobyWczyt is 1, and it is cleared first so entries
            ' are not added twice.
            If osobyWczyt = 1 Then
                cboOsoby.Items.Clear()
                Call WczytSpisOsob()
            End If
        Else
            chkSort.Text = "sortuj spis wg nazwisk"
            If osobyWczyt = 1 Then
                cboOsoby.Items.Clear()
                Call wczytSpisOsobSort()
            End If
        End If
        blokSort = False
    End Sub

    Private Sub txtImie_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtImie.TextChanged
        ' Each keystroke copies the trimmed text into the shared variable, so daneImie always
        ' mirrors the box; the surname and current-memory handlers below work the same way.
        daneImie = Trim(txtImie.Text)
    End Sub

    Private Sub txtNazwisko_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNazwisko.TextChanged
        daneNazwisko = Trim(txtNazwisko.Text)
    End Sub

    Private Sub cboBiezacaPamiec_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBiezacaPamiec.TextChanged
        daneBiezPam = Trim(cboBiezacaPamiec.Text)
    End Sub
#End Region

End Class

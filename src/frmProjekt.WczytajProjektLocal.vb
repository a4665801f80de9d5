' Sets up and fills the form for entering projected horoscope data. On activation it fits itself
' inside the main window and derives scale factors. It also loads the list of stored records from
' a fixed-length random-access file into cboProjekt. wczytajProjektLocal records the original
' position, size and font size of 173 controls into the karta arrays once, guarded by blokuj.
' wyliczanka splits the value in plan(i) into a 30-degree segment, whole degrees and rounded
' minutes, and zerujDomy shows or hides the house-row fields according to chkDomy.
Partial Friend Class frmProjekt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Although prefixed lbl, these are TextBoxes. Each lblNs sits third in its house row of
    ''' tablicaKontrolsDomy, so lbl1s lands in karta slot 101 + 2 = 103, and zerujDomy switches
    ''' their visibility with chkDomy.
    ''' </summary>
    Public WithEvents lbl7s As System.Windows.Forms.TextBox
    Public WithEvents lbl6s As System.Windows.Forms.TextBox
    Public WithEvents lbl5s As System.Windows.Forms.TextBox
    Public WithEvents lbl4s As System.Windows.Forms.TextBox
    Public WithEvents lbl3s As System.Windows.Forms.TextBox
    Public WithEvents lbl2s As System.Windows.Forms.TextBox
    Public WithEvents lbl1s As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Each txtNs and txtNm sits between the lst entries of its planet row in
    ''' tablicaKontrolsPlanety. txt1s is entry 2, giving karta slot 29 + 2 = 31, so reordering the
    ''' array shifts every saved slot after it.
    ''' </summary>
    Public WithEvents txt12m As System.Windows.Forms.TextBox
    Public WithEvents txt11m As System.Windows.Forms.TextBox
    Public WithEvents txt10m As System.Windows.Forms.TextBox
    Public WithEvents txt9m As System.Windows.Forms.TextBox
    Public WithEvents txt8m As System.Windows.Forms.TextBox
    Public WithEvents txt7m As System.Windows.Forms.TextBox
    Public WithEvents txt6m As System.Windows.Forms.TextBox
    Public WithEvents txt5m As System.Windows.Forms.TextBox
    Public WithEvents txt4m As System.Windows.Forms.TextBox
    Public WithEvents txt3m As System.Windows.Forms.TextBox
    Public WithEvents txt2m As System.Windows.Forms.TextBox
    Public WithEvents txt1m As System.Windows.Forms.TextBox
    Public WithEvents txt12s As System.Windows.Forms.TextBox
    Public WithEvents txt11s As System.Windows.Forms.TextBox
    Public WithEvents txt10s As System.Windows.Forms.TextBox
    Public WithEvents txt9s As System.Windows.Forms.TextBox
    Public WithEvents txt8s As System.Windows.Forms.TextBox
    Public WithEvents txt7s As System.Windows.Forms.TextBox
    Public WithEvents txt6s As System.Windows.Forms.TextBox
    Public WithEvents txt5s As System.Windows.Forms.TextBox
    Public WithEvents txt4s As System.Windows.Forms.TextBox
    Public WithEvents txt3s As System.Windows.Forms.TextBox
    Public WithEvents txt2s As System.Windows.Forms.TextBox
    Public WithEvents txt1s As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Typed as a TextBox. It is entry 14 of tablicaKontrolsDane, which puts it in karta slot 13 +
    ''' 14 = 27.
    ''' </summary>
    Public WithEvents lblSepMinuty As System.Windows.Forms.TextBox

    ''' <summary>
    ''' The array order is the slot map for the karta arrays. There are 13 general controls in slots
    ''' 0–12 and 16 data controls in slots 13–28. The 72 planet controls take slots 29–100 and the
    ''' 72 house controls take slots 101–172, so each karta array needs at least 173 elements.
    ''' </summary>
    Private Sub wczytajProjektLocal()
        ' tablice pomocniczę lokalne - zapis i odczyt rozmiarow i położenia 
        ' obrazu na ekranie dla wszystkich controls
        Dim tablicaKontrols() As Windows.Forms.Control =
            {cboOsoby, cboProjekt, lblSpistemat, cboSpisy, fraDane, fraPlanety,
             chkDomy, fraDomy, cmdOK, cmdNowy, cmdZapisz, cmdUsun, cmdWyjscie}

        Dim tablicaKontrolsDane() As Windows.Forms.Control =
            {lblImieNazwisko, txtImieNazwisko, lblMiejscowosc, txtMiejscowosc,
             lblData, txtDzien, lblSepDzien, txtMiesiac, lblSepMiesiac, txtRok,
             lblCzas, txtGodzina, lblSepGodzina, txtMinuty, lblSepMinuty, txtSekundy}

        Dim tablicaKontrolsPlanety() As Windows.Forms.Control =
            {lblPlaneta1, lst128s, txt1s, lst128m, txt1m, lst128z,
             lblPlaneta2, lst129s, txt2s, lst129m, txt2m, lst129z,
             lblPlaneta3, lst130s, txt3s, lst130m, txt3m, lst130z,
             lblPlaneta4, lst131s, txt4s, lst131m, txt4m, lst131z,
             lblPlaneta5, lst132s, txt5s, lst132m, txt5m, lst132z,
             lblPlaneta6, lst133s, txt6s, lst133m, txt6m, lst133z,
             lblPlaneta7, lst134s, txt7s, lst134m, txt7m, lst134z,
             lblPlaneta8, lst135s, txt8s, lst135m, txt8m, lst135z,
             lblPlaneta9, lst136s, txt9s, lst136m, txt9m, lst136z,
             lblPlaneta10, lst137s, txt10s, lst137m, txt10m, lst137z,
             lblPlaneta11, lst171s, txt11s, lst171m, txt11m, lst171z,
             lblPlaneta12, lst172s, txt12s, lst172m, txt12m, lst172z}

        Dim tablicaKontrolsDomy() As Windows.Forms.Control =
            {lbl1, lst1s, lbl1s, lst1m, lbl1m, lst1z,
             lbl2, lst2s, lbl2s, lst2m, lbl2m, lst2z,
             lbl3, lst3s, lbl3s, lst3m, lbl3m, lst3z,
             lbl4, lst4s, lbl4s, lst4m, lbl4m, lst4z,
             lbl5, lst5s, lbl5s, lst5m, lbl5m, lst5z,
             lbl6, lst6s, lbl6s, lst6m, lbl6m, lst6z,
             lbl7, lst7s, lbl7s, lst7m, lbl7m, lst7z,
             lbl8, lst8s, lbl8s, lst8m, lbl8m, lst8z,
             lbl9, lst9s, lbl9s, lst9m, lbl9m, lst9z,
             lbl10, lst10s, lbl10s, lst10m, lbl10m, lst10z,
             lbl11, lst11s, lbl11s, lst11m, lbl11m, lst11z,
             lbl12, lst12s, lbl12s, lst12m, lbl12m, lst12z}

        ' Only the first call with blokuj set records anything. Clearing blokuj afterwards keeps
        ' the pristine layout from being overwritten by later, already scaled sizes.
        If blokuj Then
            ' wczyt pierwotne atrybuty controls (bez zmian)
            For counter As Int16 = 0 To 12
                kartaL(counter) = tablicaKontrols(counter).Left
                kartaT(counter) = tablicaKontrols(counter).Top
                kartaW(counter) = tablicaKontrols(counter).Width
                kartaH(counter) = tablicaKontrols(counter).Height
                kartaF(counter) = tablicaKontrols(counter).Font.Size
            Next

            For counter As Int16 = 0 To 15
                kartaL(counter + 13) = tablicaKontrolsDane(counter).Left
                kartaT(counter + 13) = tablicaKontrolsDane(counter).Top
                kartaW(counter + 13) = tablicaKontrolsDane(counter).Width
                kartaH(counter + 13) = tablicaKontrolsDane(counter).Height
                kartaF(counter + 13) = tablicaKontrolsDane(counter).Font.Size
            Next

            ' The planet and house arrays each hold 12 rows of 6 controls, hence the bounds 0 To
            ' 71.
            For counter As Int16 = 0 To 71
                kartaL(counter + 29) = tablicaKontrolsPlanety(counter).Left
                kartaT(counter + 29) = tablicaKontrolsPlanety(counter).Top
                kartaW(counter + 29) = tablicaKontrolsPlanety(counter).Width
                kartaH(counter + 29) = tablicaKontrolsPlanety(counter).Height
                kartaF(counter + 29) = tablicaKontrolsPlanety(counter).Font.Size
            Next

            For counter As Int16 = 0 To 71
                kartaL(counter + 101) = tablicaKontrolsDomy(counter).Left
                kartaT(counter + 101) = tablicaKontrolsDomy(counter).Top
                kartaW(counter + 101) = tablicaKontrolsDomy(counter).Width
                kartaH(counter + 101) = tablicaKontrolsDomy(counter).Height
                kartaF(counter + 101) = tablicaKontrolsDomy(counter).Font.Size
            Next
            blokuj = False
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds cboProjekt from Projekt.txt and preselects the alphabetically first entry. On
    ''' success the file stays open under projektNum for later record access.
    ''' </summary>
    Private Sub WczytSpisProjekt()
        Cursor = Cursors.WaitCursor
        ' wczytanie spisu horoskopów projektowanych - pliku spisu Projekt.txt
        If projektNum > 0 Then
            FileClose(projektNum)
        Else
            projektNum = CByte(FreeFile())
        End If

        FileOpen(projektNum, Application.StartupPath & "\osoby\Projekt.txt",
                 OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 182)

        ' The record count is the file length over the 182-byte record size passed to FileOpen.
        ' For example, a 546-byte file gives 3 records, numbered 1 to 3.
        OstatniRecord = CShort(FileLen(Application.StartupPath & "\osoby\Projekt.txt") / 182)
        If OstatniRecord = 0 Then
            Beep()
            cboProjekt.Text = " baza danych projektowanych jest pusta !"
            FileClose(projektNum)
            ' Resetting projektNum to 0 makes the next call take a fresh number from FreeFile
            ' rather than closing an already closed file.
            projektNum = 0
            Cursor = Cursors.Default
            Exit Sub
        End If
        obecnyRecord = 1
        comboRecord = 1
        cboProjekt.Items.Clear()
        cboProjekt.Text = "  wczytuję spis danych projektowanych"
        spis0 = ""

        Do While obecnyRecord <= OstatniRecord
            FileGet(projektNum, objPro, obecnyRecord)
            Projekt = objPro
            ' Each list line has the form "name d.m.y  h:m:s  place  [n]". The trailing record
            ' number in brackets is the only link from a combo line back to its file record.
            spis1 = Trim(Projekt.imienazwisko) & " " & Trim(Projekt.dzien) & "." & Trim(Projekt.miesiac) & "." & Trim(Projekt.rok) &
                "  " & Trim(Projekt.godzina) & ":" & Trim(Projekt.minuty) & ":" & Trim(Projekt.sekundy) & "  " &
                Trim(Projekt.miejscowosc) & "  [" & Trim(CStr(obecnyRecord)) & "]"
            cboProjekt.Items.Add(spis1)

            ' This keeps the case-insensitively smallest line in spis0 and its record number in
            ' comboRecord. It skips lines whose first character is Chr(0), since Asc of that is 0,
            ' which equals Nothing for an Integer. For example, with "Nowak…[1]" and "adam…[2]",
            ' UCase puts ADAM first, so comboRecord ends at 2.
            If Asc(Strings.Left(spis1, 1)) <> Nothing And (spis0 = "" Or UCase(spis0) > UCase(spis1)) Then
                spis0 = spis1
                comboRecord = obecnyRecord
            End If
            obecnyRecord += 1
        Loop
        cboProjekt.Text = spis0
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Works on shared fields only: input comes from plan(i), and results go to k1, x0, y0 and k.
    ''' For example, z0 = 75.5 gives k1 = 60, x0 = 15, y0 = 30 and k = 3.
    ''' </summary>
    Private Sub wyliczanka()
        z0 = Val(plan(i))
        k1 = 30 * Int(z0 / 30)
        x0 = Int(z0 - k1) : y0 = 60 * (z0 - k1 - x0)
        y0 = Int(y0 + 0.5)
        ' Rounding can yield 60 minutes, so the carry ripples upward. For example, 359.999 gives
        ' k1 = 330, x0 = 29 and y0 = 59.94, which rounds to 60. That becomes 0 minutes, then x0 =
        ' 30 wraps to 0, then k1 = 360 wraps to 0, ending at k = 1.
        If y0 = 60 Then
            y0 = 0
            x0 = x0 + 1
            If x0 = 30 Then
                x0 = 0
                k1 = k1 + 30
                If k1 = 360 Then
                    k1 = 0
                End If
            End If
        End If
        ' k numbers the 30-degree segment from 1 to 12, because k1 always ends as a multiple of 30
        ' between 0 and 330.
        k = Int(k1 / 30) + 1
    End Sub

    ''' <summary>
    ''' Only the five value controls of each house row follow chkDomy. The row labels lbl1 to lbl12
    ''' are not touched here.
    ''' </summary>
    Private Sub zerujDomy()
        lst1s.Visible = chkDomy.Checked : lbl1s.Visible = chkDomy.Checked : lst1m.Visible = chkDomy.Checked : lbl1m.Visible = chkDomy.Checked : lst1z.Visible = chkDomy.Checked
        lst2s.Visible = chkDomy.Checked : lbl2s.Visible = chkDomy.Checked : lst2m.Visible = chkDomy.Checked : lbl2m.Visible = chkDomy.Checked : lst2z.Visible = chkDomy.Checked
        lst3s.Visible = chkDomy.Checked : lbl3s.Visible = chkDomy.Checked : lst3m.Visible = chkDomy.Checked : lbl3m.Visible = chkDomy.Checked : lst3z.Visible = chkDomy.Checked
        lst4s.Visible = chkDomy.Checked : lbl4s.Visible = chkDomy.Checked : lst4m.Visible = chkDomy.Checked : lbl4m.Visible = chkDomy.Checked : lst4z.Visible = chkDomy.Checked
        lst5s.Visible = chkDomy.Checked : lbl5s.Visible = chkDomy.Checked : lst5m.Visible = chkDomy.Checked : lbl5m.Visible = chkDomy.Checked : lst5z.Visible = chkDomy.Checked
        lst6s.Visible = chkDomy.Checked : lbl6s.Visible = chkDomy.Checked : lst6m.Visible = chkDomy.Checked : lbl6m.Visible = chkDomy.Checked : lst6z.Visible = chkDomy.Checked
        lst7s.Visible = chkDomy.Checked : lbl7s.Visible = chkDomy.Checked : lst7m.Visible = chkDomy.Checked : lbl7m.Visible = chkDomy.Checked : lst7z.Visible = chkDomy.Checked
        lst8s.Visible = chkDomy.Checked : lbl8s.Visible = chkDomy.Checked : lst8m.Visible = chkDomy.Checked : lbl8m.Visible = chkDomy.Checked : lst8z.Visible = chkDomy.Checked
        lst9s.Visible = chkDomy.Checked : lbl9s.Visible = chkDomy.Checked : lst9m.Visible = chkDomy.Checked : lbl9m.Visible = chkDomy.Checked : lst9z.Visible = chkDomy.Checked
        lst10s.Visible = chkDomy.Checked : lbl10s.Visible = chkDomy.Checked : lst10m.Visible = chkDomy.Checked : lbl10m.Visible = chkDomy.Checked : lst10z.Visible = chkDomy.Checked
        lst11s.Visible = chkDomy.Checked : lbl11s.Visible = chkDomy.Checked : lst11m.Visible = chkDomy.Checked : lbl11m.Visible = chkDomy.Checked : lst11z.Visible = chkDomy.Checked
        lst12s.Visible = chkDomy.Checked : lbl12s.Visible = chkDomy.Checked : lst12m.Visible = chkDomy.Checked : lbl12m.Visible = chkDomy.Checked : lst12z.Visible = chkDomy.Checked
    End Sub

    Public Sub New()
        InitializeComponent()
        ' A child window of the main one, as every data form, its Activated placing it at 0, 0
        ' there; set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    ''' <summary>
    ''' With lupka False, the main window is forced to 1010 by 710, so this form becomes 990 by 667
    ''' and both scales are 1. A main window of 1500 by 900 would give skalaX ≈ 1.495 and skalaY ≈
    ''' 1.285, and skalaF takes the smaller, 1.285.
    ''' </summary>
    Private Sub frmProjekt_Activated(ByVal sender As Object,
                                    ByVal e As EventArgs) Handles Me.Activated
        Me.Left = 0 : Me.Top = 0
        ' forma and ojciec are shared markers that identify this form as the current one.
        forma = "Projekt"
        If lupka = False Then
            frmAstrolog.Width = 1010
            frmAstrolog.Height = 710
        End If
        Me.Width = frmAstrolog.Width - 20
        Me.Height = frmAstrolog.Height - 43
        skalaX = CSng(Me.Width / 990)
        skalaY = CSng(Me.Height / 667)
        If skalaX > skalaY Then
            skalaF = skalaY
        Else
            skalaF = skalaX
        End If
        Cursor = Cursors.Default

        ' wczytanie spisu osob projektowanych
        ojciec = "projekt"
        cboSpisy.Items.Clear()
        ' Slots 1 to spistem of spistemat fill the list, while slot 0 is shown as the current
        ' choice. A spistem of 0 leaves the list empty.
        For nrSpisu As Byte = 1 To spistem
            cboSpisy.Items.Add(spistemat(nrSpisu))
        Next
        cboSpisy.Text = spistemat(0)
        ' Changing bazka, or a bazka of 0, invalidates the loaded person list. Zeroing osobyWczyt
        ' and clearing cboOsoby marks it as unloaded.
        If bazaWczyt(5) <> bazka Or bazka = 0 Then
            ' nowe wczytanie bazy danych
            osobyWczyt = 0
            cboOsoby.Items.Clear()
            cboOsoby.Text = " alfabetyczny spis danych horoskopowych - spis " & spistemat(0)
        End If
        txtImieNazwisko.Focus()
    End Sub
End Class

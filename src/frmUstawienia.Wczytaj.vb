' Sets up the settings form and fills its controls on first show. The constructor and the Load
' handler both attach the form to the main MDI window, and a flag makes the Load body run once.
' Load first sets shared globals and saves the current colour and print settings into the *Pam
' copies. It then copies the range and Vedic data files to .old backups. Next it either applies a
' fixed set of values (when wyraz is "nasze") or reads every control's state from the shared iDruk
' and wed arrays and two house-system text files. It ends by filling the scale and resolution
' labels and calling wczytajUstawLocal.
Partial Class frmUstawienia
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' False until the first Load pass sets it. Nothing here clears it, so any later Load on the
    ''' same instance returns at once.
    ''' </summary>
    Private załadowany As Boolean

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    ''' <summary>
    ''' The order matters: the guard comes first, then the *Pam snapshot, which must be taken before
    ''' either branch overwrites tlo, kolZyw, kolAsp, asma or ter.
    ''' </summary>
    Private Sub frmUstawienia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MdiParent = frmAstrolog
        ' Under Mono the line above makes the window anew and runs Load once more inside it: the
        ' rest runs once, so the *Pam copies keep the values from before the standard settings.
        If załadowany Then Exit Sub
        załadowany = True
        ' Only the dark grey choice removes the background image; for any other colour the image
        ' stays and only BackColor changes to navy.
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then '64, 64, 64
            BackgroundImage = Nothing
        Else    'granatowe 16, 16, 32
            BackColor = Color.FromArgb(16, 16, 32)
        End If
        forma = "Ustawienia"
        horoskop = "ustaw"
        blokklik = False
        skalaFormy = lupka
        ' These copies hold the values from before this form changes anything, so they still
        ' reflect the old settings after the "nasze" branch replaces the globals.
        kolZywPam = kolZyw
        kolAspPam = kolAsp
        terPam = ter
        asmaPam = asma
        tloPam = tlo
        idruk4Pam = iDruk(4)
        kolFormPam = kolform
        władPam = iDruk(9)
        ' Slot 0 of iDruk is given the same value as slot 9.
        iDruk(0) = władPam

        'zmiana ustawień startowych - stara wersja ustawień--------------------
        Dim file As String
        ' Every .dat file in the Zakres folder is copied to a file with the same base name and an
        ' .old extension, replacing any earlier backup. Directory.GetFiles throws if the folder is
        ' missing, and FileCopy throws if a source file is missing.
        For Each file In System.IO.Directory.GetFiles(Application.StartupPath & "\Zakres")
            ' The comparison is case-sensitive, so a file ending in .DAT is not backed up.
            If System.IO.Path.GetExtension(file) = ".dat" Then
                FileCopy(Application.StartupPath & "\Zakres\" & System.IO.Path.GetFileName(file), Application.StartupPath & "\Zakres\" & System.IO.Path.GetFileNameWithoutExtension(file) & ".old")
            End If
        Next
        FileCopy(Application.StartupPath & "\Zakres\" & "zakres.txt", Application.StartupPath & "\Zakres\" & "zakres.old")
        FileCopy(Application.StartupPath & "\" & "wedyjska.txt", Application.StartupPath & "\" & "wedyjska.old")

        forma = "Ustawienia"
        ' This branch sets each control and its matching global to fixed values and ignores
        ' whatever iDruk holds.
        If wyraz = "nasze" Then
            optDrukKolor.Checked = True
            optJalowyTak.Checked = True
            cboJalowy.Text = "Kwinkunks Tak"
            chkLinieAsp.Checked = True
            tlo = 1
            kolZyw = True
            kolAsp = True
            asma = True
            ter = True
            wybierzHoroskop()
            wybierzAspekty()
            lblWybór.Text = (tlo + 1).ToString
            optSredni.Checked = True
            ' CShort(True) is -1, so wyswietl is 15 when both opisradix and opistran are False and
            ' 79 otherwise.
            wyswietl = 79 + 64 * CShort((Not opisradix) And (Not opistran))
            ' The first three flags test the low bits. The rest only test whether the quotient is
            ' above zero, so any value of 16 or more sets wysChi, wysVtx and wysPkt. For 79, all
            ' seven flags are True; for 15, wysVtx, wysPkt and wysPla are False.
            wysCer = (wyswietl Mod 2 = 1)
            wysEri = ((wyswietl Mod 4 = 2) Or (wyswietl Mod 4 = 3))
            wysCzK = (wyswietl Mod 8 > 3)
            wysChi = (Int(wyswietl / 8) > 0)
            wysVtx = (Int(wyswietl / 16) > 0)
            wysPkt = (Int(wyswietl / 32) > 0)
            wysPla = (Int(wyswietl / 64) > 0)
            cboInterpretRad.Text = "Sortowanie tematyczne"
            cboInterpretTra.Text = "Sortowanie chronologiczne"
            optPojedyncze.Checked = True
            chkGodzinaPlanetarna.Checked = True
            optMyszLeon.Checked = True
            figa = 48
            wczytajFige()
            chkSygnif.Checked = False
            lblWzór.Text = "1"
            lblWzorzec.BackColor = Color.Transparent
            panKolorystyka.BackgroundImage = My.Resources.niebo5
            lblWzorzec.ForeColor = Color.White
            txtPamiec.BackColor = Color.FromArgb(255, 192, 192)
            txtPamiec.ForeColor = Color.Black
            txtDane.BackColor = Color.FromArgb(192, 192, 255)
            txtDane.ForeColor = Color.Black
            txtMiasta.BackColor = Color.FromArgb(192, 255, 192)
            txtMiasta.ForeColor = Color.Black
            kolform = 1
            optWezełSredni.Checked = True
            chkDomyTran.Checked = True
            chkWycinanie.Checked = True
            optPion.Checked = True
            chkAspektyDomy.Checked = False
            chkCentruj.Checked = True
            asma = True
            dn = 45
            optTropikalny.Checked = True
            cboAyanamsa.Enabled = False
            ved = False
            ayan = Nothing
            zodtyp = "konstelacyjny"
            ter = True
            chkStylXP.Checked = True
            stylXP = True
            optEgipskie.Checked = True
            terEgip = True
            chkAnimacja.Checked = True
            animek = True
            optKluczPrymNaibod.Checked = True
            kluczPrym = "Naibod"
            chkPDF.Checked = True
            zapisPDF = True
            chkSekundy.Checked = True
            liczSekundy = True
            chkOOB.Checked = False
            OOB = False
            optKluczSekTerNaibod.Checked = True
            kluczSekTer = "Naibod"
            chkAntiscia.Checked = False
            antx = False
            optŁukStopnie.Checked = True
            lukprog = False
            chkMiniatury.Checked = False
            chkLista.Checked = False
            listmin = 0
            optS.Checked = True
            optDevisional.Checked = True
            wed(3) = 0  'W
            wed(4) = 1
            wed(5) = 5  'V
            wed(6) = 7  'S
            wed(7) = 8  'M
            wed(8) = 10 'J
            cboDashas.Text = "SU"
            wed(9) = 2
            ' An already open file number is closed and reused; otherwise a free one is taken.
            ' Both house-system files are then written through that number.
            If domyNum > 0 Then
                FileClose(domyNum)
            Else : domyNum = FreeFile()
            End If
            sysd = "Placidus"
            optPlacidus.Checked = True
            ' Output mode replaces the file's contents, so the fixed branch always resets domy.txt
            ' to Placidus and podbiegunowe.txt to "Równe od Asc".
            FileOpen(domyNum, Application.StartupPath & "\domy.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
            Print(domyNum, sysd)
            FileClose(domyNum)
            sysk = "Równe od Asc"
            optOdAscKolo.Checked = True
            FileOpen(domyNum, Application.StartupPath & "\podbiegunowe.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
            Print(domyNum, sysk)
            FileClose(domyNum)
            ' Clearing the number makes the next run take a fresh one from FreeFile instead of
            ' closing a handle that is already closed.
            domyNum = 0
        Else
            ' Only 0 and 1 are recognised for iDruk(1); any other value leaves both print options
            ' unchecked.
            optDrukMono.Checked = iDruk(1) = 0
            wydruk_mono = iDruk(1) = 0
            optDrukKolor.Checked = iDruk(1) = 1
            optJalowyNie.Checked = iDruk(2) = 0
            optJalowyTak.Checked = iDruk(2) > 0
            cboJalowy.Enabled = iDruk(2) > 0
            ' The combo is enabled for any value above 0, but it is only filled for 1, 5 and 7;
            ' any other positive value leaves its text unchanged.
            If iDruk(2) = 0 Then
                cboJalowy.Text = Nothing
            ElseIf iDruk(2) = 1 Then
                cboJalowy.Text = "Półsekstyl i kwinkunks Nie"
            ElseIf iDruk(2) = 5 Then
                cboJalowy.Text = "Kwinkunks Tak"
            ElseIf iDruk(2) = 7 Then
                cboJalowy.Text = "Półsekstyl i kwinkunks Tak"
            End If
            chkLinieAsp.Checked = iDruk(3) = 1
            wyraz1 = iDruk(4).ToString
            ' iDruk(4) is zero-padded to three digits, and each digit is read separately. For
            ' example, 11 becomes "011", which gives tlo 0 and sets both kolZyw and kolAsp True.
            ' Only a digit equal to 1 counts as True, and for values of 1000 or more only the
            ' first three digits are used.
            If iDruk(4) = 0 Then
                wyraz1 = "000"
            ElseIf iDruk(4) < 10 Then
                wyraz1 = "00" & wyraz1
            ElseIf iDruk(4) < 100 Then
                wyraz1 = "0" & wyraz1
            End If
            tlo = CByte(Mid(wyraz1, 1, 1))
            kolZyw = (CByte(Mid(wyraz1, 2, 1)) = 1)
            kolAsp = (CByte(Mid(wyraz1, 3, 1)) = 1)
            tlo = CByte(Mid(wyraz1, 1, 1))
            wybierzHoroskop()
            wybierzAspekty()
            ' The label shows tlo counted from one, so tlo 0 is shown as "1".
            lblWybór.Text = (tlo + 1).ToString
            ' These values are forced to 1 no matter what was stored.
            iDruk(5) = 1
            uniw = 1
            unic = uniw
            cmp = (iDruk(6) = 1)
            optSredni.Checked = Not cmp
            optPrawdziwy.Checked = cmp
            wyswietl = iDruk(7)
            wczytajObiekty()
            ' sortmode packs two choices into one number. An even value gives the thematic sort
            ' for radix and an odd value the planetary sort. The pairs 0–1, 2–3 and 4–5 pick the
            ' transit sort. For example, 3 gives planetary sorting for both. A value outside 0–5
            ' leaves both combos unchanged.
            If sortmode = 0 Or sortmode = 2 Or sortmode = 4 Then
                cboInterpretRad.Text = "Sortowanie tematyczne"
            ElseIf sortmode = 1 Or sortmode = 3 Or sortmode = 5 Then
                cboInterpretRad.Text = "Sortowanie planetarne"
            End If
            If sortmode = 0 Or sortmode = 1 Then
                cboInterpretTra.Text = "Sortowanie chronologiczne"
            ElseIf sortmode = 2 Or sortmode = 3 Then
                cboInterpretTra.Text = "Sortowanie planetarne"
            ElseIf sortmode = 4 Or sortmode = 5 Then
                cboInterpretTra.Text = "Sortowanie planetarno-chronologiczne"
            End If
            ' Only values 0 to 3 select an option; any other value leaves the four options as they
            ' were.
            If iDruk(9) = 0 Then
                optTradycyjne.Checked = True
            ElseIf iDruk(9) = 1 Then
                optPodwojne.Checked = True
            ElseIf iDruk(9) = 2 Then
                optPojedyncze.Checked = True
            ElseIf iDruk(9) = 3 Then
                optDefiniowane.Checked = True
            End If
            chkGodzinaPlanetarna.Checked = iDruk(10) = 1
            optMyszNie.Checked = iDruk(11) = 0
            optMyszLeon.Checked = iDruk(11) = 1
            optMyszSabian.Checked = iDruk(11) = 2
            figa = iDruk(12)
            wczytajFige()
            chkSygnif.Checked = iDruk(13) = 1
            lblWzór.Text = iDruk(14).ToString
            lblWzorzec.BackColor = Color.Transparent
            lblWzorzec.ForeColor = Color.White
            txtPamiec.BackColor = wybranaPamiec
            txtPamiec.ForeColor = wybranaPamiec_tekst
            txtDane.BackColor = wybraneDane
            txtDane.ForeColor = wybraneDane_tekst
            txtMiasta.BackColor = wybraneMiasta
            txtMiasta.ForeColor = wybraneMiasta_tekst
            If wybraneTlo = Color.Transparent Then
                panKolorystyka.BackgroundImage = My.Resources.niebo5
            Else
                panKolorystyka.BackgroundImage = Nothing
            End If
            optWezełSredni.Checked = iDruk(15) = 0
            optWezełPrawdziwy.Checked = iDruk(15) = 1
            chkDomyTran.Checked = iDruk(16) = 1
            chkWycinanie.Checked = iDruk(17) = 1
            optPion.Checked = iDruk(18) = 1
            optPoziom.Checked = iDruk(18) = 0
            chkAspektyDomy.Checked = iDruk(19) = 1
            chkCentruj.Checked = iDruk(20) = 1
            ' Here the direction is reversed: the array slots are written from the current state
            ' instead of being read.
            If asma = True Then 'codziennie asma = True albo False
                iDruk(21) = 1
            Else : iDruk(21) = 0
            End If
            ' chkUrodzenie is read during Load, so its state at that moment decides the value in
            ' slot 22, and dn copies that value.
            If chkUrodzenie.Checked Then 'codziennie urodzenie = True albo False
                iDruk(22) = 45
            Else : iDruk(22) = 43
            End If
            dn = iDruk(22)
            optTropikalny.Checked = (ved = False)
            optSyderyczny.Checked = (ved = True)
            cboAyanamsa.Enabled = (ved = True)
            ' A value of 0 keeps the existing ayan and only updates the combo, falling back to
            ' Lahiri for any code it does not recognise, including Nothing. A value of 1 shows
            ' Lahiri without changing ayan. Values 2 to 5 set both the combo and ayan.
            If iDruk(23) = 0 Then
                If ayan = "K" Then
                    cboAyanamsa.Text = "Krishnamurti"
                ElseIf ayan = "R" Then
                    cboAyanamsa.Text = "B.V.Raman"
                ElseIf ayan = "F" Then
                    cboAyanamsa.Text = "Fagan-Bradley"
                ElseIf ayan = "G" Then
                    cboAyanamsa.Text = "Galaktyczny Równik 5° Sag"
                Else : cboAyanamsa.Text = "Lahiri"
                End If
            ElseIf iDruk(23) = 1 Then
                cboAyanamsa.Text = "Lahiri"
            ElseIf iDruk(23) = 2 Then
                cboAyanamsa.Text = "Krishnamurti" : ayan = "K"
            ElseIf iDruk(23) = 3 Then
                cboAyanamsa.Text = "B.V.Raman" : ayan = "R"
            ElseIf iDruk(23) = 4 Then
                cboAyanamsa.Text = "Fagan-Bradley" : ayan = "F"
            ElseIf iDruk(23) = 5 Then
                cboAyanamsa.Text = "Galaktyczny Równik 5° Sag" : ayan = "G"
            End If

            chkStylXP.Checked = iDruk(26) = 1
            optEgipskie.Checked = iDruk(27) = 1
            optPtolemejskie.Checked = iDruk(27) = 0
            chkAnimacja.Checked = iDruk(28) = 1
            ' Each recognised value checks one option and sets the kluczPrym string. Any other
            ' value leaves kluczPrym as it was.
            If iDruk(29) = 0 Then : optKluczPtolemeusz.Checked = True : kluczPrym = "Ptolemeusz"
            ElseIf iDruk(29) = 1 Then : optKluczPrymNaibod.Checked = True : kluczPrym = "Naibod"
            ElseIf iDruk(29) = 2 Then : optKluczPlacidus.Checked = True : kluczPrym = "Solar"
            End If
            chkPDF.Checked = (iDruk(30) = 1)
            chkSekundy.Checked = iDruk(31) = 1
            chkOOB.Checked = iDruk(32) = 1
            ' The same pattern applies: values 0 to 4 pick an option and a kluczSekTer string, and
            ' anything else leaves it unchanged.
            If iDruk(33) = 0 Then : optKluczTime.Checked = True : kluczSekTer = "Time"
            ElseIf iDruk(33) = 1 Then : optKluczSekTerNaibod.Checked = True : kluczSekTer = "Naibod"
            ElseIf iDruk(33) = 2 Then : optKluczSolar.Checked = True : kluczSekTer = "Solar"
            ElseIf iDruk(33) = 3 Then : optKLuczArcRa.Checked = True : kluczSekTer = "ArcRA"
            ElseIf iDruk(33) = 4 Then : optKluczRAMC361.Checked = True : kluczSekTer = "RAMC361"
            End If
            chkAntiscia.Checked = iDruk(34) = 1
            optŁukStopnie.Checked = iDruk(35) = 0
            ' A value of 0 clears both boxes, 1 checks only the miniatures box, and 2 or more
            ' checks both.
            chkMiniatury.Checked = iDruk(36) > 0
            chkLista.Checked = iDruk(36) > 1
            ' stylWed copies wed(1) even when neither option matches it.
            If wed(1) = 1 Then : optN.Checked = True
            ElseIf wed(1) = 2 Then : optS.Checked = True
            End If : stylWed = wed(1)
            If wed(2) = 1 Then : optDevisional.Checked = True
            ElseIf wed(2) = 2 Then : optDasha.Checked = True
            ElseIf wed(2) = 3 Then : optDashas.Checked = True
            End If
            division = wed(2)
            ' Only values 0 to 8 update the combo text.
            If wed(9) = 0 Then : cboDashas.Text = "KE"
            ElseIf wed(9) = 1 Then : cboDashas.Text = "VE"
            ElseIf wed(9) = 2 Then : cboDashas.Text = "SU"
            ElseIf wed(9) = 3 Then : cboDashas.Text = "MO"
            ElseIf wed(9) = 4 Then : cboDashas.Text = "MA"
            ElseIf wed(9) = 5 Then : cboDashas.Text = "RA"
            ElseIf wed(9) = 6 Then : cboDashas.Text = "JU"
            ElseIf wed(9) = 7 Then : cboDashas.Text = "SA"
            ElseIf wed(9) = 8 Then : cboDashas.Text = "ME"
            End If
            If domyNum > 0 Then
                FileClose(domyNum)
            Else : domyNum = FreeFile()
            End If
            ' If domy.txt is missing, it is created with Placidus, so the Select below always
            ' receives a value. A stored name that no Case lists leaves every house option
            ' unchanged.
            If System.IO.File.Exists(Application.StartupPath & "\domy.txt") Then
                FileOpen(domyNum, Application.StartupPath & "\domy.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
                Input(domyNum, sysd)
            Else
                sysd = "Placidus"
                FileOpen(domyNum, Application.StartupPath & "\domy.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
                Print(domyNum, sysd)
            End If
            FileClose(domyNum)
            Select Case sysd
                Case "Campanus" : optCampanus.Checked = True
                Case "Regiomontanus" : optRegiomontanus.Checked = True
                Case "Placidus" : optPlacidus.Checked = True
                Case "Koch" : optKoch.Checked = True
                Case "Alcabitius" : optAlcabitius.Checked = True
                Case "Porfiriusz" : optPorfiriusz.Checked = True
                Case "Równe od Asc" : optOdAsc.Checked = True
                Case "Równe od MC" : optOdMC.Checked = True
                Case "Topocentryczne" : optTopocentryczne.Checked = True
                Case "Całoznakowe" : optCałoznakowe.Checked = True
            End Select
            ' podbiegunowe.txt follows the same pattern, with "Równe od Asc" as the value written
            ' when the file does not exist.
            If System.IO.File.Exists(Application.StartupPath & "\podbiegunowe.txt") Then
                FileOpen(domyNum, Application.StartupPath & "\podbiegunowe.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
                Input(domyNum, sysk)
            Else
                sysk = "Równe od Asc"
                FileOpen(domyNum, Application.StartupPath & "\podbiegunowe.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
                Print(domyNum, sysk)
            End If
            FileClose(domyNum)
            domyNum = 0
            Select Case sysk
                Case "Regiomontanus" : optRegiomontanusKolo.Checked = True
                Case "Równe od Asc" : optOdAscKolo.Checked = True
                Case "Równe od MC" : optOdMCKolo.Checked = True
                Case "Całoznakowe" : optCałoznakoweKolo.Checked = True
                Case "Bez domów" : optBezDomów.Checked = True
            End Select
        End If
        ' sclX is shown as a percentage, so 1.25 is shown as "125 % ".
        lblSkala.Text = (100 * sclX).ToString & " % "
        lblRozdzielczosc.Text = TruepixX.ToString & " * " & TruepixY.ToString & " pixeli"
        lblwSkali.Text = pixX.ToString & " * " & pixY.ToString & " pixeli"
        ' This runs after either branch, so it sees the settings that branch has just applied.
        wczytajUstawLocal()
    End Sub

End Class

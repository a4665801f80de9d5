' Keeps the chosen place, its time zone and the date and time pickers consistent. schowajMiasto
' resets and locks the place fields, sprawdzDate picks the zone string sc from the year,
' OkreslCzasStrefowy labels it, and przelicz shifts the pickers by a longitude and zone offset.
' The date and time parts d, m, y, g, f and skd are shared by these routines and written back to
' Data and Czas. SzukajDatyAplikacyjnych fills the horłuk tables for one index j.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Public Class frmHorarna
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reset to 0 whenever schowajMiasto clears the place fields.
    ''' </summary>
    Dim okinfo As Byte
    ''' <summary>
    ''' Indexed 0 to 12 in both dimensions and filled by SzukajDatyAplikacyjnych, either from
    ''' elaprim or from horasb1 of the transposed cell.
    ''' </summary>
    Dim horłuk1(12, 12) As Double
    ''' <summary>
    ''' Filled like horłuk1, from elbprim or from horasb2.
    ''' </summary>
    Dim horłuk2(12, 12) As Double
    ''' <summary>
    ''' sprawdzDate copies this into tetka when the year is after ypocz; schowajMiasto resets it to
    ''' "0".
    ''' </summary>
    Dim tetkamiast As String
    ''' <summary>
    ''' Zone last written to the pickers by sprawdzZmianeStrefy; przelicz with par 1 takes its
    ''' offset from this, not from sc.
    ''' </summary>
    Dim sctab As String
    ''' <summary>
    ''' A value of 2 makes the name and coordinate fields read-only in schowajMiasto; sprawdzDate
    ''' sets it back to 0.
    ''' </summary>
    Dim nom As Byte

    ''' <summary>
    ''' Treats cityWczyt(0) as three flags: 4 for cboMiasta, 1 for cboTown and 2 for cboTowns. A set
    ''' flag is cleared if its list still shows the alphabetical header; otherwise the list's Wczyt
    ''' marker is set. An unflagged list that lost its header is emptied, relabelled and the place
    ''' fields are reset. For example, 7 with only cboTown showing its header ends as 6, with
    ''' miastaWczyt and townsWczyt at 1.
    ''' </summary>
    Private Sub OkreslStan()
        ojciec = "horarna"
        miastaWczyt = 0
        townWczyt = 0
        townsWczyt = 0
        If cityWczyt(0) > 3 Then
            ' Eight characters are compared, so the leading space is part of the header match.
            If Strings.Left(cboMiasta.Text, 8) = " alfabet" Then
                cityWczyt(0) = cityWczyt(0) - 4
            Else
                miastaWczyt = 1
            End If
        Else
            If Strings.Left(cboMiasta.Text, 8) <> " alfabet" Then
                cboMiasta.Items.Clear()
                cboMiasta.Text = " alfabetyczny spis miejscowości polskich"
                schowajMiasto()
            End If
        End If
        If cityWczyt(0) = 1 Or cityWczyt(0) = 3 Or cityWczyt(0) = 5 Or cityWczyt(0) = 7 Then
            If Strings.Left(cboTown.Text, 8) = " alfabet" Then
                cityWczyt(0) = cityWczyt(0) - 1
            Else
                townWczyt = 1
            End If
        Else
            If Strings.Left(cboTown.Text, 8) <> " alfabet" Then
                cboTown.Items.Clear()
                cboTown.Text = " alfabetyczny spis miast i państw zagranicznych"
                schowajMiasto()
            End If
        End If
        If cityWczyt(0) = 2 Or cityWczyt(0) = 3 Or cityWczyt(0) = 6 Or cityWczyt(0) = 7 Then
            If Strings.Left(cboTowns.Text, 8) = " alfabet" Then
                cityWczyt(0) = cityWczyt(0) - 2
            Else
                townsWczyt = 1
            End If
        Else
            If Strings.Left(cboTowns.Text, 8) <> " alfabet" Then
                cboTowns.Items.Clear()
                cboTowns.Text = " alfabetyczny spis państw i miast zagranicznych"
                schowajMiasto()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Whole zones are tested before the special offsets, so "2.02" is not taken as zone 2, because
    ''' Int(2.02) differs from it; czs and czsd are read as fixed 19-character slices.
    ''' </summary>
    Private Sub OkreslCzasStrefowy()
        stref = Val(sc)
        ' "m" is tested first because Val("m") is 0 and would otherwise select zone 0.
        If sc = "m" Then
            txtCzasStrefowy.Text = "czas miejscowy"
        ElseIf stref >= 0 And stref <= 12 And stref = Int(stref) And sc <> Nothing Then
            txtCzasStrefowy.Text = "czas " & Mid(czs, 19 * CByte(stref) + 1, 19)
        ElseIf stref < 0 And stref >= -12 And stref = Int(stref) And sc <> Nothing Then
            txtCzasStrefowy.Text = "czas " & Mid(czsd, 19 * CByte(Math.Abs(stref)) - 18, 19)
        ElseIf sc = "1.4" Then
            txtCzasStrefowy.Text = "czas warszawski"
        ElseIf sc = "1.59" Then
            txtCzasStrefowy.Text = "czas kowieński"
        ElseIf sc = "2.02" Then
            txtCzasStrefowy.Text = "czas petersburski"
        ElseIf sc = "2.03" Then
            txtCzasStrefowy.Text = "czas kijowski"
        ElseIf sc = "3.02" Then
            txtCzasStrefowy.Text = "czas petersburski letni"
        ElseIf sc = "3.03" Then
            txtCzasStrefowy.Text = "czas kijowski letni"
        ElseIf Val(sc) = 3.5 Then
            txtCzasStrefowy.Text = "czas irański"
        ElseIf Val(sc) = 4.5 Then
            txtCzasStrefowy.Text = "czas afgański"
        ElseIf Val(sc) = 5.5 Then
            txtCzasStrefowy.Text = "czas indyjski"
        ElseIf Val(sc) = 9.5 Then
            txtCzasStrefowy.Text = "czas australijski"
        ElseIf sc = "4.02" Then
            txtCzasStrefowy.Text = "czas petersburski letni podwójny"
        ElseIf sc = "4.03" Then
            txtCzasStrefowy.Text = "czas kijowski letni podwójny"
        ElseIf Val(sc) = -3.5 Then
            txtCzasStrefowy.Text = "czas nowofunlandzki"
        ElseIf Val(sc) = -4.5 Then
            txtCzasStrefowy.Text = "czas wenezuelski"
        Else
            txtCzasStrefowy.Text = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Steps the pickers back one unit when the field named by dataznak ("m", "d", "g", "f" or "s")
    ''' is at its lower limit, borrowing from higher fields. Each branch clears dataznak and exits,
    ''' so one call makes at most one step. Borrowing stops at January: the year never changes and a
    ''' beep is sounded instead.
    ''' </summary>
    Private Sub poprzedni()
        Dim q, r As Integer
        If dataznak = "m" Then
            dataznak = ""
            d = Data.Value.Day
            ' The year comes from characters 18 to 21 of copy, not from the picker.
            y = CInt(Mid(copy, 18, 4))
            If m > 1 Then
                m = m - 1
                ' verdat runs after the month changes and before wd is used as the last allowed
                ' day, so 31 March stepping back is clamped to wd.
                verdat()
                If d > wd Then d = wd
            Else
                m = 1
                VB.Beep()
            End If
            q = d
            r = m
            Data.Value = New Date(y, r, q)
            Exit Sub
        End If
        If dataznak = "d" And d = 1 Then
            dataznak = ""
            m = Data.Value.Month
            y = CInt(Mid(copy, 18, 4))
            If m > 1 Then
                m = m - 1
                verdat()
                d = wd
            Else
                d = 1
                VB.Beep()
            End If
            q = m
            r = y
            Data.Value = New Date(r, q, d)
            Exit Sub
        End If
        ' Hour 0 becomes 23 on the previous day, and only the date picker is written here; on 1
        ' January the hour stays 0.
        If dataznak = "g" And g = 0 Then
            dataznak = ""
            d = Data.Value.Day
            m = Data.Value.Month
            y = CInt(Mid(copy, 18, 4))
            g = 23
            If d > 1 Then
                d = d - 1
            Else
                If m > 1 Then
                    m = m - 1
                    verdat()
                    d = wd
                Else
                    g = 0
                    VB.Beep()
                End If
            End If
            q = d
            r = m
            Dim s As Integer = y
            Data.Value = New Date(s, r, q)
            Exit Sub
        End If
        If dataznak = "f" And f = 0 Then
            dataznak = ""
            d = Data.Value.Day
            m = Data.Value.Month
            y = CInt(Mid(copy, 18, 4))
            g = Czas.Value.Hour
            If g > 0 Then
                g = g - 1
                f = 59
            Else
                g = 23
                f = 59
                If d > 1 Then
                    g = 23
                    d = d - 1
                Else
                    If m > 1 Then
                        g = 23
                        m = m - 1
                        verdat()
                        d = wd
                    Else
                        g = 0
                        f = 0
                        VB.Beep()
                    End If
                End If
            End If
            q = d
            r = m
            Dim s As Integer = y
            Dim t As Integer = g
            Data.Value = New Date(s, r, q)
            Czas.Value = New Date(s, r, q, t, f, skd)
            Exit Sub
        End If
        ' Example: 1 March 00:00:00 becomes February, day wd, 23:59:59.
        If dataznak = "s" And skd = 0 Then
            dataznak = ""
            d = Data.Value.Day
            m = Data.Value.Month
            y = CInt(Mid(copy, 18, 4))
            g = Czas.Value.Hour
            f = Czas.Value.Minute
            skd = 59
            If f > 0 Then
                f = f - 1
            Else
                If g > 0 Then
                    f = 59
                    g = g - 1
                Else
                    If d > 1 Then
                        f = 59
                        g = 23
                        d = d - 1
                    Else
                        If m > 1 Then
                            f = 59
                            g = 23
                            m = m - 1
                            verdat()
                            d = wd
                        Else
                            g = 0
                            f = 0
                            skd = 0
                            VB.Beep()
                        End If
                    End If
                End If
            End If
            q = d
            r = m
            Dim s As Integer = y
            Dim t As Integer = g
            Dim u As Integer = f
            Data.Value = New Date(s, r, q)
            Czas.Value = New Date(s, r, q, t, u, skd)
        End If
    End Sub
    ''' <summary>
    ''' Shifts the pickers by zet minutes, counting 4 per degree of longitude against 60 per zone
    ''' hour; par 0 uses sc and par 1 uses sctab. Example: 21°10' E with zone 1 and par 0 gives zet
    ''' = -84.67 + 60 = -24.67.
    ''' </summary>
    Private Sub przelicz(ByVal par As Short)
        lm1 = txtDlugStopien.Value
        lm2 = txtDlugMinuty.Value
        lm = lm1 + lm2 / 60
        ' With E, par 1 gives the opposite sign to par 0, and with W par 0 gives the opposite sign
        ' to par 1, so for equal zones the two cancel.
        If (txtWE.Text = "E" And par = 1) Or (txtWE.Text = "W" And par = 0) Then
            If par = 0 Then
                zet = 4 * lm - 60 * Val(sc)
            Else
                zet = 4 * lm - 60 * Val(sctab)
            End If
        Else
            If par = 0 Then
                zet = -4 * lm + 60 * Val(sc)
            Else
                zet = -4 * lm + 60 * Val(sctab)
            End If
        End If
        If liczSekundy Then
            skd = Czas.Value.Second
        Else
            skd = 0
        End If
        f = Czas.Value.Minute
        g = Czas.Value.Hour
        d = Data.Value.Day
        m = Data.Value.Month
        y = CInt(Mid(copy, 18, 4))
        If liczSekundy Then
            f = f + Int(zet)
            ' Int rounds down, so the fraction is never negative: -24.67 gives -25 minutes and +20
            ' seconds.
            skd = skd + 60 * (zet - Int(zet))
        Else
            f = f + zet
        End If
        ' These calls run for minutes, then hours, then days, ahead of New Date, which throws on
        ' parts out of range.
        badf()
        badg()
        badd()
        Data.Value = New Date(y, m, d)
        Czas.Value = New Date(y, m, d, g, f, skd)
    End Sub

    ''' <summary>
    ''' Clears the place fields and sets up the form for Polish or foreign places. Polish places get
    ''' fixed, locked E, N and "Polska"; foreign ones get blank, editable fields. mpol is read
    ''' before it is set, so the country is cleared only when the previous choice was foreign.
    ''' </summary>
    Private Sub schowajMiasto()
        txtMiasto.Text = Nothing
        If mpol = "z" Then
            txtPanstwo.Text = Nothing
        End If
        txtDlugStopien.Text = Nothing
        txtDlugMinuty.Text = Nothing
        txtSzerStopien.Text = Nothing
        txtSzerMinuty.Text = Nothing
        txtStrefa.Text = Nothing
        txtCzasStrefowy.Text = Nothing
        cmdInfo.Visible = False
        txtPanstwo.BringToFront()
        fraKomunikat.Visible = False
        If optPolskie.Checked Then
            cboMiasta.Visible = True
            cboTown.Visible = False
            cboTowns.Visible = False
            txtWE.Text = "E"
            txtNS.Text = "N"
            txtPanstwo.Text = "Polska"
            txtWE.TabStop = False
            txtNS.TabStop = False
            txtPanstwo.TabStop = False
            optPolskie.BackColor = wybraneMiasta
            optZagraniczne.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
            mpol = "p"
        Else
            cboMiasta.Visible = False
            cboTown.Visible = True
            cboTowns.Visible = True
            txtWE.Text = Nothing
            txtNS.Text = Nothing
            txtPanstwo.Text = Nothing
            txtWE.TabStop = True
            txtNS.TabStop = True
            txtPanstwo.TabStop = True
            mpol = "z"
            optZagraniczne.BackColor = wybraneMiasta
            optPolskie.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
        End If
        tetkamiast = "0"
        tetetka = Nothing
        okinfo = 0
        ' Each ReadOnly line assigns the result of a comparison; nom = 2 locks the fields
        ' whichever country is chosen.
        txtMiasto.ReadOnly = nom = 2
        txtPanstwo.ReadOnly = nom = 2 Or mpol = "p"
        txtDlugStopien.ReadOnly = nom = 2
        txtDlugMinuty.ReadOnly = nom = 2
        txtWE.ReadOnly = nom = 2 Or mpol = "p"
        txtSzerStopien.ReadOnly = nom = 2
        txtSzerMinuty.ReadOnly = nom = 2
        txtNS.ReadOnly = nom = 2 Or mpol = "p"
        txtStrefa.ReadOnly = True
        txtStrefa.TabStop = False
    End Sub

    ''' <summary>
    ''' Restores sysd to cboDomy and sd, blanks the question and sets unic to 1.
    ''' </summary>
    Private Sub schowajOsobe()
        txtPytanie.Text = ""
        unic = 1
        cboDomy.Text = sysd
        sd = sysd
    End Sub

    ''' <summary>
    ''' Sets sc, tetetka and txtStrefa once every place field is filled and Val(tetka) is positive;
    ''' And evaluates all the tests, and only the last is joined by AndAlso. Whatever path is taken,
    ''' nom ends at 0.
    ''' </summary>
    Private Sub sprawdzDate()
        If txtMiasto.Text <> "" And txtPanstwo.Text <> "" _
                 And txtDlugStopien.Text <> "" And txtDlugMinuty.Text <> "" _
                 And txtWE.Text <> "" And txtSzerStopien.Text <> "" _
                 And txtSzerMinuty.Text <> "" And txtNS.Text <> "" _
                 AndAlso Val(tetka) > 0 Then
            znajdzPoczatekTablicy()
            'Obliczenie strefy lokalnej. Jeżeli chodzi o amerykańskie miasto przyjęte (TTZ) jako miasto polskie (stan GMT), to
            'nawet po uzyskaniu tego stanu nie zostanie podana podziałka tablicy, więc obliczymy swoją, a zatem potwierdzamy gmtek
            If Not gmtek Then 'jeżeli gmtek nieprawda
                ' After ypocz the zone comes from SprawdzStrefe(1) with tetka taken from
                ' tetkamiast. From 1884 up to ypocz the user is asked once, while tetetka is
                ' neither "n" nor "t". Before 1884 local time "m" is used.
                If y > ypocz Then
                    tetka = tetkamiast
                    SprawdzStrefe(1)
                    strefazap = sc
                    fraKomunikat.Visible = False
                    tetetka = Nothing
                ElseIf y >= 1884 Then
                    If tetetka <> "n" And tetetka <> "t" Then
                        result = MsgBox("Strefa czasowa jest nieokreślona, gdyż strefy czasowe wprowadzono w roku 1884, a tablica stref " + Trim(tetka) + " została wprowadzona dopiero w roku " + ypocz.ToString() + vbCr + vbLf + "Czy chcesz przyjąć strefę najbliższego południka zamiast czasu Greenwich ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Określanie strefy czasowej")
                        If result = MsgBoxResult.Yes Then
                            ' Nearest meridian means degrees divided by 15, then rounded: 21°10'
                            ' gives Int(1.41 + 0.5) = 1. The E/W letter is not used here.
                            sc = Int((txtDlugStopien.Value + txtDlugMinuty.Value / 60) / 15 + 0.5).ToString()
                            tetetka = "t"
                            fraKomunikat.Visible = True
                            lblKomunikat.Text = "Przyjęto czas strefowy najbliższego południka"
                            txtCzasStrefowy.BringToFront()
                        Else
                            sc = "0"
                            tetetka = "t"
                            fraKomunikat.Visible = True
                            lblKomunikat.Text = "Przyjęto czas południka zerowego (Greenwich)"
                            txtCzasStrefowy.BringToFront()
                        End If
                    Else
                        fraKomunikat.Visible = False
                    End If
                    zmiana = "0"
                    strefazap = sc
                    If spis2 = "miasta" Then txtTablica.Text = Trim(miastotb(CurrentRecord))
                ElseIf y < 1884 Then
                    sc = "m"
                    tetetka = "m"
                    chkGMT.Checked = False
                    fraKomunikat.Visible = False
                End If
            Else
                ' tetetka "n" keeps the question from being asked on later calls.
                gmtek = True
                sc = "0"
                tetetka = "n"
            End If
            txtStrefa.Text = sc
        End If
        nom = 0
    End Sub

    ''' <summary>
    ''' When sc differs from the zone last applied, rewrites the pickers from d, m, y, g and f with
    ''' the seconds at 0. It then records sc as sctab for przelicz with par 1.
    ''' </summary>
    Private Sub sprawdzZmianeStrefy()
        If txtMiasto.Text <> "" And txtPanstwo.Text <> "" _
                   And txtDlugStopien.Text <> "" And txtDlugMinuty.Text <> "" _
                   And txtWE.Text <> "" And txtSzerStopien.Text <> "" _
                   And txtSzerMinuty.Text <> "" And txtNS.Text <> "" Then
            If sctab <> sc Then
                If d <> Data.Value.Day Then
                    Data.Value = New Date(y, m, d)
                End If
                Czas.Value = New Date(y, m, d, g, f, 0)
            End If
            sctab = sc
        End If
    End Sub

    ''' <summary>
    ''' For index j, collects each allowed partner a from 1 to 12 into the parallel el arrays,
    ''' counted by jk and finally ele. It then calls SzukajPrzedziały and stores the results in
    ''' tables keyed by (ela, elb).
    ''' </summary>
    Public Sub SzukajDatyAplikacyjnych(ByVal j As Short)
        Dim a As Short
        lw = "f"
        aw = "4"
        tw = 6
        pw = 12
        ebad = 1
        jk = 0
        For a = 1 To 12
            ' A pair is skipped when a equals j, when av(j, a) is 1 unless chkPółsekstyl is
            ' checked, or when 6 or 12 is involved while wysCer or wysEri is false. The pairs
            ' (1,3), (1,4) and (3,4) are also skipped once av(j, a) exceeds 0, 1 or 2
            ' respectively.
            If (av(j, (a)) <> 1 Or frmHorPlan.chkPółsekstyl.Checked) And (j <> a) And Not ((a = 6 Or j = 6) And Not wysCer) And Not ((a = 12 Or j = 12) And Not wysEri) And Not ((av(j, (a)) > 0 And ((a = 1 And j = 3) Or (j = 1 And a = 3))) Or (av(j, (a)) > 1 And ((a = 1 And j = 4) Or (j = 1 And a = 4))) Or (av(j, (a)) > 2 And ((a = 3 And j = 4) Or (j = 3 And a = 4)))) Then
                jk = jk + 1
                elc(jk) = j
                elep(jk) = a
                elek(jk) = av(j, (a))
                ' Every entry gets the same value, jdpam + 1.
                eld(jk) = jdpam + 1
                ' ela is the smaller horczas of the two and elb the sum of their porb values; both
                ' must stay within 0 to 12 to index the tables below.
                If horczas(j) < horczas(a) Then
                    ela(jk) = horczas(j)
                Else
                    ela(jk) = horczas(a)
                End If
                elb(jk) = porb(j) + porb(a)
            End If
        Next a
        ele = jk
        SzukajPrzedziały()
        For ja As Short = 1 To ele
            ' A cell already marked "t" takes the new results. An unmarked cell is marked, and its
            ' values are copied from the transposed cell (elb, ela), without using elaprim and
            ' elbprim.
            If horasb(ela(ja), elb(ja)) = "t" Then
                horczas1(ela(ja), elb(ja)) = elc(ja)
                horczas2(ela(ja), elb(ja)) = eld(ja)
                horłuk1(ela(ja), elb(ja)) = elaprim(ja)
                horłuk2(ela(ja), elb(ja)) = elbprim(ja)
            Else
                horasb(ela(ja), elb(ja)) = "t"
                horczas1(ela(ja), elb(ja)) = horczas1(elb(ja), ela(ja))
                horczas2(ela(ja), elb(ja)) = horczas2(elb(ja), ela(ja))
                horłuk1(ela(ja), elb(ja)) = horasb1(elb(ja), ela(ja))
                horłuk2(ela(ja), elb(ja)) = horasb2(elb(ja), ela(ja))
            End If
        Next ja
    End Sub

End Class

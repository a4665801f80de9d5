' Holds astronomical helpers and a yearly timetable printer that share module-level state.
' aberracja sums a 36-term periodic series in the global tau and adds the resulting corrections to
' pde0 and pdk0 in place. acd30 and acd360 carry overflow through sexagesimal counters held in the
' arrays c, b, a (and da). agnihotra prints a header with the coordinates and time system. It then
' walks a year day by day, calling godzplan for each date and writing its rise and set times
' (gw:fw and gz:fz) into a seven-column weekly grid, one month block after another.
Imports System.Math

Partial Module Proced
    ''' <summary>
    ''' Reads the globals tau, pde0, pdk0 and q, and writes dpde2 and dpdk2. It then adds them to
    ''' pde0 and pdk0, so each further call applies the correction again on top of the previous
    ''' result.
    ''' </summary>
    Public Sub aberracja()
        ' poprawki do nutacji z uwagi na aberrację
        Dim i As Integer
        Dim td(36), RA, xRA, xKK, xKD, xe, xk, xd, xl1, xh, xu, xc, xos As Double
        Dim sig1, sigk, sigaRA As Double
        Dim ciad(36), sciad(36), sciod(36), ciod(36), scios(36), cios(36) As Double
        xc = 17314463350.0#
        ' Each base angle is linear in tau; td below combines them into 36 arguments. Index 0 of
        ' every array is never used.
        xe = 3.1761467 + 1021.3285546 * tau
        xk = 1.7534703 + 628.3075849 * tau
        xd = 6.2034809 + 334.0612431 * tau
        xl1 = 0.5995465 + 52.9690965 * tau
        xh = 0.8740168 + 21.3299095 * tau
        xu = 5.4812939 + 7.4781599 * tau
        xos = 5.3118863 + 3.8133036 * tau
        xRA = 3.8103444 + 8399.6847337 * tau
        xKD = 5.1984667 + 7771.3771486 * tau
        xKK = 2.3555559 + 8328.6914289 * tau
        RA = 1.6279052 + 8433.4661601 * tau
        td(1) = xk : td(2) = 2.0# * xk : td(3) = xl1 : td(4) = xRA
        td(5) = 3.0# * xk : td(6) = xh : td(7) = RA : td(8) = xRA + xKK
        td(9) = 2.0# * xl1 : td(10) = 2.0# * xk - xl1
        td(11) = 3.0# * xk - 8.0# * xd + 3.0# * xl1
        td(12) = 5.0# * xk - 8.0# * xd + 3.0# * xl1 : td(13) = 2.0# * xe - xk
        td(14) = xe : td(15) = xu : td(16) = xk - 2.0# * xl1 : td(17) = xos
        td(18) = xk + xl1 : td(19) = 2.0# * xe - 2.0# * xk : td(20) = xk - xl1
        td(21) = 4.0# * xk : td(22) = 3.0# * xk - 2.0# * xl1 : td(23) = xe - 2.0# * xk
        td(24) = 2.0# * xe - 3.0# * xk : td(25) = 2.0# * xh : td(26) = 2.0# * xe - 4.0# * xk
        td(27) = 3.0# * xk - 2.0# * xd : td(28) = xRA + 2.0# * xKD - xKK
        td(29) = 8.0# * xe - 12.0# * xk
        td(30) = 8.0# * xe - 14.0# * xk
        td(31) = 2.0# * xd : td(32) = 3.0# * xe - 4.0# * xk
        td(33) = 2.0# * xk - 2.0# * xl1 : td(34) = 3.0# * xe - 3.0# * xk
        td(35) = 2.0# * xk - 2.0# * xd : td(36) = xRA - 2.0# * xKD
        ' Six amplitude tables, one entry per argument, some of them themselves linear in tau. An
        ' entry of 0 drops that term from its sum.
        ciad(1) = -1719914.0# - 2.0# * tau : ciad(2) = 6434.0# + 141.0# * tau
        ciad(3) = 715.0# : ciad(4) = 715.0# : ciad(5) = 486.0# - 5.0# * tau
        ciad(6) = 159.0# : ciad(7) = 0.0 : ciad(8) = 39.0 : ciad(9) = 33.0
        ciad(10) = 31.0 : ciad(11) = 8.0 : ciad(12) = 8.0 : ciad(13) = 21.0
        ciad(14) = -19.0 : ciad(15) = 17.0 : ciad(16) = 16.0 : ciad(17) = 16.0
        ciad(18) = 11.0 : ciad(19) = 0.0 : ciad(20) = -11.0 : ciad(21) = -7.0
        ciad(22) = -10.0 : ciad(23) = -9.0 : ciad(24) = -9.0 : ciad(25) = 0.0
        ciad(26) = 0.0 : ciad(27) = 8.0 : ciad(28) = 8.0 : ciad(29) = -4.0
        ciad(30) = -4.0 : ciad(31) = -6.0 : ciad(32) = -1.0 : ciad(33) = 4.0
        ciad(34) = 0.0 : ciad(35) = 5.0 : ciad(36) = 5.0


        cios(1) = -25.0 : cios(2) = 28007.0 - 107.0 * tau : cios(3) = 0.0
        cios(4) = 0.0 : cios(5) = -236.0 - 4.0 * tau : cios(6) = 0.0
        cios(7) = 0.0 : cios(8) = 0.0 : cios(9) = -10.0 : cios(10) = 1.0
        cios(11) = -28.0 : cios(12) = -28.0 : cios(13) = 0.0 : cios(14) = 0.0
        cios(15) = 0.0 : cios(16) = 0.0 : cios(17) = 0.0 : cios(18) = -1.0
        cios(19) = -11.0 : cios(20) = -2.0 : cios(21) = -8.0 : cios(22) = 0.0
        cios(23) = 0.0 : cios(24) = 0.0 : cios(25) = -9.0 : cios(26) = -9.0
        cios(27) = 0.0 : cios(28) = 0.0 : cios(29) = -7.0 : cios(30) = -7.0
        cios(31) = -5.0 : cios(32) = -1.0 : cios(33) = -6.0 : cios(34) = -7.0
        cios(35) = -5.0 : cios(36) = 0.0

        sciad(1) = 25.0 - 13.0 * tau : sciad(2) = 25697.0 - 95.0 * tau : sciad(3) = 6.0
        sciad(4) = 0.0 : sciad(5) = -216.0 - 4.0 * tau : sciad(6) = 2.0 : sciad(7) = 0.0
        sciad(8) = 0.0 : sciad(9) = -9.0 : sciad(10) = 1.0 : sciad(11) = 25.0
        sciad(12) = -25.0 : sciad(13) = 0.0 : sciad(14) = 0.0 : sciad(15) = 0.0
        sciad(16) = 0.0 : sciad(17) = 1.0 : sciad(18) = -1.0 : sciad(19) = -10.0
        sciad(20) = -2.0 : sciad(21) = -8.0 : sciad(22) = 0.0 : sciad(23) = 0.0
        sciad(24) = 0.0 : sciad(25) = -8.0 : sciad(26) = 8.0 : sciad(27) = 0.0
        sciad(28) = 0.0 : sciad(29) = -6.0 : sciad(30) = 6.0 : sciad(31) = -4.0
        sciad(32) = -2.0 : sciad(33) = -5.0 : sciad(34) = -6.0 : sciad(35) = -4.0
        sciad(36) = 0.0

        sciod(1) = 1578089.0 + 156.0 * tau : sciod(2) = -5904.0 - 130.0 * tau
        sciod(3) = -657.0 : sciod(4) = -656.0 : sciod(5) = -446.0 + 5.0 * tau
        sciod(6) = -147.0 : sciod(7) = 26.0 : sciod(8) = -36.0 : sciod(9) = -30.0
        sciod(10) = -28.0 : sciod(11) = 8.0 : sciod(12) = -8.0 : sciod(13) = -19.0
        sciod(14) = 17.0 : sciod(15) = -16.0 : sciod(16) = 15.0 : sciod(17) = -15.0
        sciod(18) = -10.0 : sciod(19) = 0.0 : sciod(20) = 9.0 : sciod(21) = 6.0
        sciod(22) = 9.0 : sciod(23) = -9.0 : sciod(24) = -8.0 : sciod(25) = 0.0
        sciod(26) = 0.0 : sciod(27) = -8.0 : sciod(28) = -7.0 : sciod(29) = 4.0
        sciod(30) = -4.0 : sciod(31) = 5.0 : sciod(32) = -7.0 : sciod(33) = -4.0
        sciod(34) = 0.0 : sciod(35) = -5.0 : sciod(36) = -5.0

        scios(1) = 10.0 + 32.0 * tau : scios(2) = 11141.0 - 48.0 * tau : scios(3) = -15.0
        scios(4) = 0.0 : scios(5) = -94.0 : scios(6) = -6.0 : scios(7) = 0.0 : scios(8) = 0.0
        scios(9) = -5.0 : scios(10) = 0.0 : scios(11) = 11.0 : scios(12) = -11.0
        scios(13) = 0.0 : scios(14) = 0.0 : scios(15) = 0.0 : scios(16) = 1.0 : scios(17) = -3.0
        scios(18) = -1.0 : scios(19) = -4.0 : scios(20) = -1.0 : scios(21) = -3.0
        scios(22) = 0.0 : scios(23) = 0.0 : scios(24) = 0.0 : scios(25) = -3.0 : scios(26) = 3.0
        scios(27) = 0.0 : scios(28) = 0.0 : scios(29) = -3.0 : scios(30) = 3.0
        scios(31) = -2.0 : scios(32) = 1.0 : scios(33) = -2.0 : scios(34) = -3.0
        scios(35) = -2.0 : scios(36) = 0.0

        ciod(1) = 684185.0 - 358.0 * tau : ciod(2) = -2559.0 - 55.0 * tau
        ciod(3) = -282.0 : ciod(4) = -285.0 : ciod(5) = -193.0 : ciod(6) = -61.0
        ciod(7) = -59.0 : ciod(8) = -16.0 : ciod(9) = -13.0 : ciod(10) = -12.0
        ciod(11) = 3.0 : ciod(12) = -3.0 : ciod(13) = -8.0 : ciod(14) = 8.0
        ciod(15) = -7.0 : ciod(16) = 7.0 : ciod(17) = -6.0 : ciod(18) = -5.0
        ciod(19) = 0.0 : ciod(20) = 4.0 : ciod(21) = 3.0 : ciod(22) = 4.0
        ciod(23) = -4.0 : ciod(24) = -4.0 : ciod(25) = 0.0 : ciod(26) = 0.0
        ciod(27) = -3.0 : ciod(28) = -3.0 : ciod(29) = 2.0 : ciod(30) = -2.0
        ciod(31) = 2.0 : ciod(32) = -4.0 : ciod(33) = -2.0 : ciod(34) = 0.0
        ciod(35) = -2.0 : ciod(36) = -2.0

        sig1 = 0.0 : sigk = 0.0 : sigaRA = 0.0

        ' Each sum pairs one sine table with one cosine table: sig1 uses ciad/cios, sigk uses
        ' sciad/sciod, sigaRA uses scios/ciod.
        For i = 1 To 36
            sig1 = sig1 + ciad(i) * Sin(td(i)) + cios(i) * Cos(td(i))
            sigk = sigk + sciad(i) * Sin(td(i)) + sciod(i) * Cos(td(i))
            sigaRA = sigaRA + scios(i) * Sin(td(i)) + ciod(i) * Cos(td(i))
        Next

        ' pde0*q and pdk0*q are the angles passed to Sin and Cos; dividing by q afterwards puts
        ' the correction back in the units of pde0. The division by Cos(pdk0*q) grows without
        ' bound as that cosine nears zero.
        dpde2 = (sigk * Cos(pde0 * q) - sig1 * Sin(pde0 * q)) / (xc * Cos(pdk0 * q))
        dpde2 = dpde2 / q
        ' This correction uses all three sums and also the pde0 angle, so it must be computed
        ' before pde0 changes.
        dpdk2 = -((sig1 * Cos(pde0 * q) + sigk * Sin(pde0 * q)) * Sin(pdk0 * q) - sigaRA * Cos(pdk0 * q)) / xc
        dpdk2 = dpdk2 / q
        ' Both corrections were derived from the old pde0 and pdk0; only now are the stored values
        ' moved.
        pde0 = pde0 + dpde2
        pdk0 = pdk0 + dpdk2
    End Sub

    ''' <summary>
    ''' Propagates one overflow in counter par: c equal to exactly 60 becomes 0 and b grows by one,
    ''' and so on up the chain. A c above 60 is left untouched, and each level carries at most once
    ''' per call.
    ''' </summary>
    Public Sub acd30(ByVal par As Short)
        If c(par) = 60 Then
            c(par) = 0
            b(par) = b(par) + 1
            If b(par) = 60 Then
                b(par) = 0
                a(par) = a(par) + 1
                ' a wraps at 30 and da cycles through 1..12: da=11 gives 11+1-12*0=12, da=12 gives
                ' 12+1-12*1=1, and da=0 becomes 1.
                If a(par) = 30 Then
                    a(par) = 0
                    da(par) = da(par) + 1 - 12 * Int(da(par) / 12)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same carry chain as acd30, but a wraps from 360 to 0 and nothing above a changes.
    ''' </summary>
    Public Sub acd360(ByVal par As Short)
        If c(par) = 60 Then
            c(par) = 0
            b(par) = b(par) + 1
            If b(par) = 60 Then
                b(par) = 0
                a(par) = a(par) + 1
                If a(par) = 360 Then
                    a(par) = 0
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws onto graph and relies on many module globals. The header reads sc before the day loop
    ''' overwrites it. unic is forced to 1 for the run and set to uniw only when the loop finishes.
    ''' </summary>
    Public Sub agnihotra(ByVal graph As Drawing.Graphics)
        Dim byMom, f1w, f0w, f1z, f0z, g1w, g0w, g1z, g0z As Integer
        Dim dni$, msc$, nr$

        dni = "poniedziałekwtorek      środa       czwartek    piątek      sobota      niedziela   "
        msc = "   styczeń         luty         marzec       kwiecień         maj        czerwiec       lipiec       sierpień      wrzesień     " + _
               "październik    listopad      grudzień    ______________"
        nr = " 2173042566981"
        ' Counting starts at day 1 of month 1; d is compared with wd at each month switch. The
        ' incoming sc is kept in scpam.
        byMom = 0 : unic = 1 : lh = lm / 15 : m = 1 : d = 1 : g = 0 : f = 0 : skd = 0 : wd = 31
        g0w = 100 : g0z = 100 : zmiana = "n"
        SprawdzStrefe(1)
        scpam = sc : AktForm = 1 : tabele = 1
        hName("Arial")
        hSize(14)
        If aw = "9" Then   ' Agnihotra
            ' A True comparison is -1 in VB arithmetic, so when orient And Not drukuj is True the
            ' column is 38+46=84, otherwise 38.
            hlocate(1, 38 - 46 * (orient And Not drukuj))
            poziomLogo = 0.25 : wstawLogo(graph)
            hprint("Agnihotra " + Str(y), graph)
            hSize(9)
        Else
            hlocate(1, 26 - 46 * (orient And Not drukuj))
            poziomLogo = 0.25 : wstawLogo(graph)
            ' planetyy is read in 7-character slots; slot bw starts at 7*bw-6.
            hprint(Trim(Mid(planetyy, 7 * CByte(bw) - 6, 7)) + Str(y) + "  -  wschody i zachody", graph)
            fontStyl = 0
            hSize(9)
        End If
        hlocate(1, 1) : hprint(mt, graph) : hlocate(3.5, 1)
        ' ng is read in two-character slots, slot n starting at 2n+1. A magnitude of 100 or more
        ' has no slot and is printed as plain text.
        If Abs(l1m) < 100 Then
            ad = Mid(ng, 2 * l1m + 1, 2)
        Else
            ad = Trim(l1m.ToString)
        End If
        hprint(ad, graph)

        hSize(10) : hlocate(wiersz, 2.9) : hprint("°", graph) : hSize(9)
        hlocate(wiersz, 3.7) : hprint(Mid(ng, 2 * l2m + 1, 2) + "'", graph)
        hlocate(wiersz, 6.3) : hprint(dg, graph)
        hlocate(wiersz, 8.6) : hprint(Mid(ng, 2 * b1m + 1, 2), graph)
        hSize(10) : hlocate(wiersz, 10.5) : hprint("°", graph) : hSize(9)
        hlocate(wiersz, 11.3) : hprint(Mid(ng, 2 * b2m + 1, 2) + "'", graph) : hlocate(wiersz, 13.9) : hprint(sg, graph)
        hlocate(1, 79 - 89 * (orient And Not drukuj))
        ' The label is chosen in order. "m" means local time, true or mean by cmp. A positive
        ' tetka means official zone time. An integral sc picks a 19-character name from czs, or
        ' from czsd when negative. Any other sc is printed as a zone value.
        If sc = "m" Then   ' czas miejscowy
            hprint("czas miejscowy", graph) : hlocate(3.5, 79 - 89 * (orient And Not drukuj))
            If cmp Then
                hprint("prawdziwy", graph)
            Else
                hprint("średni", graph)
            End If
        ElseIf Val(tetka) > 0 Then   ' czas strefowy
            hprint("czas urzędowy", graph)
            If uniw = 0 Then    ' efemeryda
                hlocate(3.5, 79 - 89 * (orient And Not drukuj)) : hprint("efemerydalny", graph)
            ElseIf aw = "15" Then
                hlocate(3.5, 79 - 89 * (orient And Not drukuj)) : hprint("z refrakcją atm.", graph)
            End If

        ElseIf Int(Val(sc)) = Val(sc) Or Val(sc) = 0 Then
            hlocate(1, 81 + 6 * (uniw = 0)) : hprint("czas", graph) : If uniw = 0 Then hprint("efemeryd", graph)
            hlocate(3.5, 75) : If Val(sc) >= 0 Then hprint(Trim(Mid(czs, 19 * CByte(sc) + 1, 19)), graph) _
                   Else hprint(Trim(Mid(czsd, 19 * CShort(Math.Abs(Val(sc))) - 18, 19)), graph)
        Else
            hlocate(1, 77)
            hprint("strefa czasowa " + sc, graph)
            If uniw = 0 Then    ' efemeryda
                hlocate(3.5, 77 - 89 * (orient And Not drukuj)) : hprint("czas efemeryd", graph)
            End If
        End If
        Ow = 6.5 : hlocate(Ow, 1) : hName("Arial")
        ' dni holds 12-character day names and nr holds 2-character column positions read with
        ' Val.
        For i As Byte = 1 To 7
            hlocate(Ow + 1, Val(Mid(nr, 2 * i - 1, 2)))
            hprint(Trim(Mid(dni, 12 * i - 11, 12)), graph)
        Next i
        Ow = Ow + 4

        ' wydruk poziomych linii lub kratki
        hline(0, 5.5 * Ow, 280, 5.5 * Ow, graph)
        hline(350, 5.5 * Ow, 630, 5.5 * Ow, graph)

        hlocate(Ow - 0.4, 41) : hSize(8) : fontStyl = 1 : kredka(9)
        hprint(Mid(msc, 14 * m - 13, 14), graph)
        kredka(16) : fontStyl = 0
        Do
            ' sc is reset to "0" on every day because godzplan reads it.
            g = 0 : f = 0 : skd = 0 : sc = "0"   ' Takie ustawienia parametrów godzplan
            ' powodują, że nie będzie liczony tryb przestępny ani
            ' żadne przesunięcia czasu za każdym razem (działanie trochę
            ' wolniejsze, ale bardziej oszczędne dla RAM)
            ' Jeszcze stosowane ustawienie trybu liczenia na podst.wsp.geogr.
            godzplan(graph)
            ' Either flag ends the table at once and reloads menu 1, leaving unic at 1.
            If gFlag = 0 Then
                wczytajMenu(1) : Exit Sub
            ElseIf ha90 Then
                wczytajMenu(1) : Exit Sub
            End If

            ' byMom marks a month's first printed row. The row goes down 2.2, or 1.4 when dt is 0
            ' or above 4, since the True term is -1.
            If byMom = 0 Then
                Ow = Ow + 2.2 + 0.8 * (dt > 4 Or dt = 0) : hlocate(Ow, kolumna) : byMom = 1
            End If
            For j As Byte = 0 To 1
                If j = 0 Then
                    ' Column base is 13*(dt-1). For dt=0 the -91*(True) term adds 91, giving
                    ' 1-13+91=79, the same column dt=7 would get. Single-digit days shift right by
                    ' 0.5.
                    fontStyl = 1 : kredka(9) : hlocate(Ow, 1 - 0.5 * (d < 10) + 13 * (dt - 1) - 91 * (dt = 0))
                    hprint(Trim(d.ToString), graph) : kredka(16) : fontStyl = 0
                    hlocate(Ow, 3.5 + 13 * (dt - 1) - 91 * (dt = 0))

                    ' An hour in 0..23 prints at once and resets the holder g0w to 100. An
                    ' out-of-range hour is reduced into 0..23 (25 gives 1, -1 gives -1+24=23) and
                    ' held in g0w/f0w. It is printed in the cell of the next day whose hour is
                    ' also out of range.
                    If gw < 24 And gw >= 0 Then
                        hprint(Mid(ng, 2 * gw + 1, 2) + ":" + Mid(ng, 2 * fw + 1, 2), graph) : g0w = 100
                    ElseIf g0w <> 100 Then
                        hprint(Mid(ng, 2 * g0w + 1, 2) + ":" + Mid(ng, 2 * f0w + 1, 2), graph)
                        g0w = gw - 24 * Int(gw / 24) : f0w = fw
                    ElseIf g0w = 100 And gw - g1w > 12 Then
                        f = (60 * (gw - 24 * Int(gw / 24)) + fw + 60 * (g1w - 24 * Int(g1w / 24)) + f1w) / 2
                        g = 0 : skd = 0 : badf()
                        g0w = gw - 24 * Int(gw / 24) : f0w = fw
                        hprint(Mid(ng, 2 * g + 1, 2) + ":" + Mid(ng, 2 * f + 1, 2), graph)
                    Else
                        g0w = gw - 24 * Int(gw / 24) : f0w = fw
                    End If
                Else
                    ' Set times follow the same holding and averaging rules, using g0z/f0z and
                    ' g1z/f1z.
                    hlocate(Ow, 8.3 + 13 * (dt - 1) - 91 * (dt = 0))
                    If gz < 24 And gz >= 0 Then
                        hprint(Mid(ng, 2 * gz + 1, 2) + ":" + Mid(ng, 2 * fz + 1, 2), graph) : g0z = 100
                    ElseIf g0z <> 100 Then
                        hprint(Mid(ng, 2 * g0z + 1, 2) + ":" + Mid(ng, 2 * f0z + 1, 2), graph)
                        g0z = gz - 24 * Int(gz / 24) : f0z = fz
                    ElseIf g0z = 100 And gz - g1z > 12 Then
                        f = (60 * (gz - 24 * Int(gz / 24)) + fz + 60 * (g1z - 24 * Int(g1z / 24)) + f1z) / 2
                        g = 0 : badf()
                        g0z = gz - 24 * Int(gz / 24) : f0z = fz
                        hprint(Mid(ng, 2 * g + 1, 2) + ":" + Mid(ng, 2 * f + 1, 2), graph)
                    Else
                        g0z = gz - 24 * Int(gz / 24) : f0z = fz
                    End If
                End If
            Next j

            ' Today's unreduced times are kept for tomorrow's jump test.
            g1w = gw : f1w = fw : g1z = gz : f1z = fz

            d = d + 1
            If d > wd Then
                m = m + 1 : verdat()

                ' In landscape screen mode, July opens a second panel. graph is translated by
                ' 635*skalaX and -418*skalaY, the offsets are kept in bmtx/bmty, trans records the
                ' shift, and the weekday headers are redrawn at row 82.5.
                If m = 7 And (orient And Not drukuj) Then
                    hline(0, 5.5 * (Ow + 2), 630, 5.5 * (Ow + 2), graph)
                    Ow = 86.5
                    '   Translation CX, CY                    Transformacja
                    'issue the translation command to the printer object
                    graph.TranslateTransform(635 * skalaX, -418 * skalaY)
                    bmtx = 635 * skalaX : bmty = -418 * skalaY
                    trans = True     ' translacja wydruku

                    Ow = 82.5
                    For i As Byte = 1 To 7
                        hlocate(Ow + 1, Val(Mid(nr, 2 * i - 1, 2)))
                        hprint(Trim(Mid(dni, 12 * i - 11, 12)), graph)
                    Next i
                    Ow = Ow + 4
                Else
                    ' The row step is 2.8, or 2.0 when dt is 1..3 or m is 13.
                    Ow = Ow + 2.8 + 0.8 * (dt > 0 And dt < 4 Or m = 13)
                End If
                ' Past December a single full-width rule closes the table.
                If m < 13 Then
                    hline(0, 5.5 * Ow, 280, 5.5 * Ow, graph) : hline(350, 5.5 * Ow, 630, 5.5 * Ow, graph)
                Else
                    hline(0, 5.5 * Ow, 630, 5.5 * Ow, graph)
                End If

                ' The month name sits at column 41, moved to 42 for February, May and July and to
                ' 40.5 for October. m>12 leaves the loop before printing, so msc slot 13 is never
                ' shown.
                hlocate(Ow - 0.3, 41 - (m = 2 Or m = 5 Or m = 7) + 0.5 * (m = 10))
                If m > 12 Then Exit Do
                fontStyl = 1 : kredka(9)
                hprint(Mid(msc, 14 * m - 13, 14), graph) : kredka(16) : fontStyl = 0
                d = 1 : byMom = 0
            ElseIf dt = 0 Then
                Ow = Ow + 2 : hlocate(Ow, kolumna)
            End If
        Loop
        ' The closing line is printed below the last rule, and unic takes uniw again.
        hName("Arial") : hSize(6.5) : Ow = Ow + 1.5 : hlocate(Ow, 1) : hprint(copy, graph)
        unic = uniw
    End Sub

End Module

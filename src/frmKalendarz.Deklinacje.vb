' Finds, for month Deklar.mp of year Deklar.yp, two alternating events that repeat every
' 27.321582241 days, and marks the days that lie between them. obliczDeklinacje steps a cycle
' counter forward from the starting year. For each event it builds a Julian day from mean angles
' plus a periodic correction and converts it with datakal(5). For events in the target month it
' stores day, g and f in Deklar.tabDek and appends a timed entry to the per-day tables TABKDRUK,
' TABKDATA and TABKRODZ, then fills Deklar.tabSadD for the in-between days. oblczas separately
' wraps a minute count into one day and builds the hh:mm text in Deklar.wyraz.
Partial Public Class frmKalendarz
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Counts the events recorded on each day of the target month, indexed 1 to 31, with slot 0
    ''' never touched; obliczDeklinacje resets it at the start and adds one per recorded event.
    ''' </summary>
    Dim tabdekD(31) As Byte

    Private Sub obliczDeklinacje()
        Dim ij, ikk As Integer
        ' tv counts 27.32-day cycles from the start of 2000 and is floored below, so the search
        ' starts at or just before the year; Deklar.y = 2024 gives 23.97 × 13.3686 ≈ 320.44,
        ' floored to 320.
        Dim tv As Single = (Deklar.y - 2000.03) * 13.3686                 'TV-100xCZAS NR JULIAN.(4 STYCZNIA 2000 roku=xTV=0)
        Dim eps As Double
        tv = Int(tv)
        Dim kiedy As Short
        ikk = 0
        ' Rows 1 and 3 of tabDek take the first and second ij = 1 events of the month, rows 2 and
        ' 4 the first and second ij = 2 events; columns 1 to 3 are day, g and f, and a day of 0
        ' means none was found, which the marking after the loop relies on.
        For ij = 1 To 3
            Deklar.tabDek(1, ij) = 0 : Deklar.tabDek(2, ij) = 0 : Deklar.tabDek(3, ij) = 0 : Deklar.tabDek(4, ij) = 0
        Next ij
        For ij = 1 To 31
            tabdekD(ij) = 0 : Deklar.tabSadD(ij) = False
        Next ij
        ' Nothing in this loop sets Deklar.y directly, so it ends only when the calls below move
        ' Deklar.y past Deklar.yp as tv advances.
        Do While Deklar.y <= Deklar.yp
            ' Since 1336.86 is 100 × 13.3686, TV1 is roughly centuries since 2000 (tv = 320 gives
            ' about 0.239); it feeds only the small squared and cubed terms.
            Dim TV1 As Double = tv / 1336.86
                'TV1-100xLICZBA TYSIĘCY DNI JULIANSKICH OD 1 STYCZNIA 2000 r.
            For ij = 1 To 2
                ' A True comparison converts to -1 and False to 0, so -152.2029 * (ij = 2) adds
                ' 152.2029 only for ij = 2, and - (345.6676 * (ij = 1)) adds 345.6676 only for ij
                ' = 1; every angle below picks its starting value the same way.
                Dim M As Double = (-152.2029 * (ij = 2)) - (345.6676 * (ij = 1)) + (333.0705546 * tv) - (0.0004025 * TV1 * TV1) + (0.00000011 * TV1 * TV1 * TV1)
                'M-ŚREDNIA ANOMALIA SŁOŃCA
                M = M - (360 * Int(M / 360))
                ' E multiplies every correction term that contains Mk.
                Dim E As Double = (1 - (0.002516 * TV1)) - (0.0000074 * TV1 * TV1) : Dim Mk As Double = (-14.8591 * (ij = 2)) - (1.3951 * (ij = 1)) + (26.9281592 * tv) - (0.0000544 * TV1 * TV1) - (0.0000001 * TV1 * TV1 * TV1)
                ' Int floors, so negative angles wrap too: -10 becomes -10 - 360 × (-1) = 350,
                ' keeping each angle in 0 to 360.
                Mk = Mk - (360 * Int(Mk / 360))
                'Mk-ŚREDNIA ANOMALIA KSIĘŻYCA
                Dim Msz As Double = (-4.6881 * (ij = 2)) - (186.21 * (ij = 1)) + (356.9562795 * tv) + (0.0103126 * TV1 * TV1) + (0.00001251 * TV1 * TV1 * TV1)
                Msz = Msz - (360 * Int(Msz / 360))
                ' Msz-ŚREDNIA ANOMALIA SZEROKOŚĆ
                Dim F As Double = (-325.8867 * (ij = 2)) - (145.1633 * (ij = 1)) + (1.4467806 * tv) - (0.0020708 * TV1 * TV1) - (0.00000215 * TV1 * TV1 * TV1)
                F = F - (360 * Int(F / 360))
                'F-ŚREDNIA ODLEGŁOŚĆ DŁUGOŚĆ KSIĘŻYCA OD WĘŻŁA 
                Deklar.jde = -2451562.5897 * (ij = 2) - 2451548.9289 * (ij = 1) + 27.321582241 * tv + 0.000100695 * TV1 * TV1 - 0.000000141 * TV1 * TV1 * TV1
                '-JULIAN DAY OD EPOKI 0,0 stycznia 4713 r.p.n.e.
                If ij = 2 Then
                    ' The two correction series share their angle arguments but differ in signs
                    ' and several coefficients; each is a sum of periodic terms split over two
                    ' statements only for length.
                    eps = 0.8975 * Math.Cos(F * Deklar.q) - 0.4726 * Math.Sin(Msz * Deklar.q) - 0.103 * Math.Sin(2 * F * Deklar.q) - 0.0976 * Math.Sin((2 * M - Msz) * Deklar.q) - 0.0462 * Math.Cos((Msz - F) * Deklar.q) - 0.0461 * Math.Cos((Msz + F) * Deklar.q) - 0.0438 * Math.Sin(2 * M * Deklar.q) + 0.0162 * E * Math.Sin(Mk * Deklar.q) - 0.0157 * Math.Cos(3 * F * Deklar.q) + 0.0145 * Math.Sin((Msz + 2 * F) * Deklar.q) + 0.0136 * Math.Cos((2 * M - F) * Deklar.q) - 0.0095 * Math.Cos((2 * M - Msz - F) * Deklar.q) - 0.0091 * Math.Cos((2 * M - Msz + F) * Deklar.q) - 0.0089 * Math.Cos((2 * M + F) * Deklar.q) + 0.0075 * Math.Sin(2 * Msz * Deklar.q) - 0.0068 * Math.Sin((Msz - 2 * F) * Deklar.q) + 0.0061 * Math.Cos((2 * Msz - F) * Deklar.q) - 0.0047 * Math.Sin((Msz + 3 * F) * Deklar.q) - 0.0043 * E * Math.Sin((2 * M - Mk - Msz) * Deklar.q) - 0.004 * Math.Cos((Msz - 2 * F) * Deklar.q) - 0.0037 * Math.Sin(2 * (M - Msz) * Deklar.q) + 0.0031 * Math.Sin(F * Deklar.q)
                    eps = eps + 0.003 * Math.Sin((2 * M + Msz) * Deklar.q) - 0.0029 * Math.Cos((Msz + 2 * F) * Deklar.q) - 0.0029 * E * Math.Sin((2 * M - Mk) * Deklar.q) - 0.0027 * Math.Sin((Msz + F) * Deklar.q) + 0.0024 * E * Math.Sin((Mk - Msz) * Deklar.q) - 0.0021 * Math.Sin((Msz - 3 * F) * Deklar.q) + 0.0019 * Math.Sin((2 * Msz + F) * Deklar.q) + 0.0018 * Math.Cos((2 * M - 2 * Msz - F) * Deklar.q) + 0.0018 * Math.Sin(3 * F * Deklar.q) + 0.0017 * Math.Cos((Msz + 3 * F) * Deklar.q) + 0.0017 * Math.Cos(2 * Msz * Deklar.q) - 0.0014 * Math.Cos((2 * M - Msz) * Deklar.q) + 0.0013 * Math.Cos((2 * M + Msz + F) * Deklar.q) + 0.0013 * Math.Cos(Msz * Deklar.q) + 0.0012 * Math.Sin((3 * Msz + F) * Deklar.q) + 0.0011 * Math.Sin((2 * M - Msz + F) * Deklar.q) - 0.0011 * Math.Cos(2 * (M - Msz) * Deklar.q) + 0.001 * Math.Cos((M + F) * Deklar.q) + 0.001 * E * Math.Sin((Mk + Msz) * Deklar.q) - 0.0009 * Math.Sin(2 * (M - F) * Deklar.q) + 0.0007 * Math.Cos((2 * Msz + F) * Deklar.q) - 0.0007 * Math.Cos((3 * Msz + F) * Deklar.q)
                ElseIf ij = 1 Then
                    eps = -0.8975 * Math.Cos(F * Deklar.q) - 0.4726 * Math.Sin(Msz * Deklar.q) - 0.103 * Math.Sin(2 * F * Deklar.q) - 0.0976 * Math.Sin((2 * M - Msz) * Deklar.q) + 0.0541 * Math.Cos((Msz - F) * Deklar.q) + 0.0516 * Math.Cos((Msz + F) * Deklar.q) - 0.0438 * Math.Sin(2 * M * Deklar.q) + 0.0112 * E * Math.Sin(Mk * Deklar.q) + 0.0157 * Math.Cos(3 * F * Deklar.q) + 0.0023 * Math.Sin((Msz + 2 * F) * Deklar.q) - 0.0136 * Math.Cos((2 * M - F) * Deklar.q) + 0.011 * Math.Cos((2 * M - Msz - F) * Deklar.q) + 0.0091 * Math.Cos((2 * M - Msz + F) * Deklar.q) + 0.0089 * Math.Cos((2 * M + F) * Deklar.q) + 0.0075 * Math.Sin(2 * Msz * Deklar.q) - 0.003 * Math.Sin((Msz - 2 * F) * Deklar.q) - 0.0061 * Math.Cos((2 * Msz - F) * Deklar.q) - 0.0047 * Math.Sin((Msz + 3 * F) * Deklar.q) - 0.0043 * E * Math.Sin((2 * M - Mk - Msz) * Deklar.q) + 0.004 * Math.Cos((Msz - 2 * F) * Deklar.q) - 0.0037 * Math.Sin(2 * (M - Msz) * Deklar.q) - 0.0031 * Math.Sin(F * Deklar.q)
                    eps = eps + 0.003 * Math.Sin((2 * M + Msz) * Deklar.q) + 0.0029 * Math.Cos((Msz + 2 * F) * Deklar.q) - 0.0029 * E * Math.Sin((2 * M - Mk) * Deklar.q) - 0.0027 * Math.Sin((Msz + F) * Deklar.q) + 0.0024 * E * Math.Sin((Mk - Msz) * Deklar.q) - 0.0021 * Math.Sin((Msz - 3 * F) * Deklar.q) - 0.0019 * Math.Sin((2 * Msz + F) * Deklar.q) - 0.0006 * Math.Cos((2 * M - 2 * Msz - F) * Deklar.q) - 0.0018 * Math.Sin(3 * F * Deklar.q) - 0.0017 * Math.Cos((Msz + 3 * F) * Deklar.q) + 0.0017 * Math.Cos(2 * Msz * Deklar.q) + 0.0014 * Math.Cos((2 * M - Msz) * Deklar.q) - 0.0013 * Math.Cos((2 * M + Msz + F) * Deklar.q) - 0.0013 * Math.Cos(Msz * Deklar.q) + 0.0012 * Math.Sin((3 * Msz + F) * Deklar.q) + 0.0011 * Math.Sin((2 * M - Msz + F) * Deklar.q) + 0.0011 * Math.Cos(2 * (M - Msz) * Deklar.q) + 0.001 * Math.Cos((M + F) * Deklar.q) + 0.001 * E * Math.Sin((Mk + Msz) * Deklar.q) - 0.0009 * Math.Sin(2 * (M - F) * Deklar.q) - 0.0007 * Math.Cos((2 * Msz + F) * Deklar.q) - 0.0007 * Math.Cos((3 * Msz + F) * Deklar.q)
                End If
                Deklar.jd = Deklar.jde + eps    'WYLICZNIE JULIAN DAY DLA EPS-WSPÓŁCZYNNIK POPRAWKI
                If Deklar.unic = 1 Then dete()
                ' After this call the code reads Deklar.y, m and d as the event's year, month and
                ' day, and g and f for its hh:mm text; dete() runs first only when Deklar.unic is
                ' 1.
                datakal(5)
                ' Events are recorded only in the target year; earlier cycles only advance tv.
                If Deklar.y = Deklar.yp Then
                    If ij = 2 Then
                        ' ikk keeps the month of the latest ij = 2 event of the target year for
                        ' the next pass's ij = 1 branch, and stays 0 until the first such event.
                        ikk = Deklar.m : Dim ikl As Short = Deklar.d
                        If ikk = Deklar.mp Then
                            ' In a single-line If every colon-separated statement after Then
                            ' belongs to Then and every one after Else to Else, so the whole
                            ' triple goes to row 2 if empty, otherwise to row 4; a third event in
                            ' the month would overwrite row 4.
                            If Deklar.tabDek(2, 1) = 0 Then Deklar.tabDek(2, 1) = Deklar.d : Deklar.tabDek(2, 2) = Deklar.g : Deklar.tabDek(2, 3) = Deklar.f Else Deklar.tabDek(4, 1) = Deklar.d : Deklar.tabDek(4, 2) = Deklar.g : Deklar.tabDek(4, 3) = Deklar.f
                            tabdekD(Deklar.d) = tabdekD(Deklar.d) + 1
                            ' Takes the first empty one of the day's 12 slots, marking it 'c' with
                            ' kind 12, while column 0 holds the slot count as text; with all 12
                            ' filled the event gets no slot, though tabDek and tabdekD still
                            ' record it.
                            For ks As Short = 1 To 12
                                If Deklar.TABKDRUK(Deklar.d, ks) = Nothing Then
                                    Deklar.TABKDRUK(Deklar.d, ks) = "c" : kiedy = CShort(Deklar.TABKDRUK(Deklar.d, 0)) : Deklar.TABKDRUK(Deklar.d, 0) = CStr(kiedy + 1) : Deklar.TABKDATA(Deklar.d, ks) = Mid(Deklar.ng, 2 * Deklar.g + 1, 2) + ":" + Mid(Deklar.ng, 2 * Deklar.f + 1, 2) : Deklar.TABKRODZ(Deklar.d, ks) = 12
                                    Exit For
                                End If
                            Next ks
                        End If
                    Else
                        ' Each of the three branches below records the ij = 1 event exactly when
                        ' its month equals Deklar.mp, into row 1 or, if that is taken, row 3, with
                        ' 'b' and kind 11; they differ only in how ikk routes to that test.
                        If Deklar.m = ikk Then
                            If ikk = Deklar.mp Then
                                If Deklar.tabDek(1, 1) = 0 Then Deklar.tabDek(1, 1) = Deklar.d : Deklar.tabDek(1, 2) = Deklar.g : Deklar.tabDek(1, 3) = Deklar.f Else Deklar.tabDek(3, 1) = Deklar.d : Deklar.tabDek(3, 2) = Deklar.g : Deklar.tabDek(3, 3) = Deklar.f
                                tabdekD(Deklar.d) = tabdekD(Deklar.d) + 1
                                For k1 As Short = 1 To 12
                                    If Deklar.TABKDRUK(Deklar.d, k1) = Nothing Then
                                        Deklar.TABKDRUK(Deklar.d, k1) = "b" : kiedy = CShort(Deklar.TABKDRUK(Deklar.d, 0)) : Deklar.TABKDRUK(Deklar.d, 0) = CStr(kiedy + 1) : Deklar.TABKDATA(Deklar.d, k1) = Mid(Deklar.ng, 2 * Deklar.g + 1, 2) + ":" + Mid(Deklar.ng, 2 * Deklar.f + 1, 2) : Deklar.TABKRODZ(Deklar.d, k1) = 11
                                        Exit For
                                    End If
                                Next k1
                            End If
                        ElseIf ikk = 0 Then
                            If Deklar.m = Deklar.mp Then
                                If Deklar.tabDek(1, 1) = 0 Then Deklar.tabDek(1, 1) = Deklar.d : Deklar.tabDek(1, 2) = Deklar.g : Deklar.tabDek(1, 3) = Deklar.f Else Deklar.tabDek(3, 1) = Deklar.d : Deklar.tabDek(3, 2) = Deklar.g : Deklar.tabDek(3, 3) = Deklar.f
                                tabdekD(Deklar.d) = tabdekD(Deklar.d) + 1
                                For k1 As Short = 1 To 12
                                    If Deklar.TABKDRUK(Deklar.d, k1) = Nothing Then
                                        Deklar.TABKDRUK(Deklar.d, k1) = "b" : kiedy = CShort(Deklar.TABKDRUK(Deklar.d, 0)) : Deklar.TABKDRUK(Deklar.d, 0) = CStr(kiedy + 1) : Deklar.TABKDATA(Deklar.d, k1) = Mid(Deklar.ng, 2 * Deklar.g + 1, 2) + ":" + Mid(Deklar.ng, 2 * Deklar.f + 1, 2) : Deklar.TABKRODZ(Deklar.d, k1) = 11
                                        Exit For
                                    End If
                                Next k1
                            End If
                        Else
                            If Deklar.m = Deklar.mp Then
                                If Deklar.tabDek(1, 1) = 0 Then Deklar.tabDek(1, 1) = Deklar.d : Deklar.tabDek(1, 2) = Deklar.g : Deklar.tabDek(1, 3) = Deklar.f Else Deklar.tabDek(3, 1) = Deklar.d : Deklar.tabDek(3, 2) = Deklar.g : Deklar.tabDek(3, 3) = Deklar.f
                                tabdekD(Deklar.d) = tabdekD(Deklar.d) + 1
                                For k1 As Short = 1 To 12
                                    If Deklar.TABKDRUK(Deklar.d, k1) = Nothing Then
                                        Deklar.TABKDRUK(Deklar.d, k1) = "b" : kiedy = CShort(Deklar.TABKDRUK(Deklar.d, 0)) : Deklar.TABKDRUK(Deklar.d, 0) = CStr(kiedy + 1) : Deklar.TABKDATA(Deklar.d, k1) = Mid(Deklar.ng, 2 * Deklar.g + 1, 2) + ":" + Mid(Deklar.ng, 2 * Deklar.f + 1, 2) : Deklar.TABKRODZ(Deklar.d, k1) = 11
                                        Exit For
                                    End If
                                Next k1
                            End If
                        End If
                    End If
                End If
            Next ij
            ' Adding 1 to tv moves both events 27.321582241 days later.
            tv = tv + 1
        Loop

        ' When the first ij = 2 day precedes the first ij = 1 day, the days strictly between are
        ' marked, so 5 and 18 mark days 6 to 17; a second ij = 2 event with no second ij = 1 event
        ' extends marking to Deklar.wd, provided Deklar.d left by the last conversion is not above
        ' Deklar.wd.
        If Deklar.tabDek(2, 1) < Deklar.tabDek(1, 1) Then
            For i9 As Integer = Deklar.tabDek(2, 1) + 1 To Deklar.tabDek(1, 1) - 1
                Deklar.tabSadD(i9) = 1
            Next i9
            If Deklar.tabDek(4, 1) > 0 And Deklar.d <= Deklar.wd And Deklar.tabDek(3, 1) = 0 Then
                For i10 As Integer = Deklar.tabDek(4, 1) + 1 To Deklar.wd
                    Deklar.tabSadD(i10) = 1
                Next i10
            End If
        Else
            ' Month and year are reset to the target and verdat() runs before Deklar.wd is read;
            ' days before the first ij = 1 event are marked, then those after the first ij = 2
            ' event up to the second ij = 1 event or to Deklar.wd, so 3, 16 and 30 mark days 1–2
            ' and 17–29, and a zero tabDek(1, 1) leaves the first loop empty.
            Deklar.m = Deklar.mp : Deklar.y = Deklar.yp : verdat()
            For ii2 As Integer = 1 To Deklar.tabDek(1, 1) - 1
                Deklar.tabSadD(ii2) = 1
            Next ii2
            If Deklar.tabDek(3, 1) = 0 Then
                For i12 As Integer = Deklar.tabDek(2, 1) + 1 To Deklar.wd
                    Deklar.tabSadD(i12) = 1
                Next i12
            Else
                For i12 As Integer = Deklar.tabDek(2, 1) + 1 To Deklar.tabDek(3, 1) - 1
                    Deklar.tabSadD(i12) = 1
                Next i12
            End If
        End If
    End Sub

    Private Sub oblczas()                               'oblicza czas 
        ' Wraps z1 into 0 to 1439 minutes, negatives included because Int floors: 1500 becomes 60,
        ' giving g = 1 and f = 0, and -30 becomes 1410, giving g = 23 and f = 30.
        Deklar.z1 = Deklar.z1 - Int(Deklar.z1 / 1440) * 1440
        Deklar.g = Int(Deklar.z1 / 60)
        Deklar.f = Deklar.z1 - 60 * Deklar.g
        ' badf, badg and badd run before the text is built, so any change they make shows in it;
        ' Deklar.ng is read as two-character fields with the field for n starting at character 2n
        ' + 1, the same pattern that fills TABKDATA above.
        badf() : badg() : badd() : Deklar.wyraz = Mid(Deklar.ng, 2 * Deklar.g + 1, 2) + ":" + Mid(Deklar.ng, 2 * Deklar.f + 1, 2)
    End Sub

End Class

' Computes positions of eight small bodies from orbital elements in an encoded random-access file,
' and derives ZD for one point. obliczPlanetoidy reads one element record per body for the nearest
' 10-day epoch and decodes it with odkodujPlanetoidy. It then solves Kepler's equation, subtracts
' body 0's position and corrects once for light-time. It precesses the result, converts it to
' ecliptic longitude and latitude, and writes into shared arrays such as pa, s, va, rekta and
' dekpla, temporarily changing the shared jd and tau before restoring them. obliczZD works from
' rekA, ygrekA, lc and bm, and odkodujMiasto reverses the same character shift for the city record
' in Miasta.
Partial Module Proced
    Public Sub obliczPlanetoidy()
        ' v0, w0, x0 hold body 0's position; prv, prw, prx are other bodies' positions minus it,
        ' while the ...P variables keep the unshifted ones.
        Dim rv(5) As Double, v0 As Double, w0 As Double, x0 As Double
        Dim prv As Double, prw As Double, prx As Double, nr As Integer, ip As Integer, jd1 As Long, jdp As Double, MM As Double, de As Double, rr As Double
        Dim jd_ As Double
        Dim i As Short, eps As Double, k As Double, n As Double
        Dim a2_ As Double, E_ As Double, i2_ As Double, w2_ As Double, N2_ As Double, M_ As Double
        Dim r_ As Double, ej As Double, alfa As Double, delta1 As Double, deltaz As Double
        ' One row per body 0 to 7; columns 1 to 6 hold the six parsed element fields, column 0 is
        ' not used, and rows for bodies not loaded stay zero.
        Dim tablPlanetoid(7, 6) As Double, z1 As Double, alfaz As Double
        nr = FreeFile()
        ' Records are 74 bytes, matching the 12+11+12+13+13+13 characters that odkodujPlanetoidy
        ' decodes per record.
        FileOpen(nr, System.Windows.Forms.Application.StartupPath & "\Planetki.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.[Shared], 74)
        ' The Finally closes the file even if a read or cast fails.
        Try
        ' Element sets are spaced every 10 days from JD 1720692.5; adding 0.5 before Int picks the
        ' nearest one and +1 makes record numbers 1-based. Example: jd = 1720692.5 + 1234 gives
        ' Int(123.9) + 1 = 124, and jdp below is 1720692.5 + 1230, so the epoch is within 5 days
        ' of jd.
        jd1 = Int((jd - 1720692.5) / 10 + 0.5) + 1
        FileGet(nr, objP, jd1)
        Planetki = CType(objP, PlanetkiInfo)
        jdp = 1720692.5 + 10 * (jd1 - 1)
        For ip = 0 To 7
            ' Bodies 0 and 7 are always loaded; 1 to 6 depend on the mode in horoskop and the wys
            ' flags. The propagation loop repeats this test in negated form, so it only uses rows
            ' filled here.
            If horoskop = "planetyTab" Or Left(horoskop, 10) = "planetoidy" Or horoskop = "retroPlanet" Or ip = 0 Or (ip = 1 And wysCer = True) Or ((ip = 2 Or ip = 3 Or ip = 4) And ((((lw = "r") And (bw = "*" Or bw = "")) Or horoskop = "tranzyty" Or horoskop = "tranzegar" Or Left(horoskop, 7) = "szukAsp") And wysPla = True Or horoskop = "tranzOkres" And wysTra = True)) Or (ip = 5 And wysChi = True And horoskop <> "pusty") Or (ip = 6 And wysEri = True) Or ip = 7 Then
                ' Each body has its own block of 91349 records, so body ip's record for this epoch
                ' lies jd1 records into block ip.
                FileGet(nr, objP, (91349 * ip) + jd1)
                Planetki = CType(objP, PlanetkiInfo)
                ' The key is the zero-based record number; decoding must run before the fields are
                ' parsed with Val.
                ckod = (91349 * ip) + jd1 - 1
                odkodujPlanetoidy()
                tablPlanetoid(ip, 1) = Val(Planetki.ass)
                tablPlanetoid(ip, 2) = Val(Planetki.es)
                tablPlanetoid(ip, 3) = Val(Planetki.iis)
                tablPlanetoid(ip, 4) = Val(Planetki.omds)
                tablPlanetoid(ip, 5) = Val(Planetki.omms)
                tablPlanetoid(ip, 6) = Val(Planetki.ems)
            End If
        Next ip
        Finally
            FileClose(nr)
        End Try
        ' Fixed obliquity in degrees, turned into radians by q, rotates the orbital frame to
        ' equatorial axes; the ecliptic conversion further down uses Deklar.eps instead.
        eps = 23.439291111111114
        eps = eps * q
        ' Gaussian gravitational constant, so n below is the mean daily motion in radians for a in
        ' astronomical units.
        k = 0.01720209895
        ' jd_ keeps the requested date because the light-time step overwrites the shared jd.
        jd_ = jd
        Call nutacja()
        Call epsylon()
        Dim u As Double, V As Double, w As Double, x As Double, y As Double
        Dim leg As Double
        For i = 0 To 7
            If horoskop = "planetyTab" Or Left(horoskop, 10) = "planetoidy" Or horoskop = "retroPlanet" OrElse Not (
                     i > 1 And i < 5 And Not ((((lw = "r") And (bw = "*" Or bw = "")) Or horoskop = "tranzyty" Or Left(horoskop, 7) = "szukAsp" Or horoskop = "tranzegar") And wysPla = True Or (horoskop = "tranzOkres" And wysTra = True)) Or
                     (i = 1 And wysCer = False) Or (i = 5 And (wysChi = False Or horoskop = "pusty")) Or (i = 6 And wysEri = False)) Then
                ' elp marks the light-time pass: 0 on the first propagation, 1 once jd has been
                ' moved back.
                elp = 0
                a2_ = tablPlanetoid(i, 1)
                ej = tablPlanetoid(i, 2)
                i2_ = tablPlanetoid(i, 3) * q
                N2_ = tablPlanetoid(i, 4) * q
                w2_ = tablPlanetoid(i, 5) * q
                M_ = tablPlanetoid(i, 6) * q
                n = k / (a2_ ^ 1.5)
                ' V, w, x and u, y, leg are the equatorial components of the unit vectors toward
                ' perihelion and 90 degrees ahead of it in the orbit plane, built from the
                ' perihelion argument, node, inclination and eps.
                V = Math.Cos(w2_) * Math.Cos(N2_) - Math.Sin(w2_) * Math.Sin(N2_) * Math.Cos(i2_)
                w = (Math.Cos(w2_) * Math.Sin(N2_) + Math.Sin(w2_) * Math.Cos(N2_) * Math.Cos(i2_)) * Math.Cos(eps) - Math.Sin(w2_) * Math.Sin(i2_) * Math.Sin(eps)
                x = (Math.Cos(w2_) * Math.Sin(N2_) + Math.Sin(w2_) * Math.Cos(N2_) * Math.Cos(i2_)) * Math.Sin(eps) + Math.Sin(w2_) * Math.Sin(i2_) * Math.Cos(eps)
                u = -Math.Sin(w2_) * Math.Cos(N2_) - Math.Cos(w2_) * Math.Sin(N2_) * Math.Cos(i2_)
                y = (-Math.Sin(w2_) * Math.Sin(N2_) + Math.Cos(w2_) * Math.Cos(N2_) * Math.Cos(i2_)) * Math.Cos(eps) - Math.Cos(w2_) * Math.Sin(i2_) * Math.Sin(eps)
                leg = (-Math.Sin(w2_) * Math.Sin(N2_) + Math.Cos(w2_) * Math.Cos(N2_) * Math.Cos(i2_)) * Math.Sin(eps) + Math.Cos(w2_) * Math.Sin(i2_) * Math.Cos(eps)
100:            '============= ciag dalszy
                ' Mean anomaly is advanced from the element epoch jdp; on the light-time pass jd
                ' is the earlier date, so the body is re-propagated from label 100.
                MM = M_ + n * (jd - jdp)
                E_ = MM
                ' Newton's method for E - e sin E = M, starting at E = M and looping through label
                ' 110 until the residual is under 1e-11 radians.
                de = E_ - ej * Math.Sin(E_) - MM
110:            E_ = E_ - (de / (1 - ej * Math.Cos(E_)))
                de = E_ - ej * Math.Sin(E_) - MM
                If (Math.Abs(de) > 0.00000000001) Then GoTo 110
                ' Body 0 is computed once at the requested jd and skips all output; its position
                ' becomes the origin for the rest, so it must come first in the loop.
                If (i = 0) Then
                    v0 = a2_ * V * (Math.Cos(E_) - ej) + a2_ * u * Math.Sqrt(1 - (ej * ej)) * Math.Sin(E_)
                    w0 = a2_ * w * (Math.Cos(E_) - ej) + a2_ * y * Math.Sqrt(1 - (ej * ej)) * Math.Sin(E_)
                    x0 = a2_ * x * (Math.Cos(E_) - ej) + a2_ * leg * Math.Sqrt(1 - (ej * ej)) * Math.Sin(E_)
                    GoTo 30
                End If
                Dim prvP As Double, prwP As Double, prxP As Double
                ' Position is a(cos E - e) times the perihelion vector plus a sqrt(1 - e^2) sin E
                ' times the second vector.
                prv = a2_ * V * (Math.Cos(E_) - ej) + a2_ * u * Math.Sqrt(1 - (ej * ej)) * Math.Sin(E_) - v0
                prw = a2_ * w * (Math.Cos(E_) - ej) + a2_ * y * Math.Sqrt(1 - (ej * ej)) * Math.Sin(E_) - w0
                prx = a2_ * x * (Math.Cos(E_) - ej) + a2_ * leg * Math.Sqrt(1 - (ej * ej)) * Math.Sin(E_) - x0
                prvP = a2_ * V * (Math.Cos(E_) - ej) + a2_ * u * Math.Sqrt(1 - (ej * ej)) * Math.Sin(E_)
                prwP = a2_ * w * (Math.Cos(E_) - ej) + a2_ * y * Math.Sqrt(1 - (ej * ej)) * Math.Sin(E_)
                prxP = a2_ * x * (Math.Cos(E_) - ej) + a2_ * leg * Math.Sqrt(1 - (ej * ej)) * Math.Sin(E_)
                ' Adding v0, w0, x0 back undoes the shift, so r_ is the distance from the orbit's
                ' own origin.
                r_ = Math.Sqrt((prv + v0) ^ 2 + (prw + w0) ^ 2 + (prx + x0) ^ 2)
                ' When helio is set only that distance is stored; light-time, angles and the other
                ' outputs are skipped.
                If (helio = True) Then
                    rpla(i) = r_
                    GoTo 30
                End If
                ' rr is the distance from body 0 and 0.0057755183 days per unit is the light
                ' travel time, e.g. rr = 2 gives tau about 0.01155 days. One extra pass runs at
                ' jd_ - tau, then control goes to label 120.
                rr = Math.Sqrt(prv ^ 2 + prw ^ 2 + prx ^ 2)
                tau = 0.0057755183 * rr
                jd = jd_ - tau
                If (elp <> 0) Then
                    GoTo 120
                Else
                    elp = 1
                    GoTo 100
                End If
120:            tau = (jd - 2451545.0F) / 36525.0F
                tn = tau
                jd = jd_
                alfa = (prw) / (prv)
                alfa = Math.Atan(alfa)
                ' Atan gives -pi/2 to pi/2 and CShort(True) is -1, so pi is added when prv < 0 and
                ' 2pi when still negative, giving 0 to 2pi. Example: prv = -1, prw = -1 gives pi/4
                ' + pi = 5pi/4; prv = 1, prw = -1 gives -pi/4 + 2pi = 7pi/4.
                alfa = alfa - pi * CShort(prv < 0)
                alfa = alfa - pi2 * CShort(alfa < 0)
                pde = alfa / q
                ' The alfaz, zet and deltaz series repeat the same steps on the unshifted
                ' position, relative to the orbit origin instead of body 0.
                alfaz = prwP / prvP
                alfaz = Math.Atan(alfaz)
                alfaz = alfaz - pi * CShort(prvP < 0)
                alfaz = alfaz - pi2 * CShort(alfaz < 0)
                delta1 = (prx) / (Math.Sqrt(prv ^ 2 + prw ^ 2))
                delta1 = Math.Atan(delta1)
                pdk = delta1 / q
                deltaz = prxP / (Math.Sqrt(prvP ^ 2 + prwP ^ 2))
                zet = Math.Atan(deltaz)
                deltaz = zet / q
                ' precMeeus supplies tau1, tau2 and tau3 in degrees; the lines below rotate right
                ' ascension and declination through them in the form of the standard equatorial
                ' precession, taking asin as atan(x / sqrt(1 - x^2)).
                Call precMeeus()
                pdk = Math.Cos(delta1) * Math.Cos(alfa + tau1 * q) * Math.Sin(tau3 * q) + Math.Sin(delta1) * Math.Cos(tau3 * q)
                pdk = pdk / Math.Sqrt(1.0 - pdk * pdk)
                pdk = Math.Atan(pdk) / q
                deltaz = Math.Cos(zet) * Math.Cos(alfaz + tau1 * q) * Math.Sin(tau3 * q) + Math.Sin(zet) * Math.Cos(tau3 * q)
                deltaz = deltaz / Math.Sqrt(1.0 - deltaz * deltaz)
                deltaz = Math.Atan(deltaz) / q
                pde = Math.Atan(Math.Cos(delta1) * Math.Sin(alfa + tau1 * q) / (Math.Cos(delta1) * Math.Cos(alfa + tau1 * q) * Math.Cos(tau3 * q) - Math.Sin(delta1) * Math.Sin(tau3 * q)))
                ' Adds 180 degrees when the denominator is negative so right ascension lands in
                ' the correct half circle before tau2 is added and the value wrapped to 0..360.
                pde = pde - pi * CShort(Math.Cos(delta1) * Math.Cos(alfa + tau1 * q) * Math.Cos(tau3 * q) - Math.Sin(delta1) * Math.Sin(tau3 * q) < 0)
                pde = pde / q + tau2
                pde = pde - 360.0F * Int(pde / 360.0F)
                ' At exact multiples of 90 degrees the tangent formula is unusable, so the value
                ' is copied; otherwise tan(lon) = tan(RA) cos(eps) + tan(dec) sin(eps) / cos(RA),
                ' with 180 added when cos(RA) < 0.
                If (pde = 90.0F * Int(pde / 90.0F)) Then
                    pa(i) = pde
                Else
                    pa(i) = Math.Tan(pde * q) * Math.Cos(Deklar.eps) + Math.Tan(pdk * q) * Math.Sin(Deklar.eps) / Math.Cos(pde * q)
                    pa(i) = Math.Atan(pa(i)) / q - 180 * CShort(Math.Cos(pde * q) < 0)
                End If
                pa(i) = pa(i) - 360.0F * Int(pa(i) / 360.0F)
                ' Same precession and longitude steps for the unshifted position, ending in alfaz.
                y1 = Math.Atan(Math.Cos(zet) * Math.Sin(alfaz + tau1 * q) / (Math.Cos(zet) * Math.Cos(alfaz + tau1 * q) * Math.Cos(tau3 * q) - Math.Sin(zet) * Math.Sin(tau3 * q)))
                y1 = y1 - pi * CShort(Math.Cos(zet) * Math.Cos(alfaz + tau1 * q) * Math.Cos(tau3 * q) - Math.Sin(zet) * Math.Sin(tau3 * q) < 0)
                y1 = y1 / q + tau2
                y1 = y1 - 360.0F * Int(y1 / 360.0F)
                If (y1 = 90.0F * Int(y1 / 90.0F)) Then
                    alfaz = y1
                Else
                    alfaz = Math.Tan(y1 * q) * Math.Cos(Deklar.eps) + Math.Tan(deltaz * q) * Math.Sin(Deklar.eps) / Math.Cos(y1 * q)
                    alfaz = Math.Atan(alfaz) / q - 180 * CShort(Math.Cos(y1 * q) < 0)
                End If
                alfaz = alfaz - 360.0F * Int(alfaz / 360.0F)
                rpla(i) = r_
                dekpla(i) = pdk
                rekta(i) = pde
                ' Bodies 1, 5, 6 and 7 also get ecliptic latitude from sin(lat) = sin(dec)
                ' cos(eps) - cos(dec) sin(eps) sin(RA) for both positions and fill every output
                ' array; bodies 2 to 4 only get longitude in s.
                If (i = 1 Or i > 4) Then
                    z1 = -Math.Cos(dekpla(i) * q) * Math.Sin(rekta(i) * q) * Math.Sin(Deklar.eps) + Math.Sin(dekpla(i) * q) * Math.Cos(Deklar.eps)
                    z1 = Math.Atan(z1 / Math.Sqrt(1 - (z1 ^ 2))) / q
                    y1 = -Math.Cos(deltaz * q) * Math.Sin(y1 * q) * Math.Sin(Deklar.eps) + Math.Sin(deltaz * q) * Math.Cos(Deklar.eps)
                    y1 = Math.Atan(y1 / Math.Sqrt(1 - (y1 ^ 2))) / q
                    ' Each body writes to a fixed slot: 1 to 6, 5 to 17, 6 to 12, 7 to 11.
                    If (i = 1) Then
                        s(6) = pa(i)
                        va(6) = z1
                        z(6) = alfaz
                        qa(6) = y1
                        rek(6) = rekta(i)
                        ygrek(6) = dekpla(i)
                        R(6) = r_
                        Rz(6) = rr
                    ElseIf (i = 5) Then
                        s(17) = pa(i)   'CHIRON (17)
                        va(17) = z1
                        z(17) = alfaz
                        qa(17) = y1
                        rek(17) = rekta(i)
                        ygrek(17) = dekpla(i)
                        R(17) = r_
                        Rz(17) = rr
                    ElseIf (i = 6) Then
                        s(12) = pa(i)   'ERIS (12)
                        va(12) = z1
                        z(12) = alfaz
                        qa(12) = y1
                        rek(12) = rekta(i)
                        ygrek(12) = dekpla(i)
                        R(12) = r_
                        Rz(12) = rr
                    ElseIf (i = 7) Then
                        s(11) = pa(i)
                        va(11) = z1
                        z(11) = alfaz
                        qa(11) = y1
                        rek(11) = rekta(i)
                        ygrek(11) = dekpla(i)
                        R(11) = r_
                        Rz(11) = rr
                    End If
                ElseIf (i = 2) Then
                    s(25) = pa(2)   'PALLAS
                ElseIf (i = 3) Then
                    s(26) = pa(3)   'JUNO
                ElseIf (i = 4) Then
                    s(27) = pa(4)   'VESTA
                End If
            End If
30:     Next i
        ' tau and tn are reset from the restored jd, so callers see centuries for the requested
        ' date whichever path the last body took.
        tau = (jd - 2451545.0F) / 36525.0F
        tn = tau
    End Sub
    '--------------------------------------------------------------------------------
    Public Sub obliczZD(ByVal par As Short)
        Dim a As Double, b As Double, c As Double, w As Double, e As Double, ZDpdk As Double, ZDpde As Double, ZDpdeKor As Double
        ' For tmundoskop the rek/ygrek values are swapped into rekA/ygrekA so the same code works
        ' on them; the swaps at the end put them back and must stay paired with these.
        If (horoskop = "tmundoskop") Then Call swap(rekA(par), rek(par))
        If (horoskop = "tmundoskop") Then Call swap(ygrekA(par), ygrek(par))
        ' a is the separation of rekA from lc folded into 0..180, b its supplement, c the smaller,
        ' so c is at most 90. Example: lc = 350, rekA = 10 gives a = 340 folded to 20, b = 160, c
        ' = 20.
        a = Math.Abs(lc - rekA(par))
        If (a > 180.0#) Then a = 360.0# - a
        b = 180.0# - a

        If (a < b) Then
            c = a
        Else
            c = b
        End If
        ' c = 90 makes tan(c) infinite, so this case has its own closed form.
        If (c = 90.0#) Then
            ZD = 90.0# - Math.Atan(Math.Sin(Math.Abs(bm * q)) * Math.Tan(ygrekA(par) * q)) / q
        Else
            ' mamy trojkat sferyczny prostokatny. 
            'Jedna przyprostokatna ZPdk jest ta czesc do ekliptyki, druga ZPde ostatnia (wyrznaczanie na podst an=sin(a)*tana itd
            ZDpdk = Math.Atan(Math.Cos(bm * q) * Math.Tan(c * q)) / q
            ZDpde = Math.Atan(Math.Tan(Math.Abs(bm) * q) * Math.Cos(c * q)) / q
            ' The leg is corrected by |ygrekA|: subtracted when ygrekA and bm share a sign and c =
            ' a, added in the mixed cases.
            If (Math.Sign(ygrekA(par)) = Math.Sign(bm)) Then
                If (c = a) Then
                    ZDpdeKor = ZDpde - Math.Abs(ygrekA(par) * q) / q
                Else
                    ZDpdeKor = ZDpde + Math.Abs(ygrekA(par) * q) / q
                End If
            Else
                If (c = a) Then
                    ZDpdeKor = ZDpde + Math.Abs(ygrekA(par) * q) / q
                Else
                    ZDpdeKor = ZDpde - Math.Abs(ygrekA(par) * q) / q
                End If
            End If
            ' When the leg equals |ygrekA| exactly the corrected side is zero, so w is set to 0
            ' directly.
            If (ZDpde = Math.Abs(ygrekA(par) * q) / q) Then
                ZDpdeKor = 0.0#
                w = 0.0#
            Else
                w = Math.Atan(Math.Sin(Math.Abs(bm) * q) * Math.Sin(c * q) * Math.Tan(ZDpdeKor * q)) / q 'the o dostajemy z rozwiazania trojkata sferycznego i pow proporcji
            End If
            ZD = ZDpdk + w
            ' Mundoskop modes spread the result over 360 degrees: e is rekA - lc in 0..360 and
            ' picks the side, c = a gives 270 +/- ZD and c = b gives 90 -/+ ZD. Example: lc = 350,
            ' rekA = 10 gives e = 20 and c = a, so ZD becomes 270 + ZD.
            If (Right(horoskop, 9) = "mundoskop") Then
                e = rekA(par) - lc
                e = e - 360.0# * Int(e / 360.0#)
                If (c = a) Then
                    If (e < 180.0#) Then ZD = 270.0# + ZD Else ZD = 270.0# - ZD
                ElseIf (c = b) Then
                    If (e < 180.0#) Then ZD = 90.0# - ZD Else ZD = 90.0# + ZD
                End If
                ZD = ZD - 360.0# * Int(ZD / 360.0#)
            End If
        End If
        If (horoskop = "tmundoskop") Then Call swap(rekA(par), rek(par))
        If (horoskop = "tmundoskop") Then Call swap(ygrekA(par), ygrek(par))
    End Sub
    '--------------------------------------------------------------------------------
    Public Sub odkodujMiasto()
        Dim x As Integer, ch As Integer, ckodx As String
        ' The key is reduced mod 256 in place, changing the shared bkod. Each character at
        ' position x of the 35-character record, counted across fields, is shifted up by (x +
        ' bkod) mod 11, e.g. bkod = 3 shifts the first character by 4 and the second by 5. Asc on
        ' an empty Mid result throws, so each field must hold its full width.
        bkod = bkod Mod 256
        ckodx = ""
        For x = 1 To 24 'wpisuje miasto
            ch = Asc(Mid(Miasta.miasto, x, 1))
            ch = ch + ((x + bkod) Mod 11)
            ckodx = ckodx & Chr(ch)
        Next x
        Miasta.miasto = ckodx
        ckodx = ""
        ' x keeps counting from the previous field so the shift stays tied to the record position,
        ' while x - 24 indexes within this field.
        For x = 25 To 26 'wpisuje stopnie dlug
            ch = Asc(Mid(Miasta.stopnieDlug, x - 24, 1))
            ch = ch + ((x + bkod) Mod 11)
            ckodx = ckodx & Chr(ch)
        Next x
        Miasta.stopnieDlug = ckodx
        ckodx = ""
        For x = 27 To 28 'wpisuje minuty dlug
            ch = Asc(Mid(Miasta.minutyDlug, x - 26, 1))
            ch = ch + ((x + bkod) Mod 11)
            ckodx = ckodx & Chr(ch)
        Next x
        Miasta.minutyDlug = ckodx
        ckodx = ""
        For x = 29 To 30 'wpisuje stopnie szer
            ch = Asc(Mid(Miasta.stopnieSzer, x - 28, 1))
            ch = ch + ((x + bkod) Mod 11)
            ckodx = ckodx & Chr(ch)
        Next x
        Miasta.stopnieSzer = ckodx
        ckodx = ""
        For x = 31 To 32 'wpisuje minuty szer
            ch = Asc(Mid(Miasta.minutySzer, x - 30, 1))
            ch = ch + ((x + bkod) Mod 11)
            ckodx = ckodx & Chr(ch)
        Next x
        Miasta.minutySzer = ckodx
        ckodx = ""
        For x = 33 To 35 'wpisuje przeliczenie czasowe
            ch = Asc(Mid(Miasta.tablica, x - 32, 1))
            ch = ch + ((x + bkod) Mod 11)
            ckodx = ckodx & Chr(ch)
        Next x
        Miasta.tablica = ckodx
    End Sub
    '--------------------------------------------------------------------------------
    Public Sub odkodujPlanetoidy()
        Dim x As Integer, ch As Integer, ckodx As String
        ' Same shift as odkodujMiasto across the 74-character record with ckod as key; ckod is
        ' left reduced mod 256.
        ckod = ckod Mod 256
        ckodx = ""
        For x = 1 To 12
            ch = Asc(Mid(Planetki.ass, x, 1))
            ch = ch + ((x + ckod) Mod 11)
            ckodx = ckodx & Chr(ch)
        Next x
        Planetki.ass = ckodx
        ckodx = ""
        For x = 13 To 23
            ch = Asc(Mid(Planetki.es, x - 12, 1))
            ch = ch + ((x + ckod) Mod 11)
            ckodx = ckodx & Chr(ch)
        Next x
        Planetki.es = ckodx
        ckodx = ""
        For x = 24 To 35
            ch = Asc(Mid(Planetki.iis, x - 23, 1))
            ch = ch + ((x + ckod) Mod 11)
            ckodx = ckodx & Chr(ch)
        Next x
        Planetki.iis = ckodx
        ckodx = ""
        For x = 36 To 48
            ch = Asc(Mid(Planetki.omds, x - 35, 1))
            ch = ch + ((x + ckod) Mod 11)
            ckodx = ckodx & Chr(ch)
        Next x
        Planetki.omds = ckodx
        ckodx = ""
        For x = 49 To 61
            ch = Asc(Mid(Planetki.omms, x - 48, 1))
            ch = ch + ((x + ckod) Mod 11)
            ckodx = ckodx & Chr(ch)
        Next x
        Planetki.omms = ckodx
        ckodx = ""
        For x = 62 To 74
            ch = Asc(Mid(Planetki.ems, x - 61, 1))
            ch = ch + ((x + ckod) Mod 11)
            ckodx = ckodx & Chr(ch)
        Next x
        Planetki.ems = ckodx
        ckodx = ""
    End Sub

End Module

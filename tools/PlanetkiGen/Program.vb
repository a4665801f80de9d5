' Stand-in for the shipped ephemeris data Planetki.dat: it writes the file from published orbital
' elements of 8 bodies, propagated as two-body orbits. The program (Proced.obliczPlanetoidy)
' reads it as 8 blocks of 91349 records of 74 characters (PlanetkiInfo: a 12, e 11, i 12, node 13,
' perihelion 13, mean anomaly 13, as text), one record per 10 days from JD 1720692.5, each shifted
' as odkodujPlanetoidy decodes it. Block 0 Earth, then Ceres, Pallas, Juno, Vesta, Chiron, Eris,
' Pluto. Angles in degrees, heliocentric, ecliptic and equinox J2000.
Imports System.IO

Module Program
    Const Rekordy As Integer = 91349
    Const Jd0 As Double = 1720692.5
    Const K As Double = 0.01720209895

    ' Earth-Moon barycentre and Pluto: mean elements with their rates per Julian century from
    ' J2000 (a, e, i, L, longitude of perihelion, node) - Keplerian elements for approximate
    ' positions of the major planets, E. M. Standish.
    ReadOnly Ziemia() As Double = {1.00000261, 0.00000562, 0.01671123, -0.00004392, -0.00001531, -0.01294668,
                                   100.46457166, 35999.37244981, 102.93768193, 0.32327364, 0.0, 0.0}
    ReadOnly Pluton() As Double = {39.48211675, -0.00031596, 0.2488273, 0.0000517, 17.14001206, 0.00004818,
                                   238.92903833, 145.20780515, 224.06891629, -0.04062942, 110.30393684, -0.01183482}

    ' Osculating elements at JD 2460800.5 TDB (2025-05-05): a, e, i, node, perihelion, M.
    ReadOnly Planetoidy(,) As Double = {
        {2.766048, 0.0794026, 10.5878, 80.25218, 73.27326, 188.70292},      ' 1 Ceres
        {2.7701938, 0.2305404, 34.924, 172.89529, 310.9104, 168.79871},     ' 2 Pallas
        {2.670669, 0.2559475, 12.98649, 169.82995, 247.85989, 172.45475},   ' 3 Juno
        {2.3613973, 0.0901067, 7.14395, 103.70289, 151.58302, 332.45102},   ' 4 Vesta
        {13.6989398, 0.378224, 6.92228, 209.30152, 339.24637, 208.91623},   ' 2060 Chiron
        {67.86, 0.4359, 44.04, 35.95, 151.64, 211.2}}                        ' 136199 Eris
    Const Epoka As Double = 2460800.5

    Sub Main(args As String())
        Dim plik As String = If(args.Length > 0, args(0), "Planetki.dat")
        Dim rekord(73) As Byte
        Using w As New BinaryWriter(File.Create(plik & ".tmp"))
            For ip As Integer = 0 To 7
                For jd1 As Integer = 1 To Rekordy
                    Dim jdp As Double = Jd0 + 10.0 * (jd1 - 1)
                    Dim el() As Double = Elementy(ip, jdp)
                    Dim tekst As String = Pole(el(0), "F9", 12) & Pole(el(1), "F9", 11) & Pole(el(2), "F8", 12) &
                        Pole(el(3), "F8", 13) & Pole(el(4), "F8", 13) & Pole(el(5), "F8", 13)
                    ' The inverse of odkodujPlanetoidy: position x (1 to 74) loses (x + key) Mod 11,
                    ' the key being the record number less one, Mod 256.
                    Dim klucz As Integer = (Rekordy * ip + jd1 - 1) Mod 256
                    For x As Integer = 1 To 74
                        rekord(x - 1) = CByte(AscW(tekst(x - 1)) - ((x + klucz) Mod 11))
                    Next
                    w.Write(rekord)
                Next
            Next
        End Using
        File.Move(plik & ".tmp", plik, True)
    End Sub

    Function Elementy(ip As Integer, jd As Double) As Double()
        If ip = 0 Or ip = 7 Then
            Dim p() As Double = If(ip = 0, Ziemia, Pluton)
            Dim T As Double = (jd - 2451545.0) / 36525.0
            Dim v(5) As Double
            For j As Integer = 0 To 5
                v(j) = p(2 * j) + p(2 * j + 1) * T
            Next
            ' a, e, i, node, argument of perihelion, mean anomaly
            Return {v(0), v(1), v(2), Kat(v(5)), Kat(v(4) - v(5)), Kat(v(3) - v(4))}
        End If
        Dim a As Double = Planetoidy(ip - 1, 0)
        Dim n As Double = K / a ^ 1.5 * 180.0 / Math.PI
        Return {a, Planetoidy(ip - 1, 1), Planetoidy(ip - 1, 2), Planetoidy(ip - 1, 3), Planetoidy(ip - 1, 4),
                Kat(Planetoidy(ip - 1, 5) + n * (jd - Epoka))}
    End Function

    Function Kat(x As Double) As Double
        Return x - 360.0 * Math.Floor(x / 360.0)
    End Function

    Function Pole(x As Double, format As String, szer As Integer) As String
        Return Left(x.ToString(format, Globalization.CultureInfo.InvariantCulture).PadRight(szer), szer)
    End Function
End Module

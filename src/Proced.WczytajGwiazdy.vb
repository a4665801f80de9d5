' Gives each object a level so that objects lying close together on the circle end up on different
' levels, finds the number of days in a month for two separate dates, unpacks two bit-packed bytes
' into boolean flags, and fills the fixed-width star catalogue strings. Everything goes through
' module-level variables, not parameters or return values. upartyjas reads the wys flags that
' wczytajObiekty sets, so wczytajObiekty must run first for a new wyswietl value to affect the
' levels. verdat and verdatpro both write wd, so wd holds the result of whichever ran last.
Partial Module Proced
    ''' <summary>
    ''' Objects are placed one at a time in index order, and each is checked only against lower
    ''' indices. An object's level is therefore fixed once it is placed, and later objects move up
    ''' around it. amax ends as the highest level used, or 0 if nothing clashes.
    ''' </summary>
    Public Sub upartyjas()
        ' aspart is local, so only amax is kept after the call. Index 0 is used only when the loop
        ' below starts at 0.
        Dim aspart(20) As Integer
        amax = 0
        ' CShort(True) is -1 in VB, so for horoskop = "horarna" the loop starts at index 0,
        ' otherwise at 1. Each level is reset to 0 before the object is tested.
        For i As Integer = 1 + CShort(horoskop = "horarna") To 20
            aspart(i) = 0
            ' Objects 6, 12, 16, 17, 19 and 20 are left out when their display flag from
            ' wczytajObiekty is False. A skipped object keeps level 0 and can never push another
            ' object up.
            If (i = 6 And Not wysCer) Or (i = 12 And Not wysEri) Or (i = 16 And Not wysCzK) Or (i = 17 And Not wysChi) Or (Not wysVtx And i = 19) Or (Not wysPkt And i = 20) Then Continue For
            ' typ = 1 filters with s1, bezdom1, lw, ir1 and ip1, and every other typ uses the s2
            ' set. An entry of exactly 1000 causes objects 6, 11, 12, 17 and 19 and above to be
            ' skipped.
            If typ = 1 Then
                ' With lw = "%" every index above 12 is dropped. If ir1 = 1 as well, indices above
                ' ip1 are dropped, index 12 is dropped when ip1 is 12 or less (CShort(i = 12)
                ' lowers the limit by one), and index 6 is dropped when ip1 is below 12. Example:
                ' ip1 = 9 drops 6, 10, 11 and 12 and keeps 7 to 9.
                If ((i = 6 Or i = 11 Or i = 12 Or i = 17 Or i > 18) And s1(i) = 1000) _
                Or (i = 13 And bezdom1 <> "m" And lw <> "k") _
                Or (i = 14 And bezdom1 <> "a") _
                Or (lw = "%" And (i > 12 Or (ir1 = 1 And (i > ip1 + CShort(i = 12) Or (i = 6 And ip1 < 12))))) Then Continue For
                ' For a mundoskop chart only objects up to 12, plus object 17, take part.
                If i > 12 And i <> 17 And horoskop = "mundoskop" Then Continue For
            Else
                ' antiscia excludes 6, 9 to 12, 16, 17 and 19. Object 13 is kept when bezdom2 is
                ' "m" or nieradixA is "Kontakt" or "Wektor chwili".
                If ((i = 6 Or i = 11 Or i = 12 Or i = 17 Or i > 18) And s2(i) = 1000) _
                Or (horoskop = "antiscia" And (i = 6 Or (i > 8 And i < 13) Or i = 16 Or i = 17 Or i = 19)) _
                Or (i = 13 And bezdom2 <> "m" And nieradixA <> "Kontakt" And nieradixA <> "Wektor chwili") _
                Or (i = 14 And bezdom2 <> "a") _
                Or (nieradixA = "Projekt" And (i > 12 Or (ir2 = 1 And (i > ip2 + CShort(i = 12) Or (i = 6 And ip2 < 12))))) Then Continue For
            End If
' GoTo a1 re-enters the While and restarts the j scan from the first index. This is needed because
' raising aspart(i) can create a clash with an object that was already passed earlier in the scan.
a1:
            While True
                ' The skip tests are repeated for j, so a hidden or filtered lower object can
                ' never push i to a higher level.
                For j As Integer = 1 + CShort(horoskop = "horarna") To i - 1
                    If i <> j Then
                        If (j = 6 And Not wysCer) Or (j = 12 And Not wysEri) Or (j = 16 And Not wysCzK) Or (j = 17 And Not wysChi) Or (Not wysVtx And j = 19) Or (Not wysPkt And j = 20) Then Continue For
                        If typ = 1 Then
                            If ((j = 6 Or j = 11 Or j = 12 Or j = 17 Or j > 18) And s1(j) = 1000) _
                            Or (j = 13 And bezdom1 <> "m" And lw <> "k") _
                            Or (j = 14 And bezdom1 <> "a") _
                            Or (lw = "%" And (j > 12 Or (ir1 = 1 And (j > ip1 + CShort(j = 12) Or (j = 6 And ip1 < 12))))) Then Continue For
                            If j > 12 And j <> 17 And horoskop = "mundoskop" Then Continue For
                        Else
                            If ((j = 6 Or j = 11 Or j = 12 Or j = 17 Or j > 18) And s2(j) = 1000) _
                            Or (horoskop = "antiscia" And (j = 6 Or (j > 8 And j < 13) Or j = 16 Or j = 17 Or j = 19)) _
                            Or (j = 13 And bezdom2 <> "m" And nieradixA <> "Kontakt" And nieradixA <> "Wektor chwili") _
                            Or (j = 14 And bezdom2 <> "a") _
                            Or (nieradixA = "Projekt" And (j > 12 Or (ir2 = 1 And (j > ip2 + CShort(j = 12) Or (j = 6 And ip2 < 12))))) Then Continue For
                        End If
                        Dim dzw As Integer
                        ' And binds tighter than Or. So s1 and the first threshold apply when typ
                        ' = 1, or when nrkol = 1 and typ > 1; every other case uses s2 and the
                        ' second threshold. The skip tests above chose between s1 and s2 by typ
                        ' alone.
                        If typ = 1 Or nrkol = 1 And typ > 1 Then
                            ' dzw is the clash distance in degrees for the current level; each
                            ' CShort(True) is -1. For an index up to 14 the levels 0 to 7 give 8,
                            ' 9, 10, 12, 15, 20, 30 and 45, and each further level adds one.
                            ' Indices above 14 get one less. Wider gaps at higher levels make
                            ' crowded objects climb faster.
                            dzw = 8 + aspart(i) + CShort(i > 14) - CShort(aspart(i) > 2) - 2 * CShort(aspart(i) > 3) - 4 * CShort(aspart(i) > 4) - 9 * CShort(aspart(i) > 5) - 14 * CShort(aspart(i) > 6)
                            ' Two objects clash only if they share a level and their separation is
                            ' under dzw going either way round the circle. Example with dzw = 8:
                            ' positions 358 and 3 differ by 355, which is above 352, so they
                            ' clash.
                            If aspart(i) = aspart(j) And (Math.Abs(s1(i) - s1(j)) < dzw Or Math.Abs(s1(i) - s1(j)) > 360 - dzw) Then
                                aspart(i) += 1
                                ' aspart(i) rises only while some lower object shares its level.
                                ' It therefore stops at most one above the highest level among the
                                ' lower objects, and the loop ends.
                                GoTo a1
                            End If
                        Else
                            dzw = 9 + aspart(i)
                            ' Base 10, minus 1 for index 2, 6 or above 11, and minus 2 more above
                            ' 14 because that term appears twice. Levels 1 to 4 add 2, 5, 10 and
                            ' 20. Example: index 1 gives 10, 12, 15, 20 and 30 for levels 0 to 4,
                            ' while index 15 gives 7 at level 0. Level 5 and above fall back to
                            ' the level-0 value, because each test is an equality.
                            dzw = 10 + CShort(i = 2 Or i = 6 Or i > 11) + CShort(i > 14) - 2 * CShort(aspart(i) = 1) - 5 * CShort(aspart(i) = 2) - 10 * CShort(aspart(i) = 3) - 20 * CShort(aspart(i) = 4) + CShort(i > 14)
                            If aspart(i) = aspart(j) And (Math.Abs(s2(i) - s2(j)) < dzw Or Math.Abs(s2(i) - s2(j)) > 360 - dzw) Then
                                aspart(i) += 1
                                GoTo a1
                            End If
                        End If
                    End If
                Next
                ' Reached only when a full scan finds no clash at the current level.
                Exit While
            End While
            If aspart(i) > amax Then amax = aspart(i)
        Next
    End Sub
    ''' <summary>
    ''' Sets juld and stores in wd the number of days in month m of year y.
    ''' </summary>
    Public Sub verdat()
        ' juld is True for any date up to and including the cut-off in this condition and False
        ' after it. True switches off the century rules below, leaving every fourth year a leap
        ' year.
        If y > 1582 Or (y = 1582 And m > 10) Or (y = 1582 And m = 10 And d > 4) Then
            juld = False
        Else
            juld = True
        End If
        ' A product of two CShort(True) values is +1. Even months from 8 on and odd months below 8
        ' get 31, other months 30. For month 2 the inner sum is -1 in a leap year and 0 otherwise,
        ' and wd = 30 - (sum + 2), giving 29 or 28. Only when juld is False is a year divisible by
        ' 100 made common again and one divisible by 400 made leap. Examples: y = 1900 gives 28, y
        ' = 2000 gives 29, and y = 1500 with juld True gives 29.
        wd = 30 + CShort(m / 2 = Int(m / 2)) * CShort(m >= 8) + CShort(m = 2) * (CShort(CShort(y / 4 = Int(y / 4)) - CShort(y / 100 = Int(y / 100) And Not juld)) + CShort(y / 400 = Int(y / 400) And Not juld) + 2) + CShort(m < 8) * CShort(Not (m / 2 = Int(m / 2)))
    End Sub
    ''' <summary>
    ''' Same month length as verdat, but for the ypro, mpro, dpro date. Its calendar flag is local,
    ''' so juld is untouched, but wd is overwritten. A caller needing both results must read wd
    ''' between the two calls.
    ''' </summary>
    Public Sub verdatpro()
        Dim dzw As Boolean
        If ypro > 1582 Or (ypro = 1582 And mpro > 10) Or (ypro = 1582 And mpro = 10 And dpro > 4) Then
            dzw = False
        Else
            dzw = True
        End If
        ' Same formula as verdat, with dzw in place of juld. Examples: mpro = 4 gives 30 and mpro
        ' = 7 gives 31.
        wd = 30 + CShort(mpro / 2 = Int(mpro / 2)) * CShort(mpro >= 8) + CShort(mpro = 2) * (CShort(CShort(ypro / 4 = Int(ypro / 4)) - CShort(ypro / 100 = Int(ypro / 100) And Not dzw)) + CShort(ypro / 400 = Int(ypro / 400) And Not dzw) + 2) + CShort(mpro < 8) * CShort(Not (mpro / 2 = Int(mpro / 2)))
    End Sub
    ''' <summary>
    ''' Unpacks figa into seven flags by testing the place values 64, 32, 16, 8, 4, 2 and 1 from the
    ''' top down, subtracting each one found. Example: figa = 37 sets figEri, figCzK and figAscMC
    ''' and clears the other four.
    ''' </summary>
    Public Sub wczytajFige()
        ' The tests subtract from figa itself, so its value is saved here and restored at the end;
        ' callers see figa unchanged.
        Dim figaz As Byte = figa
        If figa >= 64 Then ufp = True : figa -= 64 Else ufp = False
        If figa >= 32 Then figEri = True : figa -= 32 Else figEri = False
        If figa >= 16 Then figCer = True : figa -= 16 Else figCer = False
        If figa >= 8 Then figChi = True : figa -= 8 Else figChi = False
        If figa >= 4 Then figCzK = True : figa -= 4 Else figCzK = False
        If figa >= 2 Then figWez = True : figa -= 2 Else figWez = False
        If figa = 1 Then figAscMC = True Else figAscMC = False
        figa = figaz
    End Sub
    ''' <summary>
    ''' Same decoding for wyswietl: 64 wysPla, 32 wysPkt, 16 wysVtx, 8 wysChi, 4 wysCzK, 2 wysEri, 1
    ''' wysCer. Example: wyswietl = 81 sets wysPla, wysVtx and wysCer.
    ''' </summary>
    Public Sub wczytajObiekty()
        ' Saved here and restored at the end, because the checks subtract from wyswietl in place.
        Dim wysw As Byte = wyswietl
        If wyswietl >= 64 Then wysPla = True : wyswietl -= 64 Else wysPla = False
        If wyswietl >= 32 Then wysPkt = True : wyswietl -= 32 Else wysPkt = False
        If wyswietl >= 16 Then wysVtx = True : wyswietl -= 16 Else wysVtx = False
        If wyswietl >= 8 Then wysChi = True : wyswietl -= 8 Else wysChi = False
        If wyswietl >= 4 Then wysCzK = True : wyswietl -= 4 Else wysCzK = False
        If wyswietl >= 2 Then wysEri = True : wyswietl -= 2 Else wysEri = False
        If wyswietl = 1 Then wysCer = True Else wysCer = False
        wyswietl = wysw
    End Sub
    ''' <summary>
    ''' Fills seven parallel strings, where entry k of each string belongs to the same star. gw1
    ''' uses 17-character names, gw2 4-character codes, gw3 9-character fields, gw4 and gw5
    ''' 10-character fields, and gw6 and gw7 8-character fields. The fixed widths let any entry be
    ''' located from its position alone.
    ''' </summary>
    Public Sub wczytajGwiazdy()
        ' aw = "1" selects the short list of 38 stars, and any other value selects the long list.
        ' Every short-list star also appears in the long list, but at a different position, so
        ' entry numbers do not carry over between the two lists.
        If aw = "1" Then
            ' Names are padded to 17 characters and may contain spaces, as in El Nath, so they
            ' must be cut by position, not split on blanks.
            gw1 = "Diphda           Alpheratz        Mirach           Hamal            Menkar           Algol            Aldebaran        Rigel            Bellatrix        Capella          "
            gw1 &= "Mintaka          El Nath          Alnilam          Betelgeuse       Alhena           Sirius           Canopus          Castor           Pollux           Procyon          "
            gw1 &= "Alphard          Regulus          Denebola         Spica            Arcturus         Alphecca         Agena            Toliman          Dschubba         Antares          "
            gw1 &= "Sabik            Rasalhague       Nunki            Vega             Altair           Fomalhaut        Markab           Scheat           "
            gw2 = "gCetfAndgAndfArifCetgPerfTaugOrilOrifAur"
            gw2 &= "iOrigTaujOrifOrilGemfCmafCarfGemgGemfCMi"
            gw2 &= "fHyafLeogLeofVirfBoofCrBgCenfCeniScofSco"
            gw2 &= "jOphfOphwSgrfLyrfAqlfPsAfPeggPeg"
            ' A single field may hold a range such as 2m12-3m4 instead of one value, still inside
            ' its 9 characters.
            gw3 = "  2m01     2m06     2m05     2m01     2m53   2m12-3m4   0m86     0m13     1m64     0m88   "
            gw3 &= "  2m41     1m65     1m69     0m45     1m92    -1m46    -0m74     1m58     1m14     0m37   "
            gw3 &= "  1m97     1m40     2m13     0m97    -0m05     2m24     0m58    -0m01     2m32     0m91   "
            gw3 &= "  2m42     2m07     2m07     0m03     0m76     1m16     2m48     2m42   "
            gw4 = "004335.371" & "000823.260" & "010943.924" & "020710.405" & "030216.773" & "030810.132" & "043555.239" & "051432.272" & "052507.863" & "051641.359"
            gw4 &= "053200.400" & "052617.513" & "053612.813" & "055510.305" & "063742.711" & "064508.917" & "062357.110" & "073435.873" & "074518.950" & "073918.120"
            gw4 &= "092735.243" & "100822.311" & "114903.578" & "132511.579" & "141539.672" & "153441.268" & "140349.405" & "143935.063" & "160020.005" & "162925.060"
            gw4 &= "171022.687" & "173456.069" & "185515.927" & "183656.336" & "195046.999" & "225739.046" & "230445.653" & "230346.457"
            gw5 = "175911.78S" & "290525.55N" & "353714.01N" & "232744.70N" & "040523.06N" & "405720.33N" & "163033.49N" & "081205.90S" & "062058.93N" & "455952.77N"
            gw5 &= "001756.74S" & "283626.83N" & "011206.91S" & "072425.43N" & "223048.90N" & "162357.41N" & "524144.38S" & "315317.82N" & "280134.32N" & "051329.96N"
            gw5 &= "083930.96S" & "115801.95N" & "143419.41N" & "110940.75S" & "191056.67N" & "264252.89N" & "602222.93S" & "605015.10S" & "223718.14S" & "262555.21S"
            gw5 &= "154329.66S" & "123336.13N" & "261748.21S" & "384701.28N" & "085205.96N" & "293720.05S" & "151218.96N" & "280458.03N"
            ' A value with four digits before the point fills the whole field, as in -1093.39,
            ' leaving no blank before it; only fixed-width slicing reads these strings correctly.
            gw6 = "  232.55  137.46  175.90  188.55   10.41    2.99   63.45    1.31   -8.11   75.25"
            gw6 &= "    0.64   22.76    1.44   27.54   13.81 -546.01   19.93 -191.45 -626.55 -714.59"
            gw6 &= "  -15.23 -248.73 -497.68  -42.35-1093.39  120.27   33.27-3614.39  -10.21  -12.11"
            gw6 &= "   40.13  108.07   15.14  200.94  536.23  328.95   60.40  187.65"
            gw7 = "   31.99 −163.44 -112.20 -148.08  -76.85   -1.66 -188.94    0.50  -12.88 -426.89"
            gw7 &= "   -0.69 -173.58   -0.78   11.30   54.96-1223.07   23.24 -145.19  -45.80-1036.80"
            gw7 &= "   34.37    5.59 -114.67  -30.67-2000.06  -89.58  -23.16  802.98  -35.41  -23.30"
            gw7 &= "   99.17 -221.57  -53.43  286.23  385.29 -164.67  -41.30  136.93"
        Else
            gw1 = "Diphda           Algenib          Alderamin        Alpheratz        Baten Kaitos     Al Pherg         Vertex           Mirach           Mira             Sheratan         "
            gw1 &= "Mothallah        Hamal            Schedar          Almach           Menkar           Capulus          Zaurak           Algol            Alcyone          Prima Hyadum     "
            gw1 &= "Ain              Aldebaran        Rigel            Bellatrix        Arneb            Capella          Phact            Mintaka          El Nath          Ensis M42        "
            gw1 &= "Alnilam          Alnitak          Al Hecka         Polaris          Betelgeuse       Menkalinam       Tejat Prior      Tejat Posterior  Alhena           Sirius           "
            gw1 &= "Canopus          Wasat            Castor           Adhara           Pollux           Wezen            Procyon          Praesepe M44     Asellus Borealis "
            ' A name of exactly 17 characters, such as Asellus Australis, runs straight into the
            ' next name with no gap.
            gw1 &= "Asellus AustralisAcubens          Dubhe            Merak            Al Genubi        Alphard          Adhafera         Jabhah           Algieba          Regulus          "
            gw1 &= "Phecda           Alioth           Zosma            Mizar            Denebola         Copula M51 Wir   Labrum           Benetnash        Zavijava         Markeb           "
            gw1 &= "Zaniah           Vindemiatrix     Porrima          Algorab          Seginus          Foramen          Spica            Arcturus         Priceps          Khambalia        "
            gw1 &= "Acrux            Alphecca         Zubenelgenubi    Zubeneschamali   Unukalhai        Agena            Toliman          Kornrforos       Yed Prior        Dschubba         "
            gw1 &= "Acrab            Han              Antares          Rastaban         Rasalgethi       Sabik            Rasalhague       Lesath           Aculeus M6 Motyl Centrum Galaktyki"
            gw1 &= "Eltanin          Acumen M7        Sinistra         Spiculum M8      Alnasl           Polis            Kaus Media       Facies M22       Nunki            Ascella          "
            gw1 &= "Menubrium        Vega             Okab             Terebellum       Albireo          Altair           Giedi Prima      Dabih            Oculus           Bos              "
            gw1 &= "Armus            Dorsum           Sualocim         Castra           Nashira          Sadalsuud        Deneb Algedi     Sadalmelik       Fomalhaut        Deneb Adige      "
            gw1 &= "Skat             Acharnar         Markab           Scheat           C.Super GalaktykiWielki Atraktor  "
            ' Long-list codes keep the 4-character width even when they contain a blank, as in M
            ' 31.
            gw2 = "WCetXPegQCepQAnd[Cep\PscM 31WAndxCetWAri"
            gw2 &= "QTriQAriQCasXAndQCetM 34WEriWPer\TauXTau"
            gw2 &= "ZTauQTauWOriXOriQLepQAurQColYOriWTauM 42"
            gw2 &= "ZOri[Ori[TauQUMiQOriWAur\Gem]GemXGemQCMa"
            gw2 &= "QCarYGemQGemZCMaWGemYCMaQCMiM 44XCnc"
            gw2 &= "YCncQCncQUMaWUMaZLeoQHya[Leo\LeoXLeoQLeo"
            gw2 &= "XUMaZUMaYLeo[UMaWLeoM 51YCrt\UMaWVir_Vel"
            gw2 &= "\VirZVirXVirYCrvXBoo\CarQVirQBooYBoo^Vir"
            gw2 &= "QCruQCrBQLibWLibQSerWCenQCenWHerYOphYSco"
            gw2 &= "WSco[OphQScoWDraQHer\OphQOph'ScoM 6 SgrA"
            gw2 &= "XDraM 7 }Oph M 8XSgr]SgrYSgrM 22wSgr[Sgr"
            gw2 &= "xSgrQLyr[Ajl~SgrWCygQAjlQCapWCap{Cap|Cap"
            gw2 &= "\CapqCapQDelZCapXCapWAjrYCapQAjrQPsAQCyg"
            gw2 &= "YAjrQEriQPegWPegM 873627"
            gw3 = "  2m01     2m84     2m45     2m06     3m72     3m62     3m44     2m05   2m0-10m1   2m65   "
            gw3 &= "  3m42     2m01     2m23     2m10     2m53     5m5      2m94   2m12-3m4   2m87     3m65   "
            gw3 &= "  3m53     0m86     0m13     1m64     2m57     0m08   2m62-2m66  2m41     1m65     4m0    "
            gw3 &= "  1m69     1m77     3m03   1m86-2m13  0m45   1m89-1m94  3m28     2m87     1m92    -1m46   "
            gw3 &= " -0m74     3m53     1m58     1m50     1m14     1m84     0m37     3m7      4m66   "
            gw3 &= "  3m94     4m25     1m79     2m37     2m98     1m97     3m41     3m41     2m37     1m40   "
            gw3 &= "  2m44     1m77     2m53     2m23     2m13     8m36     3m56     1m86     3m60     2m47   "
            gw3 &= "  3m90     2m79     2m74     2m94     3m02     6m21     0m97    -0m05     3m49     4m52   "
            gw3 &= "  1m33     2m24     2m75     2m62     2m63     0m58    -0m01     2m77     2m75     2m32   "
            gw3 &= "  2m62     2m56     0m91     2m81     3m06     2m42     2m07     2m70     4m2             "
            gw3 &= "  2m23     3m3      3m34     6m0      2m99     3m85     2m67     5m1      2m07     2m59   "
            gw3 &= "  3m77     0m03     2m99     4m70     3m08     0m76     4m27     3m08     5m14     4m77   "
            gw3 &= "  4m84     4m07     3m80     4m55     3m67     2m89   2m81-3m05  2m94     1m16     1m25   "
            gw3 &= "  3m28     0m46     2m48     2m42     8m6            "
            gw4 = "004335.371" & "001314.151" & "211834.772" & "000823.260" & "015127.640" & "013129.010" & "004244.330" & "010943.924" & "021920.792" & "015438.411"
            gw4 &= "015304.907" & "020710.405" & "004030.441" & "020353.952" & "030216.773" & "024205.000" & "035801.767" & "030810.132" & "034729.077" & "041947.604"
            gw4 &= "042836.999" & "043555.239" & "051432.272" & "052507.863" & "053243.816" & "051641.359" & "053938.941" & "053200.400" & "052617.513" & "053517.300"
            gw4 &= "053612.813" & "054045.527" & "053738.685" & "023149.095" & "055510.305" & "055931.723" & "061452.645" & "062257.627" & "063742.711" & "064508.917"
            gw4 &= "062357.110" & "072007.380" & "073435.873" & "065837.549" & "074518.950" & "070823.484" & "073918.120" & "084022.200" & "084317.148"
            gw4 &= "084441.099" & "085829.211" & "110343.672" & "110150.477" & "094551.073" & "092735.243" & "101641.416" & "100719.952" & "101958.351" & "100822.311"
            gw4 &= "115349.847" & "125401.750" & "111406.501" & "132355.540" & "114903.578" & "132952.698" & "111920.448" & "134732.438" & "115041.718" & "092206.818"
            gw4 &= "121954.349" & "130210.598" & "124139.643" & "122951.855" & "143204.672" & "104503.546" & "132511.579" & "141539.672" & "151530.163" & "141906.592"
            gw4 &= "122635.895" & "153441.268" & "145052.713" & "151700.414" & "154416.074" & "140349.405" & "143935.063" & "163013.200" & "161420.739" & "160020.005"
            gw4 &= "160526.232" & "163709.539" & "162925.060" & "173025.962" & "171438.858" & "171022.687" & "173456.069" & "173045.837" & "174020.000" & "174540.036"
            gw4 &= "175636.370" & "175351.000" & "175901.592" & "180337.000" & "180548.488" & "181345.809" & "182059.644" & "183623.940" & "185515.927" & "190236.730"
            gw4 &= "190440.930" & "183656.336" & "190524.608" & "195550.363" & "193043.281" & "195046.999" & "201738.869" & "202100.648" & "202719.201" & "202851.614"
            gw4 &= "210424.301" & "210556.828" & "203938.287" & "213704.831" & "214005.456" & "213133.532" & "214702.444" & "220547.036" & "225739.046" & "204125.915"
            gw4 &= "225439.011" & "013742.845" & "230445.653" & "230346.457" & "123049.423" & "161422.500"
            gw5 = "175911.78S" & "151100.94N" & "623508.07N" & "290525.55N" & "102006.09S" & "152044.97N" & "411607.50N" & "353714.01N" & "025839.50S" & "204828.91N"
            gw5 &= "293443.78N" & "232744.70N" & "563214.39N" & "421947.02N" & "040523.06N" & "424542.00N" & "133030.67S" & "405720.33N" & "240618.49N" & "153739.52N"
            gw5 &= "191049.54N" & "163033.49N" & "081205.90S" & "062058.93N" & "174920.24S" & "455952.77N" & "340426.79S" & "001756.74S" & "283626.83N" & "052322.80S"
            gw5 &= "011206.91S" & "015633.26S" & "210833.16N" & "891550.79N" & "072425.43N" & "445650.76N" & "223025.03N" & "223048.90N" & "162357.41N" & "164258.02S"
            gw5 &= "524144.38S" & "215856.33N" & "315317.82N" & "285819.51S" & "280134.32N" & "262335.52S" & "051329.96N" & "194019.40N" & "212806.60N"
            gw5 &= "180915.50N" & "115127.55N" & "614503.72N" & "562256.73N" & "234627.32N" & "083930.96S" & "232502.32N" & "164545.58N" & "195029.35N" & "115801.95N"
            gw5 &= "534141.14N" & "555735.36N" & "203125.39N" & "545531.27N" & "143419.41N" & "471142.93N" & "144642.74S" & "491847.76N" & "014552.99N" & "550038.40S"
            gw5 &= "004000.60S" & "105732.94N" & "012657.74S" & "163055.55S" & "381829.70N" & "594103.95S" & "110940.75S" & "191056.67N" & "331853.39N" & "132215.95S"
            gw5 &= "630556.73S" & "264252.89N" & "160230.40S" & "092258.49S" & "062532.26N" & "602222.93S" & "605015.10S" & "212922.60N" & "034139.56S" & "223718.14S"
            gw5 &= "194819.63S" & "103401.53S" & "262555.21S" & "521805.00N" & "142325.23N" & "154329.66S" & "123336.13N" & "37 744.93S" & "321512.00S" & "290028.17S"
            gw5 &= "512920.02N" & "344736.00S" & "094625.08S" & "242312.00S" & "302526.72S" & "210331.79S" & "294941.17S" & "235417.10S" & "261748.21S" & "295248.23S"
            gw5 &= "214428.90S" & "384701.28N" & "135148.52N" & "261757.69S" & "275734.84N" & "085205.96N" & "123029.57S" & "144653.38S" & "181242.10S" & "174849.27S"
            gw5 &= "195117.97S" & "171358.30S" & "155443.46N" & "192757.65S" & "163944.31S" & "053416.23S" & "160738.23S" & "001911.46S" & "293720.05S" & "451649.22N"
            gw5 &= "154914.85S" & "571412.31S" & "151218.96N" & "280458.03N" & "122328.04N" & "605207.00S"
            ' The long-list number rows line up with the name rows, including the shorter rows
            ' near the start and at the end, so entry k still refers to the same star in every
            ' string.
            gw6 = "  232.55    1.98  150.55  137.46   40.80   27.14   65.00  175.90    9.33   98.74"
            gw6 &= "   10.82  188.55   50.88   42.32   10.41   0.726   61.57    2.99   19.34  115.46"
            gw6 &= "  106.19   63.45    1.31   -8.11    3.56   75.25    1.58    0.64   22.76    1.67"
            gw6 &= "    1.44    3.19    1.78   45.08   27.54  -56.44  -59.53   56.39   13.81 -546.01"
            gw6 &= "   19.93  -15.13 -191.45    3.24 -626.55   -3.12 -714.59  -36.05 -103.51"
            gw6 &= "  -17.67   36.11 -134.11   81.43  -45.61  -15.23   18.39   -2.80  304.30 -248.73"
            gw6 &= "  107.68  111.91  143.42  119.01 -497.68  169.40 -124.67 -121.17  740.23  -11.40"
            gw6 &= "  -60.59 -273.80 -614.76 -210.49 -115.71  -11.00  -42.35-1093.39   84.74  -15.91"
            gw6 &= "  -35.83  120.27 -105.68  -98.10  133.84   33.27-3614.39  -99.15  -47.54  -10.21"
            gw6 &= "   -5.20   15.26  -12.11  -15.89   -7.32   40.13  108.07   -2.37   -1.37   −2.70"
            gw6 &= "   -8.48    3.07   -9.48          −53.92    0.30   32.54    9.82   15.14   10.79"
            gw6 &= "    6.35  200.94   -7.25  209.41   -7.17  536.23   21.80   61.59   16.91  -14.98"
            gw6 &= "  -37.62   79.33   53.82   12.79  187.56   18.77  261.70   18.25  328.95    2.01"
            gw6 &= "   38.90   87.00   60.40  187.65   -8.03    0.00"
            gw7 = "   31.99   -9.28   49.09 −163.44  −37.25   −2.64  −57.00 -112.20 -237.36 -110.41"
            gw7 &= " -234.24 -148.08  -32.13  -49.30  -76.85   -5.73 -113.11   -1.66  -43.67  -23.42"
            gw7 &= "  -37.84 -188.94    0.50  -12.88    1.18 -426.89  -24.82   -0.69 -173.58   -0.30"
            gw7 &= "   -0.78    2.03  -20.07  -11.85   11.30   -0.95   -7.76 -110.03  -54.96-1223.07"
            gw7 &= "   23.24   -9.79 -145.19    1.33  -45.80    3.31-1036.80  -12.92  -39.48"
            gw7 &= " -229.26  -24.67  -34.70   33.49   -9.21   34.37   -6.84   -1.82 -154.28    5.59"
            gw7 &= "   11.01   -8.24 -129.88  -25.97 -114.67 -318.60  207.59  -14.91 -270.43   11.52"
            gw7 &= "   -9.30   19.96   61.34 -138.74  151.16    4.10  -30.67-2000.06 -111.58   28.92"
            gw7 &= "  -14.86  -89.58  -68.40  -19.65   44.81  -23.16  802.98  -15.39 -142.73  -35.41"
            gw7 &= "  -24.04   24.79  -23.30   12.28   36.07   99.17 -221.57  -30.09   -5.81   −5.60"
            gw7 &= "  -22.79   -5.32 -116.69         −180.90   -0.48  -25.57   -5.54  -53.43   21.11"
            gw7 &= "  -58.12  286.23  -95.56   62.39   -6.15  385.29    2.22   20.85  -16.98   -7.29"
            gw7 &= "  -24.95  -62.01    8.47    0.28  -22.45   -8.21 -296.70   -9.39 -164.67    1.85"
            gw7 &= "  -33.03  -38.24  -41.30  136.93   10.73    0.00"
        End If
    End Sub
End Module

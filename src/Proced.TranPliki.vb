' Three routines work on the module's shared globals. tranjał steps hour by hour from j1 to j2. At
' each step it calls pozycje and compares each body's angular difference from body 2 with the
' multiples of 30 degrees from 0 to 180, leaving in jał the minute offset of a crossing found
' below iko. tranPliki rewrites Opis.tra in stages: it collects distinct house and aspect keys,
' regroups the records by key into Opis1.tra and passes them to tranBadajDomy and tranBadajAspekty
' while Opis3.tra is open. It then writes the resulting records to Opis2.tra in ascending order of
' the jd that datajul sets, and renames that file to Opis.tra. TransformujMiasta loads every
' record of the open file miastaNum into parallel arrays, running odkodujMiasto on each record
' first.
Partial Module Proced
    Public Sub tranjał()
        Dim lic, i, j, licz As Integer
        Dim jl(12, 2) As Double
        Dim jp(12, 2) As Double

        Dim roz(12, 2) As Double
        Dim rozp(12, 2) As Double
        ' jał starts at 0 and stays 0 when no crossing qualifies. The *1bior values are copied
        ' into the working globals before the first pozycje call, so the scan starts from that
        ' chart.
        jał = 0
        y = y1bior
        m = m1bior
        d = d1bior
        g = g1bior
        f = f1bior
        skd = skd1bior
        sc = s1bior
        jd = j1
        pozycje("pozy")
        For i = 1 To 12
            ' Indices are skipped here and in the matching tests below. Index 2 is the reference
            ' itself, 6, 11 and 12 are skipped for years outside -1 to 2499, 6 unless wysCer is
            ' set and 12 unless wysEri is set; the 13 to 17 tests never fire inside 1 to 12. jp
            ' holds the differences at the previous step, starting at j1.
            If Not (i = 2 Or ((i = 6 Or i = 11 Or i = 12) And (y < -1 Or y >= 2500)) Or (i = 6 And wysCer = False) Or (i = 12 And wysEri = False) Or i = 13 Or i = 14 Or i = 16 Or i = 17) Then
                jp(i, 2) = s(i) - s(2)
            End If

        Next
        ' There is one step per hour: j2 - j1 = 0.5 gives Int(12) + 1 = 13 steps, the last at j1 +
        ' 13/24, just past j2. Each step compares hour lic-1 (jp) with hour lic (jl).
        For lic = 1 To Int(24 * (j2 - j1)) + 1
            jd = j1 + lic / 24
            pozycje("pozy")
            For i = 1 To 12
                If Not (i = 2 Or ((i = 6 Or i = 11 Or i = 12) And (y < -1 Or y >= 2500)) Or (i = 6 And wysCer = False) Or (i = 12 And wysEri = False) Or i = 13 Or i = 14 Or i = 16 Or i = 17) Then
                    jl(i, 2) = s(i) - s(2)
                End If

            Next

            ' j selects the target angle 30*j, from 0 to 180 degrees. A jałowy below 2, or equal
            ' to 4 or 5, drops 30 degrees, and a jałowy below 4 drops 150.
            For j = 0 To 6
                If Not (j = 1 And (jałowy < 2 Or jałowy = 4 Or jałowy = 5)) AndAlso Not (j = 5 And jałowy < 4) Then
                    For i = 1 To 12
                        If Not (i = 2 Or ((i = 6 Or i = 11 Or i = 12) And (y < -1 Or y >= 2500)) Or (i = 6 And wysCer = False) Or (i = 12 And wysEri = False) Or i = 13 Or i = 14 Or i = 16 Or i = 17) Then
                            ' j = 0 tests the raw signed difference. j from 1 to 5 reduces it to
                            ' [0,360) and folds it to [0,180], so both sides of the target count,
                            ' while j = 6 reduces without folding. Int floors, so a negative value
                            ' also lands in range: -30 becomes -30 + 360 = 330, which folds to 30.
                            If j = 0 Then
                                roz(i, 2) = jl(i, 2)
                                rozp(i, 2) = jp(i, 2)
                            ElseIf j < 6 Then
                                roz(i, 2) = jl(i, 2) - 360 * Int(jl(i, 2) / 360)
                                rozp(i, 2) = jp(i, 2) - 360 * Int(jp(i, 2) / 360)
                                If roz(i, 2) > 180 Then roz(i, 2) = 360 - roz(i, 2)
                                If rozp(i, 2) > 180 Then rozp(i, 2) = 360 - rozp(i, 2)
                            Else
                                roz(i, 2) = jl(i, 2) - 360 * Int(jl(i, 2) / 360)
                                rozp(i, 2) = jp(i, 2) - 360 * Int(jp(i, 2) / 360)
                            End If
                            ' For j above 0, a crossing needs the distance to 30*j to change sign
                            ' between the two hours.
                            If Not (j > 0 And (Math.Sign(rozp(i, 2) - 30 * j) = Math.Sign(roz(i, 2) - 30 * j))) Then
                                ' For j = 0 a crossing is either a sign change within 60 degrees
                                ' or the same sign with a jump of at least 60.
                                If Not (j = 0 And ((Math.Sign(rozp(i, 2)) <> Math.Sign(roz(i, 2)) And Math.Abs(rozp(i, 2) - roz(i, 2)) > 60) Or (Math.Sign(rozp(i, 2)) = Math.Sign(roz(i, 2)) And Math.Abs(rozp(i, 2) - roz(i, 2)) < 60))) Then
                                    Dim min As Double
                                    ' For j = 6 a jump of more than 60 is discarded, which screens
                                    ' out the unfolded wrap from near 360 to near 0.
                                    If Not (j = 6 And Math.Abs(rozp(i, 2) - roz(i, 2)) > 60) Then

                                        ' Linear interpolation gives the minute within the hour.
                                        ' With a previous value of 25, a current value of 32 and a
                                        ' target of 30, min is 60*5/(5+2) = 42.86, so at lic = 3
                                        ' licz is 120 + 42 = 162 minutes after j1.
                                        min = (60.0R * Math.Abs(rozp(i, 2) - 30 * j) / (Math.Abs(rozp(i, 2) - 30 * j) + Math.Abs(roz(i, 2) - 30 * j)))
                                        licz = 60 * (lic - 1) + Int(min)
                                        ' In VB True is -1, so a zero result becomes 1 and a found
                                        ' crossing is never reported as 0, the no-result value.
                                        licz = licz - (licz = 0)
                                        If licz < iko Then
                                            ' For these chart kinds the largest licz under iko
                                            ' wins, and elk and ell record its angle step and
                                            ' body. Any other kind returns on the first qualifying
                                            ' crossing in loop order and leaves elk and ell
                                            ' untouched.
                                            If horoskop = "pusty" Or horoskop = "elekcja" Or horoskop = "horarna" Then
                                                If licz > jał Then
                                                    jał = licz
                                                    elk = j
                                                    ell = i
                                                End If
                                            Else
                                                jał = licz
                                                Exit Sub
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Next
                End If
            Next
            ' The current differences become the previous ones for the next hour.
            For i = 1 To 12
                If Not (i = 2 Or ((i = 6 Or i = 11 Or i = 12) And (y < -1 Or y >= 2500)) Or (i = 6 And wysCer = False) Or (i = 12 And wysEri = False) Or i = 13 Or i = 14 Or i = 16 Or i = 17) Then
                    jp(i, 2) = jl(i, 2)
                End If

            Next
        Next
    End Sub

    Sub tranPliki()
        Dim ilo, par1, par2, par3 As Integer
        Dim tab1, tab2 As Integer
        Dim znc As Short
        Dim [char] As Short
        Dim tabn1, tabn2 As String
        Dim tab3, tab4, tab5 As String
        ' An empty Opis.tra ends the method here with a message.
        If FileLen(System.Windows.Forms.Application.StartupPath & "\Opis.tra") = 0 Then
            MsgBox("Nie znaleziono żadnych aspektów", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Opisy interpretacyjne")
            Exit Sub
        End If

        FileNum = FreeFile()
        FileOpen(FileNum, System.Windows.Forms.Application.StartupPath & "\Opis.tra", OpenMode.Input)
        lp = 0
        ' This first pass only counts lines, so that znak can hold one key per line.
        Do Until EOF(FileNum)
            LineInput(FileNum)
            lp = lp + 1
        Loop

        FileClose(FileNum)
        FileOpen(FileNum, System.Windows.Forms.Application.StartupPath & "\Opis.tra", OpenMode.Input)
        ReDim znak(lp)

        lp = 1
        Do Until EOF(FileNum)
            Input(FileNum, tabn2)
            ' A DOMY key is two characters of ng chosen by i. An ASPEKTY key adds the last digit
            ' of k and two characters chosen by j, making five characters; the regrouping pass
            ' tells the two kinds apart by that length.
            If tabn2 = "DOMY" Then
                Input(FileNum, des)
                Input(FileNum, mes)
                Input(FileNum, ys)
                Input(FileNum, znaczek)
                Input(FileNum, i)
                Input(FileNum, j)
                znaczek = Mid(ng, 2 * i + 1, 2)
            ElseIf tabn2 = "ASPEKTY" Then

                Input(FileNum, des)
                Input(FileNum, mes)
                Input(FileNum, ys)
                Input(FileNum, znaczek)
                Input(FileNum, i)
                Input(FileNum, k)
                Input(FileNum, j)
                znaczek = Mid(ng, 2 * i + 1, 2) & Right(Str(k), 1) & Mid(ng, 2 * j + 1, 2)

            End If

            ' Each key is kept once, in order of first appearance. A duplicate jumps to etik1
            ' without advancing lp, so lp ends one past the last key.
            If lp = 1 Then
                znak(1) = znaczek
            Else
                For znc = 1 To lp - 1
                    If znaczek = znak(znc) Then
                        GoTo etik1
                    End If
                Next
                znak(lp) = znaczek
            End If
            lp = lp + 1
etik1:
        Loop
        FileClose(FileNum)
        FileNum = 0
        If FileNum1 > 0 Then
            FileClose(FileNum1)
        End If
        If FileNum3 > 0 Then
            FileClose(FileNum3)
        End If
        ' Opis1.tra receives the same records regrouped: for each key, Opis.tra is read in full
        ' and the matching records are copied, then the file is reopened to start over. For keys
        ' A, B and records B1, A1, B2, the output is A1, B1, B2.
        FileNum1 = FreeFile()
        FileOpen(FileNum1, System.Windows.Forms.Application.StartupPath & "\Opis.tra", OpenMode.Input)
        FileNum3 = FreeFile()
        FileOpen(FileNum3, System.Windows.Forms.Application.StartupPath & "\Opis1.tra", OpenMode.Output)
        For nz As Short = 1 To lp - 1

            If Len(znak(nz)) = 5 Then
                tabn2 = "ASPEKTY"
                ' The key characters are converted back with CShort and compared with the records'
                ' numeric fields, so the two-character pieces of ng must read as those numbers.
                k = CShort(Mid(znak(nz), 3, 1))
                j = CShort(Right(znak(nz), 2))

            Else
                tabn2 = "DOMY"

            End If
            i = CShort(Left(znak(nz), 2))
            Do Until EOF(FileNum1)
                Input(FileNum1, tabn1)
                If tabn1 = "DOMY" Then
                    ' Fields are read in the same order as in the first pass: par2 is i, and for
                    ' aspects par3 is k and ilo is j.
                    Input(FileNum1, par1)
                    Input(FileNum1, tab1)
                    Input(FileNum1, tab2)
                    Input(FileNum1, tab5)
                    Input(FileNum1, par2)
                    Input(FileNum1, ilo)
                    ' House records match on i alone.
                    If i = par2 And tabn2 = "DOMY" Then
                        Print(FileNum3, "DOMY," & par1 & "," & tab1 & "," & tab2 & "," & tab5 & "," & par2 & "," & ilo & Chr(13) & Chr(10))
                    End If
                ElseIf tabn1 = "ASPEKTY" Then

                    Input(FileNum1, par1)
                    Input(FileNum1, tab1)
                    Input(FileNum1, tab2)
                    Input(FileNum1, tab5)
                    Input(FileNum1, par2)
                    Input(FileNum1, par3)
                    Input(FileNum1, ilo)
                    If i = par2 And j = ilo And k = par3 And tabn2 = "ASPEKTY" Then
                        Print(FileNum3, "ASPEKTY," & par1 & "," & tab1 & "," & tab2 & "," & tab5 & "," & par2 & "," & par3 & "," & ilo & Chr(13) & Chr(10))
                    End If

                End If

            Loop
            FileClose(FileNum1)
            FileNum1 = FreeFile()
            FileOpen(FileNum1, System.Windows.Forms.Application.StartupPath & "\Opis.tra", OpenMode.Input)

        Next
        If FileNum > 0 Then
            FileClose(FileNum)
            FileNum = 0
        End If

        If FileNum1 > 0 Then
            FileClose(FileNum1)
            FileNum1 = 0
        End If
        If FileNum2 > 0 Then
            FileClose(FileNum2)
            FileNum2 = 0
        End If
        If FileNum3 > 0 Then
            FileClose(FileNum3)
            FileNum3 = 0
        End If
        ' Opis3.tra is opened for output here and closed only after the scan. This method never
        ' writes to it, so its records come from the routines called in between.
        FileNum = FreeFile()
        FileOpen(FileNum, System.Windows.Forms.Application.StartupPath & "\Opis1.tra", OpenMode.Input)
        FileNum2 = FreeFile()
        FileOpen(FileNum2, System.Windows.Forms.Application.StartupPath & "\Opis3.tra", OpenMode.Output)
        lp = 0
        lb = 0
        ls = 0
        lt = 0
        ld = 0
        la = 0
        ly = 0
        ret = "n"
        Do Until EOF(FileNum)

            Input(FileNum, tabn2)
            If tabn2 = "DOMY" Then
                Input(FileNum, des)
                Input(FileNum, mes)
                Input(FileNum, ys)
                Input(FileNum, znaczek)
                Input(FileNum, i)
                Input(FileNum, j)
                If bezdom1 <> "t" Then
                    tranBadajDomy()
                End If

            ElseIf tabn2 = "ASPEKTY" Then

                ' lb marks progress for the called routines. It is 0 before any aspect; at the
                ' first aspect record a last tranBadajDomy call runs with i and j zeroed. It is 2
                ' while aspects are read and 3 for the final tranBadajAspekty call after input
                ' ends; bezdom1 = "t" suppresses every house call.
                If lb = 0 Then
                    lb = 1
                    i = 0
                    j = 0
                    If bezdom1 <> "t" Then
                        tranBadajDomy()
                    End If
                    ' znak is reused here, so the key list from the first pass is discarded.
                    ReDim znak(15)
                    ld = 0
                    lb = 2
                    l = 0
                End If

                Input(FileNum, des)
                Input(FileNum, mes)
                Input(FileNum, ys)
                Input(FileNum, znaczek)
                Input(FileNum, i)
                Input(FileNum, k)
                Input(FileNum, j)
                tranBadajAspekty()
            End If
        Loop
        ' A file with no aspect records still gets the closing house call.
        If lb = 0 Then
            lb = 1
            i = 0
            j = 0
            If bezdom1 <> "t" Then
                tranBadajDomy()
            End If
        End If
        lb = 3
        FileClose(FileNum)
        FileNum = 0

        tranBadajAspekty()
        Kill(System.Windows.Forms.Application.StartupPath & "\Opis.tra")
        Kill(System.Windows.Forms.Application.StartupPath & "\Opis1.tra")
        ' la + ly is taken as the record count of Opis3.tra, and the loops below read exactly that
        ' many records.
        ly = la + ly
        Dim tabk(ly) As Integer, tabj(ly) As Long

        FileClose(FileNum2)

        FileNum1 = FreeFile()
        FileOpen(FileNum1, System.Windows.Forms.Application.StartupPath & "\Opis2.tra", OpenMode.Output)
        FileNum2 = FreeFile()
        FileOpen(FileNum2, System.Windows.Forms.Application.StartupPath & "\Opis3.tra", OpenMode.Input)
        lt = 1

        For nk As Short = 1 To ly
            Input(FileNum2, tabn2)
            Input(FileNum2, li)
            Input(FileNum2, [char])
            Input(FileNum2, lj)
            Input(FileNum2, d)
            Input(FileNum2, m)
            Input(FileNum2, y)

            Input(FileNum2, tab3)
            Input(FileNum2, tab4)
            ' datajul is called after d, m and y are read, and the jd it leaves is stored for each
            ' record in file order; index 0 is unused.
            datajul()

            tabj(lt) = jd
            lt = lt + 1
        Next
        FileClose(FileNum2)
        FileNum2 = 0

        ' This is a selection sort. Each round takes the smallest remaining tabj, with strict
        ' less-than keeping the earlier record on ties, and marks it used with 6000000, which must
        ' exceed every stored value. Values 2451000, 2450000, 2451000 give tabk = 2, 1, 3.
        For nk As Short = 1 To ly
            jd = 6000000
            For ni As Short = 1 To ly
                If tabj(ni) < jd Then
                    jd = tabj(ni)
                    [char] = ni
                End If
            Next

            tabk(nk) = [char]
            tabj([char]) = 6000000
        Next
        ' Records are written in sorted order by reopening Opis3.tra for each one and skipping the
        ' earlier lines with LineInput, so every record must fit on one line.
        For nk As Short = 1 To ly
            FileNum2 = FreeFile()
            FileOpen(FileNum2, System.Windows.Forms.Application.StartupPath & "\Opis3.tra", OpenMode.Input)
            For ni As Short = 1 To ly
                If ni = tabk(nk) Then
                    Input(FileNum2, tabn2)
                    Input(FileNum2, li)
                    Input(FileNum2, [char])
                    Input(FileNum2, lj)
                    Input(FileNum2, d)
                    Input(FileNum2, m)
                    Input(FileNum2, y)

                    Input(FileNum2, tab3)
                    Input(FileNum2, tab4)
                    ' The date is written as quoted dd.mm.year, with day and month taken as
                    ' two-character pieces of ng.
                    Print(FileNum1, tabn2 & "," & li & "," & [char] & "," & lj & ",")
                    ' LTrim drops the leading space that Str puts before a
                    ' non-negative year.
                    Print(FileNum1, Chr(34) & Mid(ng, 2 * d + 1, 2) & "." & Mid(ng, 2 * m + 1, 2) & "." & LTrim(Str(y)) & Chr(34) & "," & Chr(34) & tab3 & Chr(34) & "," & Chr(34) & tab4 & Chr(34))
                    Print(FileNum1, Chr(13) & Chr(10))
                    GoTo imięe
                End If
                LineInput(FileNum2)
            Next
imięe:      FileClose(FileNum2)
            FileNum2 = 0
        Next
        Kill(System.Windows.Forms.Application.StartupPath & "\Opis3.tra")
        If FileNum > 0 Then
            FileClose(FileNum)
            FileNum = 0

        End If

        If FileNum1 > 0 Then
            FileClose(FileNum1)
            FileNum1 = 0
        End If
        If FileNum3 > 0 Then
            FileClose(FileNum3)
            FileNum3 = 0
        End If
        ' Opis2.tra takes the name of the deleted Opis.tra, since Windows file names ignore case.
        Rename(System.Windows.Forms.Application.StartupPath & "\Opis2.tra", System.Windows.Forms.Application.StartupPath & "\Opis.Tra")
    End Sub

    Public Sub TransformujMiasta()

        ' Records are numbered from 1, so element 0 of each array stays unused.
        Dim i As Short = 1
        ReDim miasto(LastRecord)
        ReDim miastosd(LastRecord)
        ReDim miastomd(LastRecord)
        ReDim miastoss(LastRecord)
        ReDim miastoms(LastRecord)
        ReDim miastotb(LastRecord)

        Do While i <= LastRecord

            FileGet(miastaNum, objM, i)
            Miasta = objM
            ' bkod is set to the zero-based record number before odkodujMiasto runs on Miasta, and
            ' the fields are copied only after that call.
            bkod = i - 1
            odkodujMiasto()
            miasto(i) = Miasta.miasto
            miastosd(i) = Miasta.stopnieDlug
            miastomd(i) = Miasta.minutyDlug
            miastoss(i) = Miasta.stopnieSzer
            miastoms(i) = Miasta.minutySzer
            miastotb(i) = Miasta.tablica
            i = i + 1
        Loop

        ' When tranSpis is above 0, every cityWczyt slot from 0 to 8 except slot tranSpis has 4
        ' subtracted from a value above 3; for example, 6 becomes 2.
        If tranSpis > 0 Then
            For i = 0 To 8
                If i <> tranSpis Then
                    If cityWczyt(i) > 3 Then cityWczyt(i) = cityWczyt(i) - 4
                End If
            Next

        End If
        ' LastMiasta records how many entries the arrays now hold.
        LastMiasta = LastRecord
    End Sub
End Module

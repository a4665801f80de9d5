' Loads a table of aspect ranges into the shared array zasp, and writes settings and person
' records to files beside the executable. zakres reads the 18×18 base cells for each d and c from
' a random-access file of 2-byte records. It then fills the higher a and b indices, and c from 16
' upward, by copying earlier cells. The record after the table sets iw(5) and kondom.
' ZapiszUstawienia writes two comma-separated text files, and ZapiszZbiorczy appends the last
' record of the current person file to zbiorczy.dat. Shared file-number fields are closed before
' reuse and set to 0 after closing.
Partial Module Proced
    Sub zakres()
        ' fg is the 1-based record number and advances only when a record is read.
        Dim a, b, c, d As Byte, fg As Integer = 1
        If FileNum > 0 Then FileClose(FileNum)
        FileNum = FreeFile()
        FileOpen(FileNum, System.Windows.Forms.Application.StartupPath & "\zakres.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 2)
        For d = 0 To 4
            For c = 1 To 18
                For a = 1 To 27
                    For b = 1 To 27
                        ' Only cells with a and b both from 1 to 18 come from the file, so each
                        ' (d, c) pair takes 324 records in b-within-a order. The whole table is
                        ' 5×18×324 = 29160 records.
                        If b < 19 And a < 19 Then
                            FileGet(FileNum, objZ, fg)
                            ZakresTab = objZ
                            zasp(d, a, b, c) = ZakresTab.zakresAspektu
                            fg += 1
                        End If
                        ' Derived cells copy a base index: 18 copies 15, 19–20 copy 13, 21–23 copy
                        ' 14, and 25 and above copy 17. For example, a=22, b=5 takes
                        ' zasp(d,14,5,c). The loop order matters, because every source cell has
                        ' already been filled earlier in the same c.
                        If c < 16 Then
                            If a = 18 And b = 18 Then
                                zasp(d, a, b, c) = zasp(d, 15, 15, c)
                            ElseIf b = 18 Then
                                zasp(d, a, b, c) = zasp(d, a, 15, c)
                            ElseIf a = 18 Then
                                zasp(d, a, b, c) = zasp(d, 15, b, c)
                            ElseIf a = 19 And b = 20 Or a = 20 And b = 19 Then
                                If c < 2 Then
                                    zasp(d, a, b, c) = zasp(d, 13, 14, c)
                                Else
                                    zasp(d, a, b, c) = zasp(d, 14, 14, c)
                                End If
                            ElseIf b = 19 Or b = 20 Then
                                zasp(d, a, b, c) = zasp(d, a, 13, c)
                            ElseIf a = 19 Or a = 20 Then
                                zasp(d, a, b, c) = zasp(d, 13, b, c)
                            ElseIf a > 20 And a < 25 And b > 20 And b < 25 Then
                                If c < 2 Then
                                    zasp(d, a, b, c) = zasp(d, 13, 14, c)
                                Else
                                    zasp(d, a, b, c) = zasp(d, 14, 14, c)
                                End If
                            ElseIf b > 20 And b < 24 Then
                                zasp(d, a, b, c) = zasp(d, a, 14, c)
                            ElseIf a > 20 And a < 24 Then
                                zasp(d, a, b, c) = zasp(d, 14, b, c)
                            ElseIf a > 24 And b > 24 Then
                                If c < 2 Then
                                    zasp(d, a, b, c) = zasp(d, 6, 12, c)
                                Else
                                    zasp(d, a, b, c) = zasp(d, 17, 17, c)
                                End If
                            ElseIf b > 24 Then
                                zasp(d, a, b, c) = zasp(d, a, 17, c)
                            ElseIf a > 24 Then
                                zasp(d, a, b, c) = zasp(d, 17, b, c)
                            End If
                        Else
                            ' For c from 16 to 18, the whole plane, including the cells just read,
                            ' is replaced by the completed c=14 plane.
                            zasp(d, a, b, c) = zasp(d, a, b, 14)
                        End If
                    Next b
                Next a
            Next c
        Next d
        ' fg is now 29161, the single record that follows the table.
        FileGet(FileNum, objZ, fg)
        ZakresTab = objZ
        iwt5 = ZakresTab.zakresAspektu
        iw(5) = iwt5
        ' The / operator divides as floating point, so 250 would give 2.5 before assignment to
        ' kondom.
        kondom = iw(5) / 100
        FileClose(FileNum)
        FileNum = 0
    End Sub

    Sub ZapiszUstawienia()
        Dim a As Short
        If iDruk_num > 0 Then FileClose(iDruk_num)
        iDruk_num = FreeFile()
        FileOpen(iDruk_num, System.Windows.Forms.Application.StartupPath & "\ustaw.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
        For a = 1 To 35
            ' There are 36 values, with a comma after each one except the last.
            Print(iDruk_num, iDruk(a).ToString & ",")
        Next a
        Print(iDruk_num, iDruk(36).ToString)
        FileClose(iDruk_num)
        iDruk_num = 0
        ' An already open number is closed and reused rather than replaced with a new FreeFile.
        If iwed_num > 0 Then
            FileClose(iwed_num)
        Else
            iwed_num = FreeFile()
        End If
        FileOpen(iwed_num, System.Windows.Forms.Application.StartupPath & "\wedyjska.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
        For a = 1 To 8
            Print(iwed_num, wed(a).ToString & ",")
        Next a
        Print(iwed_num, wed(9).ToString)
        FileClose(iwed_num)
        iwed_num = 0
    End Sub

    Sub ZapiszZbiorczy()
        Dim fz As Byte
        ' The file length divided by the 270-byte record size gives the number of the last record,
        ' which is then read through BazaNum.
        LastRecord = CShort(FileLen(System.Windows.Forms.Application.StartupPath & "\osoby\" & spistemat(0) & ".dat") / 270)
        FileGet(BazaNum, objO, LastRecord)
        Osoby = objO
        fz = FreeFile()
        FileOpen(fz, System.Windows.Forms.Application.StartupPath & "\osoby\zbiorczy.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 270)
        LastRecord = CShort(FileLen(System.Windows.Forms.Application.StartupPath & "\osoby\zbiorczy.dat") / 270)
        ' The record is appended after the current last record of zbiorczy.dat, so a new file
        ' receives it as record 1.
        FilePut(fz, Osoby, LastRecord + 1)
        FileClose(fz)
    End Sub

End Module

' Builds shared lookup tables that other code reads. WczytajWladztwo fills rows 1 to 3 of ds,
' either from władztwo.txt in the program folder or from one of three built-in presets chosen by
' iDruk(9), and then derives rows 4 to 6 from them. It writes a default file when none exists. On
' any run-time error it deletes the file and shuts the program down through koniec, so the next
' start writes the file again. WczytajPetle fills petleplanet with a fixed table of constants, and
' both routines only set module-level state.
Partial Module Planety
    ''' <summary>
    ''' Only iDruk(9) = 3 reads the table from the file; values 0, 1 and 2 pick a built-in preset,
    ''' and a missing file forces 2. Any other value leaves rows 1 to 3 as they were and only
    ''' recomputes rows 4 to 6.
    ''' </summary>
    Public Sub WczytajWladztwo()
        ' In VB.NET all four variables share the As Byte type; plik1 and plik2 hold FreeFile
        ' numbers and are set back to 0 after each close.
        Dim i, j, plik1, plik2 As Byte
        ' Any error below, including a failed Input on a malformed file, jumps to sprawdzWladztwo,
        ' which deletes the file and ends the program.
        On Error GoTo sprawdzWladztwo
        If Not IO.File.Exists(Application.StartupPath & "\władztwo.txt") Then
            ' Forcing preset 2 means that, after writing the file, the method takes the iDruk(9) <
            ' 3 branch and does not read back what it has just written.
            iDruk(9) = 2
            plik2 = FreeFile()
            FileOpen(plik2, Application.StartupPath & "\władztwo.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Shared, -1)
            '-----------------
            ds(1, 1) = 5
            ' Rows 1 and 3 of these defaults equal the iDruk(9) = 2 preset further down, while row
            ' 2 equals the iDruk(9) = 0 preset.
            ds(1, 2) = 4
            ds(1, 3) = 3
            ds(1, 4) = 7
            ds(1, 5) = 1
            ds(1, 6) = 6
            ds(1, 7) = 9
            ds(1, 8) = 10
            ds(1, 9) = 11
            ds(1, 10) = 12
            ds(1, 11) = 8
            ds(1, 12) = 2
            '-----------------
            ds(2, 1) = 0
            ds(2, 2) = 0
            ds(2, 3) = 6
            ds(2, 4) = 2
            ds(2, 5) = 8
            ds(2, 6) = 0
            ds(2, 7) = 12
            ds(2, 8) = 11
            ds(2, 9) = 0
            ds(2, 10) = 0
            ds(2, 11) = 0
            ds(2, 12) = 0
            '-----------------
            ds(3, 1) = 1
            ds(3, 2) = 2
            ds(3, 3) = 11
            ds(3, 4) = 12
            ds(3, 5) = 10
            ds(3, 6) = 0
            ds(3, 7) = 4
            ds(3, 8) = 7
            ds(3, 9) = 8
            ds(3, 10) = 4
            ds(3, 11) = 5
            ds(3, 12) = 0
            '-----------------
            dekCer = True
            dekEri = True
            For j = 1 To 3
                For i = 1 To 12
                    ' Each of the 36 values is printed with a trailing comma and no line break, so
                    ' the file is one comma-separated line in row order j, then column i; the
                    ' Input loop below reads it in that same order.
                    Print(plik2, ds(j, i) & ",")
                    If i = 6 And ds(j, i) > 0 Then
                        dekCer = True
                    ElseIf i = 12 And ds(j, i) > 0 Then
                        dekEri = True
                    End If
                Next
            Next
            ' The two flags follow the 36 numbers and are read back last, so this order must match
            ' the reading code.
            Print(plik2, dekCer & "," & dekEri)
            FileClose(plik2)
            plik2 = 0
        End If
        If iDruk(9) = 3 Then
            plik1 = FreeFile()
            FileOpen(plik1, Application.StartupPath & "\władztwo.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Shared, -1)
            ' An empty file is handled like a missing one: the defaults are loaded, the file is
            ' rewritten and the user is told it was recreated. Unlike the missing-file path, the
            ' preset branch is not taken here, so these defaults stay in memory.
            If LOF(plik1) = 0 Then
                ds(1, 1) = 5
                ds(1, 2) = 4
                ds(1, 3) = 3
                ds(1, 4) = 7
                ds(1, 5) = 1
                ds(1, 6) = 6
                ds(1, 7) = 9
                ds(1, 8) = 10
                ds(1, 9) = 11
                ds(1, 10) = 12
                ds(1, 11) = 8
                ds(1, 12) = 2
                '-----------------
                ds(2, 1) = 0
                ds(2, 2) = 0
                ds(2, 3) = 6
                ds(2, 4) = 2
                ds(2, 5) = 8
                ds(2, 6) = 0
                ds(2, 7) = 12
                ds(2, 8) = 11
                ds(2, 9) = 0
                ds(2, 10) = 0
                ds(2, 11) = 0
                ds(2, 12) = 0
                '-----------------
                ds(3, 1) = 1
                ds(3, 2) = 2
                ds(3, 3) = 11
                ds(3, 4) = 12
                ds(3, 5) = 10
                ds(3, 6) = 0
                ds(3, 7) = 4
                ds(3, 8) = 7
                ds(3, 9) = 8
                ds(3, 10) = 4
                ds(3, 11) = 5
                ds(3, 12) = 0
                '-----------------
                dekCer = True
                dekEri = True
                ' The input handle is closed before the same path is reopened for output.
                FileClose(plik1)
                plik2 = FreeFile()
                FileOpen(plik2, Application.StartupPath & "\władztwo.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Shared, -1)
                For j = 1 To 3
                    For i = 1 To 12
                        Print(plik2, ds(j, i) & ",")
                        If i = 6 And ds(j, i) > 0 Then
                            dekCer = True
                        ElseIf i = 12 And ds(j, i) > 0 Then
                            dekEri = True
                        End If
                    Next
                Next
                Print(plik2, dekCer & "," & dekEri)
                MsgBox("Utworzono standardowy plik władztwa planetarnego", MsgBoxStyle.Information, "Brak pliku władztwo.txt ze zdefiniwanym władztwem")
                FileClose(plik2)
                plik2 = 0
            Else
                For j = 1 To 3
                    For i = 1 To 12
                        ' Reads the values back in the row-then-column order they were printed; a
                        ' short or non-numeric file raises an error that ends in sprawdzWladztwo.
                        Input(plik1, ds(j, i))
                    Next
                Next
                Input(plik1, dekCer)
                Input(plik1, dekEri)
                FileClose(plik1)
                plik1 = 0
            End If
        ElseIf iDruk(9) < 3 Then
            ' Entries set here are common to all three presets. The blocks below set only row 1
            ' positions 6 and 9 to 12, row 2 positions 3 to 5, 7 and 8, and row 3 positions 3 and
            ' 9 to 11.
            ds(1, 1) = 5
            ds(1, 2) = 4
            ds(1, 3) = 3
            ds(1, 4) = 7
            ds(1, 5) = 1
            ds(1, 7) = 9
            ds(1, 8) = 10
            ds(2, 1) = 0
            ds(2, 2) = 0
            ds(2, 6) = 0
            ds(2, 9) = 0
            ds(2, 10) = 0
            ds(2, 11) = 0
            ds(2, 12) = 0
            ds(3, 1) = 1
            ds(3, 2) = 2
            ds(3, 4) = 12
            ds(3, 5) = 10
            ds(3, 6) = 0
            ds(3, 7) = 4
            ds(3, 8) = 7
            ds(3, 12) = 0
            ' Preset 0 zeroes every varying position in row 1 and puts values at those positions
            ' in row 2 instead; row 3 keeps only position 3.
            If iDruk(9) = 0 Then
                ds(1, 6) = 0
                ds(1, 9) = 0
                ds(1, 10) = 0
                ds(1, 11) = 0
                ds(1, 12) = 0
                ds(2, 3) = 6
                ds(2, 4) = 2
                ds(2, 5) = 8
                ds(2, 7) = 12
                ds(2, 8) = 11
                ds(3, 3) = 6
                ds(3, 9) = 0
                ds(3, 10) = 0
                ds(3, 11) = 0
            ElseIf iDruk(9) = 1 Then
                ds(1, 6) = 0
                ds(1, 9) = 11
                ds(1, 10) = 12
                ds(1, 11) = 8
                ds(1, 12) = 0
                ds(2, 3) = 6
                ds(2, 4) = 2
                ds(2, 5) = 0
                ds(2, 7) = 0
                ds(2, 8) = 0
                ds(3, 3) = 11
                ds(3, 9) = 8
                ds(3, 10) = 4
                ds(3, 11) = 5
            ElseIf iDruk(9) = 2 Then
                ds(1, 6) = 6
                ds(1, 9) = 11
                ds(1, 10) = 12
                ds(1, 11) = 8
                ds(1, 12) = 2
                ds(2, 3) = 0
                ds(2, 4) = 0
                ds(2, 5) = 0
                ds(2, 7) = 0
                ds(2, 8) = 0
                ds(3, 3) = 11
                ds(3, 9) = 8
                ds(3, 10) = 4
                ds(3, 11) = 5
            End If
        End If
        ' Rows 4 to 6 are derived on every path. Visual Basic treats True as -1 in arithmetic, so
        ' a value x from 1 to 6 becomes x + 6, a value from 7 to 12 becomes x - 6, and 0 stays 0.
        ' For example, 5 gives 5 + 6 = 11, and 10 gives 10 + 6 - 12 = 4.
        For i = 1 To 12
            ds(4, i) = ds(1, i) - 6 * (ds(1, i) > 0) + 12 * (ds(1, i) > 6)
            ds(5, i) = ds(2, i) - 6 * (ds(2, i) > 0) + 12 * (ds(2, i) > 6)
            ds(6, i) = ds(3, i) - 6 * (ds(3, i) > 0) + 12 * (ds(3, i) > 6)
        Next
        ' Exit Sub keeps the normal path from falling into the error handler.
        Exit Sub
sprawdzWladztwo:
        aktualnyPlik = "władztwo.txt"
        ' Both handles are closed and the file is deleted only if it exists, so the next start
        ' finds no file and writes the defaults again.
        If IO.File.Exists(Application.StartupPath & "\władztwo.txt") Then
            FileClose(plik1)
            plik1 = 0
            FileClose(plik2)
            plik2 = 0
            Kill(Application.StartupPath & "\władztwo.txt")
        End If
        MsgBox("Program działa nieprawidłowo - błąd nr 2" & vbCrLf & "Błędny plik " & aktualnyPlik & " zostanie usunięty i naprawiony po restarcie programu", MsgBoxStyle.Critical, "Sprawdzanie podstawowych plików programu Astrolog")
        If forma = "Władztwo" Then
            frmWładztwo.Close()
        End If
        ' After the message, wyrazOpa is set and koniec is called, so every error in this method
        ' ends in the same shutdown.
        wyrazOpa = "błąd"
        koniec()
    End Sub
    ''' <summary>
    ''' Fills petleplanet with constants only and reads no file, so these values change only by
    ''' editing this routine.
    ''' </summary>
    Public Sub WczytajPetle()
        ' The first index runs 1 to 9, the second 1 to 3 and the third 0 to 5. Each block of 18
        ' lines covers one first-index value, giving 162 assignments that set every entry in that
        ' range.
        petleplanet(1, 1, 0) = 64
        petleplanet(1, 1, 1) = 34
        petleplanet(1, 1, 2) = 20
        petleplanet(1, 1, 3) = 7
        petleplanet(1, 1, 4) = 3
        petleplanet(1, 1, 5) = 1
        petleplanet(1, 2, 0) = 5
        petleplanet(1, 2, 1) = 2
        petleplanet(1, 2, 2) = 0
        petleplanet(1, 2, 3) = 0
        petleplanet(1, 2, 4) = 0
        petleplanet(1, 2, 5) = 0
        petleplanet(1, 3, 0) = 40
        petleplanet(1, 3, 1) = 10
        petleplanet(1, 3, 2) = 6
        petleplanet(1, 3, 3) = 2
        petleplanet(1, 3, 4) = 1
        petleplanet(1, 3, 5) = 0
        petleplanet(2, 1, 0) = 38
        petleplanet(2, 1, 1) = 16
        petleplanet(2, 1, 2) = 10
        petleplanet(2, 1, 3) = 8
        petleplanet(2, 1, 4) = 6
        petleplanet(2, 1, 5) = 1
        petleplanet(2, 2, 0) = 14
        petleplanet(2, 2, 1) = 11
        petleplanet(2, 2, 2) = 9
        petleplanet(2, 2, 3) = 7
        petleplanet(2, 2, 4) = 2
        petleplanet(2, 2, 5) = 0
        petleplanet(2, 3, 0) = 13
        petleplanet(2, 3, 1) = 8
        petleplanet(2, 3, 2) = 7
        petleplanet(2, 3, 3) = 5
        petleplanet(2, 3, 4) = 0
        petleplanet(2, 3, 5) = 0
        petleplanet(3, 1, 0) = 24
        petleplanet(3, 1, 1) = 12
        petleplanet(3, 1, 2) = 8
        petleplanet(3, 1, 3) = 3
        petleplanet(3, 1, 4) = 3
        petleplanet(3, 1, 5) = 1
        petleplanet(3, 2, 0) = 9
        petleplanet(3, 2, 1) = 4
        petleplanet(3, 2, 2) = 4
        petleplanet(3, 2, 3) = 4
        petleplanet(3, 2, 4) = 1
        petleplanet(3, 2, 5) = 0
        petleplanet(3, 3, 0) = 12
        petleplanet(3, 3, 1) = 3
        petleplanet(3, 3, 2) = 3
        petleplanet(3, 3, 3) = 1
        petleplanet(3, 3, 4) = 1
        petleplanet(3, 3, 5) = 0
        petleplanet(4, 1, 0) = 69
        petleplanet(4, 1, 1) = 46
        petleplanet(4, 1, 2) = 33
        petleplanet(4, 1, 3) = 12
        petleplanet(4, 1, 4) = 8
        petleplanet(4, 1, 5) = 2
        petleplanet(4, 2, 0) = 16
        petleplanet(4, 2, 1) = 9
        petleplanet(4, 2, 2) = 7
        petleplanet(4, 2, 3) = 4
        petleplanet(4, 2, 4) = 3
        petleplanet(4, 2, 5) = 0
        petleplanet(4, 3, 0) = 45
        petleplanet(4, 3, 1) = 27
        petleplanet(4, 3, 2) = 11
        petleplanet(4, 3, 3) = 6
        petleplanet(4, 3, 4) = 4
        petleplanet(4, 3, 5) = 0
        petleplanet(5, 1, 0) = 64
        petleplanet(5, 1, 1) = 61
        petleplanet(5, 1, 2) = 57
        petleplanet(5, 1, 3) = 39
        petleplanet(5, 1, 4) = 19
        petleplanet(5, 1, 5) = 5
        petleplanet(5, 2, 0) = 26
        petleplanet(5, 2, 1) = 22
        petleplanet(5, 2, 2) = 14
        petleplanet(5, 2, 3) = 9
        petleplanet(5, 2, 4) = 6
        petleplanet(5, 2, 5) = 1
        petleplanet(5, 3, 0) = 46
        petleplanet(5, 3, 1) = 43
        petleplanet(5, 3, 2) = 36
        petleplanet(5, 3, 3) = 28
        petleplanet(5, 3, 4) = 15
        petleplanet(5, 3, 5) = 7
        petleplanet(6, 1, 0) = 90
        petleplanet(6, 1, 1) = 79
        petleplanet(6, 1, 2) = 63
        petleplanet(6, 1, 3) = 48
        petleplanet(6, 1, 4) = 27
        petleplanet(6, 1, 5) = 12
        petleplanet(6, 2, 0) = 34
        petleplanet(6, 2, 1) = 32
        petleplanet(6, 2, 2) = 29
        petleplanet(6, 2, 3) = 21
        petleplanet(6, 2, 4) = 12
        petleplanet(6, 2, 5) = 2
        petleplanet(6, 3, 0) = 44
        petleplanet(6, 3, 1) = 38
        petleplanet(6, 3, 2) = 32
        petleplanet(6, 3, 3) = 28
        petleplanet(6, 3, 4) = 23
        petleplanet(6, 3, 5) = 18
        petleplanet(7, 1, 0) = 91
        petleplanet(7, 1, 1) = 57
        petleplanet(7, 1, 2) = 35
        petleplanet(7, 1, 3) = 18
        petleplanet(7, 1, 4) = 4
        petleplanet(7, 1, 5) = 0
        petleplanet(7, 2, 0) = 28
        petleplanet(7, 2, 1) = 20
        petleplanet(7, 2, 2) = 11
        petleplanet(7, 2, 3) = 4
        petleplanet(7, 2, 4) = 1
        petleplanet(7, 2, 5) = 0
        petleplanet(7, 3, 0) = 59
        petleplanet(7, 3, 1) = 35
        petleplanet(7, 3, 2) = 18
        petleplanet(7, 3, 3) = 10
        petleplanet(7, 3, 4) = 2
        petleplanet(7, 3, 5) = 0
        petleplanet(8, 1, 0) = 38
        petleplanet(8, 1, 1) = 18
        petleplanet(8, 1, 2) = 7
        petleplanet(8, 1, 3) = 4
        petleplanet(8, 1, 4) = 1
        petleplanet(8, 1, 5) = 0
        petleplanet(8, 2, 0) = 17
        petleplanet(8, 2, 1) = 13
        petleplanet(8, 2, 2) = 6
        petleplanet(8, 2, 3) = 4
        petleplanet(8, 2, 4) = 1
        petleplanet(8, 2, 5) = 0
        petleplanet(8, 3, 0) = 32
        petleplanet(8, 3, 1) = 15
        petleplanet(8, 3, 2) = 5
        petleplanet(8, 3, 3) = 1
        petleplanet(8, 3, 4) = 0
        petleplanet(8, 3, 5) = 0
        ' In this last block the third row equals the first block's third row, and the first row
        ' differs from the first block's first row only at positions 4 and 5.
        petleplanet(9, 1, 0) = 64
        petleplanet(9, 1, 1) = 34
        petleplanet(9, 1, 2) = 20
        petleplanet(9, 1, 3) = 7
        petleplanet(9, 1, 4) = 2
        petleplanet(9, 1, 5) = 0
        petleplanet(9, 2, 0) = 5
        petleplanet(9, 2, 1) = 7
        petleplanet(9, 2, 2) = 4
        petleplanet(9, 2, 3) = 3
        petleplanet(9, 2, 4) = 2
        petleplanet(9, 2, 5) = 0
        petleplanet(9, 3, 0) = 40
        petleplanet(9, 3, 1) = 10
        petleplanet(9, 3, 2) = 6
        petleplanet(9, 3, 3) = 2
        petleplanet(9, 3, 4) = 1
        petleplanet(9, 3, 5) = 0
    End Sub
End Module

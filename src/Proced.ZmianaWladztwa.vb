' Switches the planetary rulership scheme and swaps the stored person-name groups. zmienWladztwo
' is the entry point for a rulership change. It adjusts the Ceres/Eris display flags, packs all
' display flags into a byte, then calls WczytajWladztwo, ZapiszUstawienia and finally
' zmianaWladztwa to report the change. When nothing changed, it reports that the scheme was kept
' instead. Both reports compare iDruk(0) with iDruk(9) (codes 0 to 3) and are suppressed when
' horoskop is "animodar". zmienOsobe is independent and exchanges three-field name groups through
' swapString.
Partial Module Proced
    ''' <summary>
    ''' Reports the scheme change, treating iDruk(0) as the previous code and iDruk(9) as the new
    ''' one. Going by the texts, 0 is traditional Mars/Jupiter/Saturn, 1 is Uranus/Neptune/Pluto, 2
    ''' is single rulership with Ceres and Eris, and 3 is user-defined.
    ''' </summary>
    Public Sub zmianaWladztwa()
        If horoskop <> "animodar" Then
            ' Equal codes match no branch, so reselecting code 3, which zmienWladztwo still routes
            ' here, shows no message.
            If iDruk(0) = 0 And iDruk(9) = 1 Then
                MsgBox("Zmieniono władztwo z tradycyjnego władztwa Marsa, Jowisza i Saturna na nowe władztwo Urana, Neptuna i Plutona", MsgBoxStyle.Information, "Zmiana władztwa planetarnego")
            ElseIf iDruk(0) = 0 And iDruk(9) = 2 Then
                MsgBox("Zmieniono władztwo z tradycyjnego władztwa Marsa, Jowisza i Saturna na pojedyncze uwzględniające władztwo Ceres i Eris ", MsgBoxStyle.Information, "Zmiana władztwa planetarnego")
            ElseIf iDruk(0) = 0 And iDruk(9) = 3 Then
                MsgBox("Zmieniono władztwo z tradycyjnego władztwa Marsa, Jowisza i Saturna na władztwo zdefiniowane przez Użytkownika", MsgBoxStyle.Information, "Zmiana władztwa planetarnego")
            ElseIf iDruk(0) = 1 And iDruk(9) = 0 Then
                MsgBox("Zmieniono władztwo z władztwa Urana, Neptuna i Plutona na tradycyjne władztwo Marsa, Jowisza i Saturna", MsgBoxStyle.Information, "Zmiana władztwa planetarnego")
            ElseIf iDruk(0) = 1 And iDruk(9) = 2 Then
                MsgBox("Zmieniono władztwo z podwójnego władztwa Merkurego i Wenus na pojedyncze, uwzględniające władztwo Ceres i Eris", MsgBoxStyle.Information, "Zmiana władztwa planetarnego")
            ElseIf iDruk(0) = 1 And iDruk(9) = 3 Then
                MsgBox("Zmieniono władztwo z władztwa Urana, Neptuna i Plutona oraz podwójnego władztwa Merkurego i Wenus na władztwo zdefiniowane przez Użytkownika", MsgBoxStyle.Information, "Zmiana władztwa planetarnego")
            ElseIf iDruk(0) = 2 And iDruk(9) = 0 Then
                MsgBox("Zmieniono władztwo z pojedynczego, uwzględniającego władztwo Ceres i Eris na tradycyjne władztwo Marsa, Jowisza i Saturna", MsgBoxStyle.Information, "Zmiana władztwa planetarnego")
            ElseIf iDruk(0) = 2 And iDruk(9) = 1 Then
                MsgBox("Zmieniono władztwo z pojedynczego władztwa uwzględniającego władztwo Ceres i Eris na podwójne władztwo Merkurego i Wenus ", MsgBoxStyle.Information, "Zmiana władztwa planetarnego")
            ElseIf iDruk(0) = 2 And iDruk(9) = 3 Then
                MsgBox("Zmieniono władztwo z pojedynczego władztwa uwzględniającego władztwo Ceres i Eris na władztwo zdefiniowane przez Użytkownika", MsgBoxStyle.Information, "Zmiana władztwa planetarnego")
            ElseIf iDruk(0) = 3 And iDruk(9) = 0 Then
                MsgBox("Zmieniono władztwo z władztwa zdefiniowanego przez Użytkownika na tradycyjne władztwo Marsa, Jowisza i Saturna", MsgBoxStyle.Information, "Zmiana władztwa planetarnego")
            ElseIf iDruk(0) = 3 And iDruk(9) = 1 Then
                MsgBox("Zmieniono władztwo z władztwa zdefiniowanego przez Użytkownika na władztwo Urana, Neptuna i Plutona oraz podwójne władztwo Merkurego i Wenus", MsgBoxStyle.Information, "Zmiana władztwa planetarnego")
            ElseIf iDruk(0) = 3 And iDruk(9) = 2 Then
                MsgBox("Zmieniono władztwo z władztwa zdefiniowanego przez Użytkownika na pojedyncze władztwo uwzględniające władztwo Ceres i Eris ", MsgBoxStyle.Information, "Zmiana władztwa planetarnego")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Picks the group to exchange by comparing parametr with osobaA1pam, then osoba1, then
    ''' osobaA1; the first match wins, and no match does nothing.
    ''' </summary>
    Public Sub zmienOsobe(parametr As String)
        If parametr = osobaA1pam Then
            swapString(osobaA1pam, osobaA1)
            swapString(osobaA2pam, osobaA2)
            swapString(osobaA3pam, osobaA3)
        ElseIf parametr = osoba1 Then
            ' For Lunariusz, Solariusz and Planetariusz charts the first name field stays in
            ' place, while the second and third fields are still exchanged.
            If nieradixc = "Lunariusz" Or nieradixc = "Solariusz" Or nieradixc = "Planetariusz" Then
            Else
                swapString(osoba1, osobaA1)
            End If
            swapString(osoba2, osobaA2)
            swapString(osoba3, osobaA3)
        ElseIf parametr = osobaA1 Then
            ' This branch pairs the saved A fields with the main osoba fields, not with the osobaA
            ' fields.
            swapString(osobaA1pam, osoba1)
            swapString(osobaA2pam, osoba2)
            swapString(osobaA3pam, osoba3)
        End If
    End Sub
    Public Sub zmienWladztwo()
        ' Code 3 passes even when iDruk(0) equals iDruk(9), so a user-defined scheme is always
        ' reloaded and saved; other unchanged codes only get the "kept" message.
        If iDruk(0) <> iDruk(9) Or iDruk(9) = 3 Then
            ' Scheme 2 forces both Ceres and Eris on when either is off; scheme 3 copies both
            ' flags from dekCer and dekEri.
            If iDruk(9) = 2 And (Not wysCer Or Not wysEri) Then
                wysCer = True
                wysEri = True
            ElseIf iDruk(9) = 3 Then
                wysCer = dekCer
                wysEri = dekEri
            End If
            ' A VB True is -1, so each negated flag adds 0 or its bit weight: Ceres 1, Eris 2,
            ' wysCzK 4, wysChi 8, wysVtx 16, wysPkt 32, wysPla 64. The maximum, 127, fits a Byte.
            ' For example, only Ceres and Eris on gives 3.
            wyswietl = CByte(-wysCer - 2 * wysEri - 4 * wysCzK - 8 * wysChi - 16 * wysVtx - 32 * wysPkt - 64 * wysPla)
            iDruk(7) = wyswietl
            ' iDruk(7) is set before the load and save calls, and the change message is shown only
            ' after both.
            WczytajWladztwo()
            ZapiszUstawienia()
            zmianaWladztwa()
        ElseIf horoskop <> "animodar" Then
            If iDruk(9) = 0 Then
                MsgBox("Zachowano tradycyjne władztwo planetarne Marsza, Jowisza i Saturna ", MsgBoxStyle.Information, "Zachowanie ustawień władztwa planetarnego")
            ElseIf iDruk(9) = 1 Then
                MsgBox("Zachowano podwójne władztwo planetarne Merkurego i Wenus ", MsgBoxStyle.Information, "Zachowanie ustawień władztwa planetarnego")
            ElseIf iDruk(9) = 2 Then
                MsgBox("Zachowano nowe władztwo planetarne Ceres i Eris ", MsgBoxStyle.Information, "Zachowanie ustawień władztwa planetarnego")
            ElseIf iDruk(9) = 3 Then
                MsgBox("Zachowano władztwo zdefiniowane przez Użytkownika ", MsgBoxStyle.Information, "Zachowanie ustawień władztwa planetarnego")
            End If
        End If
    End Sub
End Module

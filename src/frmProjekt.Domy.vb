' Keeps twelve positions in opposite pairs (1↔7, 2↔8, 3↔9, 4↔10, 5↔11, 6↔12), each with a symbol
' list (z), a 0–29 value (s) and a 0–59 value (m). Choosing a symbol finds it among the first
' twelve characters of zzod, stores its 30-step angle in de(n), and puts the symbol six places
' further round the cycle into the opposite list. The s and m values are checked on LostFocus, and
' on each change they are copied to the opposite position. Three more symbol lists
' (lst128z–lst130z) only store an angle into da(1..3) and have no partner.
Partial Class frmProjekt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps the chosen symbol to its place i in zzod and stores angle 30*(i-1) in de(4). It also
    ''' gives lst10z, the opposite position, the symbol six places away.
    ''' </summary>
    Private Sub lst4z_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst4z.SelectedItemChanged
        ' An empty or blank choice clears the opposite list but leaves de(4) as it was. Text that
        ' matches no zzod character changes neither de(4) nor lst10z.
        If Trim(lst4z.Text) = "" Then
            lst10z.Text = ""
            Exit Sub
        End If
        ' The loop does not stop at a match, so if zzod held the same character twice, the later
        ' position would set de and the partner.
        For i As Byte = 1 To 12
            If lst4z.Text = Mid(zzod, i, 1) Then
                ' Example: the third zzod character gives i=3, so de(4)=60; i runs 1..12, so the
                ' angle is always one of 0, 30 … 330.
                de(4) = 30 * (i - 1)
                ' Places 1–6 pair with 7–12 by adding or subtracting six: i=3 puts zzod's 9th
                ' character into lst10z, and i=9 puts the 3rd. If lst10z's own handler then runs,
                ' it maps back to this same symbol, so the exchange settles instead of cycling.
                If i < 7 Then : lst10z.Text = Mid(zzod, i + 6, 1) : Else : lst10z.Text = Mid(zzod, i - 6, 1) : End If
            End If
        Next

    End Sub
    Private Sub lst5z_LostFocus(sender As Object, e As EventArgs) Handles lst5z.LostFocus

    End Sub

    ''' <summary>
    ''' Same mapping for position 5, storing into de(5) and answering in lst11z. Example: the 7th
    ''' zzod character gives de(5)=180 and sends the 1st character to lst11z.
    ''' </summary>
    Private Sub lst5z_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst5z.SelectedItemChanged
        If Trim(lst5z.Text) = "" Then
            lst11z.Text = ""
            Exit Sub
        End If
        For i As Byte = 1 To 12
            If lst5z.Text = Mid(zzod, i, 1) Then
                de(5) = 30 * (i - 1)
                If i < 7 Then : lst11z.Text = Mid(zzod, i + 6, 1) : Else : lst11z.Text = Mid(zzod, i - 6, 1) : End If
            End If
        Next

    End Sub
    Private Sub lst6z_LostFocus(sender As Object, e As EventArgs) Handles lst6z.LostFocus

    End Sub

    ''' <summary>
    ''' Position 6 pairs with 12. Example: the 12th zzod character gives de(6)=330, and i-6 puts the
    ''' 6th character into lst12z.
    ''' </summary>
    Private Sub lst6z_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst6z.SelectedItemChanged
        If Trim(lst6z.Text) = "" Then
            lst12z.Text = ""
            Exit Sub
        End If
        For i As Byte = 1 To 12
            If lst6z.Text = Mid(zzod, i, 1) Then
                de(6) = 30 * (i - 1)
                If i < 7 Then : lst12z.Text = Mid(zzod, i + 6, 1) : Else : lst12z.Text = Mid(zzod, i - 6, 1) : End If
            End If
        Next

    End Sub
    Private Sub lst7z_LostFocus(sender As Object, e As EventArgs) Handles lst7z.LostFocus

    End Sub

    ''' <summary>
    ''' Position 7 reverses the pairing and writes into lst1z. Position 1's angle is therefore kept
    ''' consistent only through this opposite symbol, not through de(7).
    ''' </summary>
    Private Sub lst7z_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst7z.SelectedItemChanged
        If Trim(lst7z.Text) = "" Then
            lst1z.Text = ""
            Exit Sub
        End If
        For i As Byte = 1 To 12
            If lst7z.Text = Mid(zzod, i, 1) Then
                de(7) = 30 * (i - 1)
                If i < 7 Then : lst1z.Text = Mid(zzod, i + 6, 1) : Else : lst1z.Text = Mid(zzod, i - 6, 1) : End If
            End If
        Next

    End Sub
    Private Sub lst8z_LostFocus(sender As Object, e As EventArgs) Handles lst8z.LostFocus

    End Sub

    ''' <summary>
    ''' Position 8 stores into de(8) and answers in lst2z. Example: the 1st character gives de(8)=0
    ''' and the 7th character for lst2z.
    ''' </summary>
    Private Sub lst8z_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst8z.SelectedItemChanged
        If Trim(lst8z.Text) = "" Then
            lst2z.Text = ""
            Exit Sub
        End If
        For i As Byte = 1 To 12
            If lst8z.Text = Mid(zzod, i, 1) Then
                de(8) = 30 * (i - 1)
                If i < 7 Then : lst2z.Text = Mid(zzod, i + 6, 1) : Else : lst2z.Text = Mid(zzod, i - 6, 1) : End If
            End If
        Next

    End Sub
    Private Sub lst9z_LostFocus(sender As Object, e As EventArgs) Handles lst9z.LostFocus

    End Sub

    ''' <summary>
    ''' Position 9 stores into de(9) and answers in lst3z; a blank choice here clears lst3z.
    ''' </summary>
    Private Sub lst9z_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst9z.SelectedItemChanged
        If Trim(lst9z.Text) = "" Then
            lst3z.Text = ""
            Exit Sub
        End If
        For i As Byte = 1 To 12
            If lst9z.Text = Mid(zzod, i, 1) Then
                de(9) = 30 * (i - 1)
                If i < 7 Then : lst3z.Text = Mid(zzod, i + 6, 1) : Else : lst3z.Text = Mid(zzod, i - 6, 1) : End If
            End If
        Next

    End Sub
    Private Sub lst10z_LostFocus(sender As Object, e As EventArgs) Handles lst10z.LostFocus


    End Sub

    ''' <summary>
    ''' Position 10 closes the 4↔10 pair. It stores de(10) and writes lst4z, whose handler writes
    ''' lst10z again with the same symbol.
    ''' </summary>
    Private Sub lst10z_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst10z.SelectedItemChanged
        If Trim(lst10z.Text) = "" Then
            lst4z.Text = ""
            Exit Sub
        End If
        For i As Byte = 1 To 12
            If lst10z.Text = Mid(zzod, i, 1) Then
                de(10) = 30 * (i - 1)
                If i < 7 Then : lst4z.Text = Mid(zzod, i + 6, 1) : Else : lst4z.Text = Mid(zzod, i - 6, 1) : End If
            End If
        Next

    End Sub
    Private Sub lst11z_LostFocus(sender As Object, e As EventArgs) Handles lst11z.LostFocus

    End Sub

    ''' <summary>
    ''' Position 11 stores de(11) and writes lst5z. Example: the 5th character gives de(11)=120 and
    ''' the 11th character for lst5z.
    ''' </summary>
    Private Sub lst11z_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst11z.SelectedItemChanged
        If Trim(lst11z.Text) = "" Then
            lst5z.Text = ""
            Exit Sub
        End If
        For i As Byte = 1 To 12
            If lst11z.Text = Mid(zzod, i, 1) Then
                de(11) = 30 * (i - 1)
                If i < 7 Then : lst5z.Text = Mid(zzod, i + 6, 1) : Else : lst5z.Text = Mid(zzod, i - 6, 1) : End If
            End If
        Next

    End Sub
    Private Sub lst12z_LostFocus(sender As Object, e As EventArgs) Handles lst12z.LostFocus

    End Sub

    ''' <summary>
    ''' Position 12 stores de(12) and writes lst6z, the last of the six opposite pairs.
    ''' </summary>
    Private Sub lst12z_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst12z.SelectedItemChanged
        If Trim(lst12z.Text) = "" Then
            lst6z.Text = ""
            Exit Sub
        End If
        For i As Byte = 1 To 12
            If lst12z.Text = Mid(zzod, i, 1) Then
                de(12) = 30 * (i - 1)
                If i < 7 Then : lst6z.Text = Mid(zzod, i + 6, 1) : Else : lst6z.Text = Mid(zzod, i - 6, 1) : End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' Rejects values outside 0–29 by clearing the box and taking focus back, so the user cannot
    ''' leave it with an out-of-range number.
    ''' </summary>
    Private Sub lst1s_LostFocus(sender As Object, e As EventArgs) Handles lst1s.LostFocus

        ' Val reads the leading number and ignores trailing text, so "12abc" counts as 12 and
        ' passes. "45" and "-3" fail and are cleared.
        If Val(lst1s.Text) > 29 Or Val(lst1s.Text) < 0 Then
            lst1s.Text = ""
            lst1s.Focus()
            Exit Sub
        End If
        ' Text whose value is zero but which is not "00" or empty becomes "00". Example: "0" or
        ' "x" (Val gives 0) becomes "00"; "5" stays "5" without padding; an empty box stays empty.
        If Val(lst1s.Text) = 0 And lst1s.Text <> "00" And lst1s.Text <> "" Then lst1s.Text = "00"
    End Sub

    ''' <summary>
    ''' Copies the value as typed, unvalidated, to the opposite position 7. Position 7's handler
    ''' copies back the same text, so the pair always shows one value.
    ''' </summary>
    Private Sub lst1s_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst1s.SelectedItemChanged
        lst7s.Text = lst1s.Text
    End Sub

    ''' <summary>
    ''' Same 0–29 check for position 2, whose value mirrors to position 8.
    ''' </summary>
    Private Sub lst2s_LostFocus(sender As Object, e As EventArgs) Handles lst2s.LostFocus

        If Val(lst2s.Text) > 29 Or Val(lst2s.Text) < 0 Then
            lst2s.Text = ""
            lst2s.Focus()
            Exit Sub
        End If
        If Val(lst2s.Text) = 0 And lst2s.Text <> "00" And lst2s.Text <> "" Then lst2s.Text = "00"
    End Sub

    Private Sub lst2s_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst2s.SelectedItemChanged
        lst8s.Text = lst2s.Text
    End Sub

    Private Sub lst3s_LostFocus(sender As Object, e As EventArgs) Handles lst3s.LostFocus

        If Val(lst3s.Text) > 29 Or Val(lst3s.Text) < 0 Then
            lst3s.Text = ""
            lst3s.Focus()
            Exit Sub
        End If
        If Val(lst3s.Text) = 0 And lst3s.Text <> "00" And lst3s.Text <> "" Then lst3s.Text = "00"
    End Sub

    Private Sub lst3s_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst3s.SelectedItemChanged
        lst9s.Text = lst3s.Text
    End Sub

    ''' <summary>
    ''' Position 4's check; a value such as "30" is cleared and focus returns here before anything
    ''' else can use the box.
    ''' </summary>
    Private Sub lst4s_LostFocus(sender As Object, e As EventArgs) Handles lst4s.LostFocus

        If Val(lst4s.Text) > 29 Or Val(lst4s.Text) < 0 Then
            lst4s.Text = ""
            lst4s.Focus()
            Exit Sub
        End If
        If Val(lst4s.Text) = 0 And lst4s.Text <> "00" And lst4s.Text <> "" Then lst4s.Text = "00"
    End Sub

    Private Sub lst4s_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst4s.SelectedItemChanged
        lst10s.Text = lst4s.Text
    End Sub

    Private Sub lst5s_LostFocus(sender As Object, e As EventArgs) Handles lst5s.LostFocus

        If Val(lst5s.Text) > 29 Or Val(lst5s.Text) < 0 Then
            lst5s.Text = ""
            lst5s.Focus()
            Exit Sub
        End If
        If Val(lst5s.Text) = 0 And lst5s.Text <> "00" And lst5s.Text <> "" Then lst5s.Text = "00"
    End Sub

    Private Sub lst5s_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst5s.SelectedItemChanged
        lst11s.Text = lst5s.Text
    End Sub

    Private Sub lst6s_LostFocus(sender As Object, e As EventArgs) Handles lst6s.LostFocus

        If Val(lst6s.Text) > 29 Or Val(lst6s.Text) < 0 Then
            lst6s.Text = ""
            lst6s.Focus()
            Exit Sub
        End If
        If Val(lst6s.Text) = 0 And lst6s.Text <> "00" And lst6s.Text <> "" Then lst6s.Text = "00"
    End Sub

    Private Sub lst6s_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst6s.SelectedItemChanged
        lst12s.Text = lst6s.Text
    End Sub

    ''' <summary>
    ''' Checks on the second half of the cycle (7–12) use the same rule, so a value is held to 0–29
    ''' whichever side of the pair it is typed on.
    ''' </summary>
    Private Sub lst7s_LostFocus(sender As Object, e As EventArgs) Handles lst7s.LostFocus

        If Val(lst7s.Text) > 29 Or Val(lst7s.Text) < 0 Then
            lst7s.Text = ""
            lst7s.Focus()
            Exit Sub
        End If
        If Val(lst7s.Text) = 0 And lst7s.Text <> "00" And lst7s.Text <> "" Then lst7s.Text = "00"
    End Sub

    Private Sub lst7s_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst7s.SelectedItemChanged
        lst1s.Text = lst7s.Text
    End Sub

    Private Sub lst8s_LostFocus(sender As Object, e As EventArgs) Handles lst8s.LostFocus

        If Val(lst8s.Text) > 29 Or Val(lst8s.Text) < 0 Then
            lst8s.Text = ""
            lst8s.Focus()
            Exit Sub
        End If
        If Val(lst8s.Text) = 0 And lst8s.Text <> "00" And lst8s.Text <> "" Then lst8s.Text = "00"
    End Sub

    Private Sub lst8s_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst8s.SelectedItemChanged
        lst2s.Text = lst8s.Text
    End Sub

    Private Sub lst9s_LostFocus(sender As Object, e As EventArgs) Handles lst9s.LostFocus

        If Val(lst9s.Text) > 29 Or Val(lst9s.Text) < 0 Then
            lst9s.Text = ""
            lst9s.Focus()
            Exit Sub
        End If
        If Val(lst9s.Text) = 0 And lst9s.Text <> "00" And lst9s.Text <> "" Then lst9s.Text = "00"
    End Sub

    Private Sub lst9s_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst9s.SelectedItemChanged
        lst3s.Text = lst9s.Text
    End Sub

    Private Sub lst10s_LostFocus(sender As Object, e As EventArgs) Handles lst10s.LostFocus

        If Val(lst10s.Text) > 29 Or Val(lst10s.Text) < 0 Then
            lst10s.Text = ""
            lst10s.Focus()
            Exit Sub
        End If
        If Val(lst10s.Text) = 0 And lst10s.Text <> "00" And lst10s.Text <> "" Then lst10s.Text = "00"
    End Sub

    Private Sub lst10s_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst10s.SelectedItemChanged
        lst4s.Text = lst10s.Text
    End Sub

    Private Sub lst11s_LostFocus(sender As Object, e As EventArgs) Handles lst11s.LostFocus

        If Val(lst11s.Text) > 29 Or Val(lst11s.Text) < 0 Then
            lst11s.Text = ""
            lst11s.Focus()
            Exit Sub
        End If
        If Val(lst11s.Text) = 0 And lst11s.Text <> "00" And lst11s.Text <> "" Then lst11s.Text = "00"
    End Sub

    Private Sub lst11s_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst11s.SelectedItemChanged
        lst5s.Text = lst11s.Text
    End Sub

    Private Sub lst12s_LostFocus(sender As Object, e As EventArgs) Handles lst12s.LostFocus

        If Val(lst12s.Text) > 29 Or Val(lst12s.Text) < 0 Then
            lst12s.Text = ""
            lst12s.Focus()
            Exit Sub
        End If
        If Val(lst12s.Text) = 0 And lst12s.Text <> "00" And lst12s.Text <> "" Then lst12s.Text = "00"
    End Sub

    Private Sub lst12s_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst12s.SelectedItemChanged
        lst6s.Text = lst12s.Text
    End Sub

    ''' <summary>
    ''' The m boxes use the same rule with a 0–59 range. Example: "60" is cleared and refocused,
    ''' while "59" and "07" stay as typed.
    ''' </summary>
    Private Sub lst1m_LostFocus(sender As Object, e As EventArgs) Handles lst1m.LostFocus

        If Val(lst1m.Text) > 59 Or Val(lst1m.Text) < 0 Then
            lst1m.Text = ""
            lst1m.Focus()
            Exit Sub
        End If
        If Val(lst1m.Text) = 0 And lst1m.Text <> "00" And lst1m.Text <> "" Then lst1m.Text = "00"
    End Sub

    Private Sub lst1m_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst1m.SelectedItemChanged
        ' Mirrors the 0–59 value from position 1 to position 7.
        lst7m.Text = lst1m.Text
    End Sub

    Private Sub lst2m_LostFocus(sender As Object, e As EventArgs) Handles lst2m.LostFocus

        If Val(lst2m.Text) > 59 Or Val(lst2m.Text) < 0 Then
            lst2m.Text = ""
            lst2m.Focus()
            Exit Sub
        End If
        If Val(lst2m.Text) = 0 And lst2m.Text <> "00" And lst2m.Text <> "" Then lst2m.Text = "00"
    End Sub

    Private Sub lst2m_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst2m.SelectedItemChanged
        lst8m.Text = lst2m.Text
    End Sub

    ''' <summary>
    ''' Handles MarginChanged as well as LostFocus, so the same 0–59 check also runs when this box's
    ''' margin changes.
    ''' </summary>
    Private Sub lst3m_MarginChanged(sender As Object, e As EventArgs) Handles lst3m.MarginChanged, lst3m.LostFocus

        If Val(lst3m.Text) > 59 Or Val(lst3m.Text) < 0 Then
            lst3m.Text = ""
            lst3m.Focus()
            Exit Sub
        End If
        If Val(lst3m.Text) = 0 And lst3m.Text <> "00" And lst3m.Text <> "" Then lst3m.Text = "00"
    End Sub

    Private Sub lst3m_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst3m.SelectedItemChanged
        lst9m.Text = lst3m.Text
    End Sub

    Private Sub lst4m_LostFocus(sender As Object, e As EventArgs) Handles lst4m.LostFocus

        If Val(lst4m.Text) > 59 Or Val(lst4m.Text) < 0 Then
            lst4m.Text = ""
            lst4m.Focus()
            Exit Sub
        End If
        If Val(lst4m.Text) = 0 And lst4m.Text <> "00" And lst4m.Text <> "" Then lst4m.Text = "00"
    End Sub

    Private Sub lst4m_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst4m.SelectedItemChanged
        lst10m.Text = lst4m.Text
    End Sub

    Private Sub lst5m_LostFocus(sender As Object, e As EventArgs) Handles lst5m.LostFocus

        If Val(lst5m.Text) > 59 Or Val(lst5m.Text) < 0 Then
            lst5m.Text = ""
            lst5m.Focus()
            Exit Sub
        End If
        If Val(lst5m.Text) = 0 And lst5m.Text <> "00" And lst5m.Text <> "" Then lst5m.Text = "00"
    End Sub

    Private Sub lst5m_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst5m.SelectedItemChanged
        lst11m.Text = lst5m.Text
    End Sub

    Private Sub lst6m_LostFocus(sender As Object, e As EventArgs) Handles lst6m.LostFocus

        If Val(lst6m.Text) > 59 Or Val(lst6m.Text) < 0 Then
            lst6m.Text = ""
            lst6m.Focus()
            Exit Sub
        End If
        If Val(lst6m.Text) = 0 And lst6m.Text <> "00" And lst6m.Text <> "" Then lst6m.Text = "00"
    End Sub

    Private Sub lst6m_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst6m.SelectedItemChanged
        lst12m.Text = lst6m.Text
    End Sub

    Private Sub lst7m_LostFocus(sender As Object, e As EventArgs) Handles lst7m.LostFocus

        If Val(lst7m.Text) > 59 Or Val(lst7m.Text) < 0 Then
            lst7m.Text = ""
            lst7m.Focus()
            Exit Sub
        End If
        If Val(lst7m.Text) = 0 And lst7m.Text <> "00" And lst7m.Text <> "" Then lst7m.Text = "00"
    End Sub

    Private Sub lst7m_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst7m.SelectedItemChanged
        lst1m.Text = lst7m.Text
    End Sub

    ''' <summary>
    ''' Position 8's check; out-of-range text is cleared before it can be mirrored on the next
    ''' change.
    ''' </summary>
    Private Sub lst8m_LostFocus(sender As Object, e As EventArgs) Handles lst8m.LostFocus

        If Val(lst8m.Text) > 59 Or Val(lst8m.Text) < 0 Then
            lst8m.Text = ""
            lst8m.Focus()
            Exit Sub
        End If
        If Val(lst8m.Text) = 0 And lst8m.Text <> "00" And lst8m.Text <> "" Then lst8m.Text = "00"
    End Sub

    Private Sub lst8m_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst8m.SelectedItemChanged
        lst2m.Text = lst8m.Text
    End Sub

    Private Sub lst9m_LostFocus(sender As Object, e As EventArgs) Handles lst9m.LostFocus

        If Val(lst9m.Text) > 59 Or Val(lst9m.Text) < 0 Then
            lst9m.Text = ""
            lst9m.Focus()
            Exit Sub
        End If
        If Val(lst9m.Text) = 0 And lst9m.Text <> "00" And lst9m.Text <> "" Then lst9m.Text = "00"
    End Sub

    Private Sub lst9m_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst9m.SelectedItemChanged
        lst3m.Text = lst9m.Text
    End Sub

    Private Sub lst10m_LostFocus(sender As Object, e As EventArgs) Handles lst10m.LostFocus

        If Val(lst10m.Text) > 59 Or Val(lst10m.Text) < 0 Then
            lst10m.Text = ""
            lst10m.Focus()
            Exit Sub
        End If
        If Val(lst10m.Text) = 0 And lst10m.Text <> "00" And lst10m.Text <> "" Then lst10m.Text = "00"
    End Sub

    Private Sub lst10m_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst10m.SelectedItemChanged
        lst4m.Text = lst10m.Text
    End Sub

    Private Sub lst11m_LostFocus(sender As Object, e As EventArgs) Handles lst11m.LostFocus

        If Val(lst11m.Text) > 59 Or Val(lst11m.Text) < 0 Then
            lst11m.Text = ""
            lst11m.Focus()
            Exit Sub
        End If
        If Val(lst11m.Text) = 0 And lst11m.Text <> "00" And lst11m.Text <> "" Then lst11m.Text = "00"
    End Sub

    Private Sub lst11m_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst11m.SelectedItemChanged
        lst5m.Text = lst11m.Text
    End Sub

    Private Sub lst12m_LostFocus(sender As Object, e As EventArgs) Handles lst12m.LostFocus

        If Val(lst12m.Text) > 59 Or Val(lst12m.Text) < 0 Then
            lst12m.Text = ""
            lst12m.Focus()
            Exit Sub
        End If
        If Val(lst12m.Text) = 0 And lst12m.Text <> "00" And lst12m.Text <> "" Then lst12m.Text = "00"
    End Sub

    ''' <summary>
    ''' Ends the m mirroring with 12 → 6, so all six m pairs stay linked in both directions.
    ''' </summary>
    Private Sub lst12m_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst12m.SelectedItemChanged
        lst6m.Text = lst12m.Text
    End Sub


    Private Sub lst128z_LostFocus(sender As Object, e As EventArgs) Handles lst128z.LostFocus

    End Sub

    ''' <summary>
    ''' Stores the chosen symbol's angle into da(1) only; no opposite list is updated. Blank or
    ''' unmatched text leaves da(1) unchanged.
    ''' </summary>
    Private Sub lst128z_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst128z.SelectedItemChanged
        If Trim(lst128z.Text) = "" Then Exit Sub
        For i As Byte = 1 To 12
            ' Exits at the first match, so with repeated characters the earliest zzod position
            ' wins, unlike the de handlers. Example: the 4th character gives da(1)=90.
            If lst128z.Text = Mid(zzod, i, 1) Then da(1) = 30 * (i - 1) : Exit Sub
        Next

    End Sub
    Private Sub lst129z_LostFocus(sender As Object, e As EventArgs) Handles lst129z.LostFocus


    End Sub

    ''' <summary>
    ''' Same lookup for da(2). Example: the 12th zzod character gives da(2)=330.
    ''' </summary>
    Private Sub lst129z_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst129z.SelectedItemChanged
        If Trim(lst129z.Text) = "" Then Exit Sub
        For i As Byte = 1 To 12
            If lst129z.Text = Mid(zzod, i, 1) Then da(2) = 30 * (i - 1) : Exit Sub
        Next

    End Sub
    Private Sub lst130z_LostFocus(sender As Object, e As EventArgs) Handles lst130z.LostFocus

    End Sub
    ''' <summary>
    ''' Same lookup for da(3). Any of the twelve characters gives a multiple of 30 from 0 to 330.
    ''' </summary>
    Private Sub lst130z_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst130z.SelectedItemChanged
        If Trim(lst130z.Text) = "" Then Exit Sub
        For i As Byte = 1 To 12
            If lst130z.Text = Mid(zzod, i, 1) Then da(3) = 30 * (i - 1) : Exit Sub
        Next

    End Sub
    Private Sub lst131z_LostFocus(sender As Object, e As EventArgs) Handles lst131z.LostFocus

    End Sub

End Class

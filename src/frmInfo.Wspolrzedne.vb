' Handles the form's coordinate entry. Choosing a country in the combo box fills txtPanstwo and
' ptw, then unlocks and focuses the coordinate fields. Leaving the N/S field, with mpol equal to
' "z", either reports the first empty field or converts degrees and minutes into signed decimal
' values bm and lm. ZnajdzTetke then runs, and tetka is shown in txtTablica. Once blokMsgBox is
' set, this handler skips the check and conversion on later leaves.
Partial Public Class frmInfo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set after a warning or a rejected lookup; nothing in this code clears it.
    ''' </summary>
    Private blokMsgBox As Boolean

    Private Sub txtNS_Leave(sender As Object, e As EventArgs) Handles txtNS.Leave
        If txtNS.Text = "N" Or txtNS.Text = "S" Then
            If Not blokMsgBox And mpol = "z" Then
                If txtDlugStopien.Text = "" Or txtDlugMinuty.Text = "" Or txtWE.Text = "" Or txtSzerStopien.Text = "" Or txtSzerMinuty.Text = "" Or txtNS.Text = "" Then
                    MsgBox("Uzupełnij współrzędne geograficzne", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                    ' Focus goes to the first empty field, in the order longitude degrees,
                    ' minutes, W/E, then latitude degrees and minutes.
                    blokMsgBox = True
                    If txtDlugStopien.Text = "" Then
                        txtDlugStopien.Focus()
                        Exit Sub
                    End If
                    If txtDlugMinuty.Text = "" Then
                        txtDlugMinuty.Focus()
                        Exit Sub
                    End If
                    If txtWE.Text = "" Then
                        txtWE.Focus()
                        Exit Sub
                    End If
                    If txtSzerStopien.Text = "" Then
                        txtSzerStopien.Focus()
                        Exit Sub
                    End If
                    If txtSzerMinuty.Text = "" Then
                        txtSzerMinuty.Focus()
                        Exit Sub
                    End If
                    If txtNS.Text = "" Then
                        txtNS.Focus()
                        Exit Sub
                    End If
                Else
                    ' Degrees plus minutes over 60, e.g. 52 and 30 give 52.5; Val yields 0 for
                    ' non-numeric text.
                    bm = Val(txtSzerStopien.Text) + (Val(txtSzerMinuty.Text) / 60)
                    lm = Val(txtDlugStopien.Text) + (Val(txtDlugMinuty.Text) / 60)
                    If txtWE.Text = "W" Then lm = -lm
                    ' West and south are negative, so 21°W becomes -21.
                    If txtNS.Text = "S" Then bm = -bm
                    ZnajdzTetke()
                    ' A rejected result sends focus back to longitude degrees instead of filling
                    ' txtTablica.
                    If Akcept = False Then
                        blokMsgBox = True
                        txtDlugStopien.Focus()
                        Exit Sub
                    End If
                    txtTablica.Text = Trim(tetka)
                    Exit Sub
                End If
            End If
        End If
    End Sub
    Private Sub cboPanstwo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPanstwo.SelectedIndexChanged
        'funkcja zwraca nazwę kraju, po nazwie stanu
        Dim i As Integer
        ' Keeps the text before the last hyphen, dropping the character before it: "USA - Texas"
        ' gives "USA".
        If Microsoft.VisualBasic.Left(cboPanstwo.Text, 3) = "USA" Or Microsoft.VisualBasic.Left(cboPanstwo.Text, 6) = "Canada" Then
            For i = 1 To Len(cboPanstwo.Text)
                If Mid(cboPanstwo.Text, i, 1) = "-" Then
                    txtPanstwo.Text = Microsoft.VisualBasic.Left(cboPanstwo.Text, i - 2)
                End If
            Next
        Else
            txtPanstwo.Text = cboPanstwo.Text
        End If
        ptw = Trim(txtPanstwo.Text)
        ' Moves the combo box behind the other controls before the coordinate fields are unlocked.
        cboPanstwo.SendToBack()
        txtDlugStopien.ReadOnly = False
        txtDlugMinuty.ReadOnly = False
        txtSzerStopien.ReadOnly = False
        txtSzerMinuty.ReadOnly = False
        txtDlugStopien.Focus()
    End Sub
End Class

' Lets the user assign ruling planets to signs by clicking text boxes, where each box stands for
' one sign number from 1 to 11 and shows one character taken from pla. The form-level array ds
' records up to two ruled sign numbers for each planet index 1 to 12, in rows 1 and 2, with 0
' meaning an empty slot. Clicking a filled box removes the matching entry from ds and empties the
' box. Clicking an empty box writes the planet at index j+1 into the box and into a free ds slot,
' unless that planet already rules this sign or already has two signs. All handlers share ds, pla
' and j, so j must hold the zero-based index of the planet to place before an empty box is
' clicked.
Partial Public Class frmWładztwo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles sign number 1. This box and the boxes for signs 2 and 3 look at row 2 of ds before
    ''' row 1, both when clearing and when filling.
    ''' </summary>
    Private Sub txtDS20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS20.Click
        Dim a As Byte
        ' A read-only box ignores clicks and leaves ds untouched.
        If txtDS20.ReadOnly = True Then Exit Sub
        ' A filled box means this click removes an assignment instead of adding one.
        If txtDS20.Text <> "" Then
            ' Looks for the planet whose row-2 slot holds sign 1 and whose character in pla equals
            ' the box text. Mid is one-based, so loop index a maps to planet a+1.
            For a = 0 To 11
                If ds(2, a + 1) = 1 And txtDS20.Text = Mid(pla, a + 1, 1) Then
                    ds(2, a + 1) = 0 : Exit For
                End If
            Next
            ' A For loop that ends without Exit For leaves a at 12, so row 1 is searched only when
            ' row 2 had no match. If neither row matches, ds is unchanged but the box is still
            ' emptied.
            If a = 12 Then
                For a = 0 To 11
                    If ds(1, a + 1) = 1 And txtDS20.Text = Mid(pla, a + 1, 1) Then
                        ds(1, a + 1) = 0 : Exit For
                    End If
                Next
            End If
            txtDS20.Text = ""
            ' The test at label 1 sees an empty box, so this jump just ends the handler without
            ' recording anything new.
            GoTo 1
        End If
        ' Planet j already has sign 1 in one of its slots, so adding it again would store a
        ' duplicate.
        If ds(1, j + 1) = 1 Or ds(2, j + 1) = 1 Then
            MsgBox("Wpisywana planeta jest już władcą tego znaku", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
            txtDS20.Text = "" : Exit Sub
        ElseIf ds(1, j + 1) > 0 And ds(2, j + 1) > 0 Then
            MsgBox("Wpisywana planeta jest już władcą dwóch znaków", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
            txtDS20.Text = "" : Exit Sub
        End If
        ' For example, j=2 puts the third character of pla into the box and later updates column 3
        ' of ds.
        txtDS20.Text = Mid(pla, j + 1, 1)
1:      If txtDS20.Text <> "" Then
            ' The checks above rule out both slots being above zero, so a new assignment normally
            ' finds room here.
            If ds(2, j + 1) = 0 Then
                ds(2, j + 1) = 1
            ElseIf ds(1, j + 1) = 0 Then
                ds(1, j + 1) = 1
            End If
        End If
    End Sub
    ''' <summary>
    ''' Follows the same flow as the sign 1 handler, for sign number 2.
    ''' </summary>
    Private Sub txtDS21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS21.Click
        Dim a As Byte
        If txtDS21.ReadOnly = True Then Exit Sub
        If txtDS21.Text <> "" Then
            For a = 0 To 11
                ' A planet that rules sign 2 can have it in either row, so row 2 is checked first
                ' and row 1 afterwards.
                If ds(2, a + 1) = 2 And txtDS21.Text = Mid(pla, a + 1, 1) Then
                    ds(2, a + 1) = 0 : Exit For
                End If
            Next
            ' When a reaches 12, no row-2 match was found.
            If a = 12 Then
                For a = 0 To 11
                    If ds(1, a + 1) = 2 And txtDS21.Text = Mid(pla, a + 1, 1) Then
                        ds(1, a + 1) = 0 : Exit For
                    End If
                Next
            End If
            txtDS21.Text = ""
            GoTo 1
        End If
        ' Rejects planet j if it already rules sign 2.
        If ds(1, j + 1) = 2 Or ds(2, j + 1) = 2 Then
            MsgBox("Wpisywana planeta jest już władcą tego znaku", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
            txtDS21.Text = "" : Exit Sub
        ElseIf ds(1, j + 1) > 0 And ds(2, j + 1) > 0 Then
            MsgBox("Wpisywana planeta jest już władcą dwóch znaków", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
            txtDS21.Text = "" : Exit Sub
        End If
        ' The character is shown before ds is written, because the test at label 1 depends on the
        ' box being non-empty.
        txtDS21.Text = Mid(pla, j + 1, 1)
1:      If txtDS21.Text <> "" Then
            ' Fills row 2 first, so with ds(2,j+1)=0 and ds(1,j+1)=5 the value 2 goes to row 2.
            If ds(2, j + 1) = 0 Then
                ds(2, j + 1) = 2
            ElseIf ds(1, j + 1) = 0 Then
                ds(1, j + 1) = 2
            End If
        End If
    End Sub
    ''' <summary>
    ''' Handles sign number 3 with the same row-2-first order as signs 1 and 2.
    ''' </summary>
    Private Sub txtDS22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS22.Click
        Dim a As Byte
        If txtDS22.ReadOnly = True Then Exit Sub
        If txtDS22.Text <> "" Then
            For a = 0 To 11
                ' The match needs both the sign number 3 and the same planet character as the box
                ' text.
                If ds(2, a + 1) = 3 And txtDS22.Text = Mid(pla, a + 1, 1) Then
                    ds(2, a + 1) = 0 : Exit For
                End If
            Next
            If a = 12 Then
                For a = 0 To 11
                    If ds(1, a + 1) = 3 And txtDS22.Text = Mid(pla, a + 1, 1) Then
                        ds(1, a + 1) = 0 : Exit For
                    End If
                Next
            End If
            txtDS22.Text = ""
            ' Reached only after the box is cleared, so label 1 records nothing.
            GoTo 1
        End If
        If ds(1, j + 1) = 3 Or ds(2, j + 1) = 3 Then
            MsgBox("Wpisywana planeta jest już władcą tego znaku", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
            txtDS22.Text = "" : Exit Sub
        ElseIf ds(1, j + 1) > 0 And ds(2, j + 1) > 0 Then
            MsgBox("Wpisywana planeta jest już władcą dwóch znaków", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
            txtDS22.Text = "" : Exit Sub
        End If
        txtDS22.Text = Mid(pla, j + 1, 1)
1:      If txtDS22.Text <> "" Then
            ' Row 2 is preferred, and row 1 is used only when row 2 is occupied.
            If ds(2, j + 1) = 0 Then
                ds(2, j + 1) = 3
            ElseIf ds(1, j + 1) = 0 Then
                ds(1, j + 1) = 3
            End If
        End If
    End Sub
    ''' <summary>
    ''' Handles sign number 4. From this handler on, the order is reversed: clearing searches row 1
    ''' before row 2, and a new assignment fills row 1 before row 2.
    ''' </summary>
    Private Sub txtDS13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS13.Click
        Dim a As Byte
        If txtDS13.ReadOnly = True Then Exit Sub
        If txtDS13.Text <> "" Then
            For a = 0 To 11
                ' Row 1 is searched first for the planet holding sign 4.
                If ds(1, a + 1) = 4 And txtDS13.Text = Mid(pla, a + 1, 1) Then
                    ds(1, a + 1) = 0 : Exit For
                End If
            Next
            ' a is 12 only when the row-1 loop found nothing, so row 2 is searched as a fallback.
            If a = 12 Then
                For a = 0 To 11
                    If ds(2, a + 1) = 4 And txtDS13.Text = Mid(pla, a + 1, 1) Then
                        ds(2, a + 1) = 0 : Exit For
                    End If
                Next
            End If
            txtDS13.Text = ""
            GoTo 1
        End If
        ' Rejects a second copy of sign 4 for planet j.
        If ds(1, j + 1) = 4 Or ds(2, j + 1) = 4 Then
            MsgBox("Wpisywana planeta jest już władcą tego znaku", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
            txtDS13.Text = "" : Exit Sub
        ElseIf ds(1, j + 1) > 0 And ds(2, j + 1) > 0 Then
            MsgBox("Wpisywana planeta jest już władcą dwóch znaków", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
            txtDS13.Text = "" : Exit Sub
        End If
        txtDS13.Text = Mid(pla, j + 1, 1)
1:      If txtDS13.Text <> "" Then
            ' Fills row 1 first. With ds(1,j+1)=1 and ds(2,j+1)=0, sign 4 goes to row 2.
            If ds(1, j + 1) = 0 Then
                ds(1, j + 1) = 4
            ElseIf ds(2, j + 1) = 0 Then
                ds(2, j + 1) = 4
            End If
        End If
    End Sub
    ''' <summary>
    ''' Handles sign number 5, searching and filling row 1 before row 2.
    ''' </summary>
    Private Sub txtDS14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS14.Click
        Dim a As Byte
        If txtDS14.ReadOnly = True Then Exit Sub
        If txtDS14.Text <> "" Then
            For a = 0 To 11
                ' Clears only the first planet that matches, because Exit For stops the search.
                If ds(1, a + 1) = 5 And txtDS14.Text = Mid(pla, a + 1, 1) Then
                    ds(1, a + 1) = 0 : Exit For
                End If
            Next
            If a = 12 Then
                For a = 0 To 11
                    If ds(2, a + 1) = 5 And txtDS14.Text = Mid(pla, a + 1, 1) Then
                        ds(2, a + 1) = 0 : Exit For
                    End If
                Next
            End If
            txtDS14.Text = ""
            GoTo 1
        End If
        ' The duplicate check comes before the two-signs check, so a planet already ruling sign 5
        ' gets the "already ruler of this sign" message even when both slots are full.
        If ds(1, j + 1) = 5 Or ds(2, j + 1) = 5 Then
            MsgBox("Wpisywana planeta jest już władcą tego znaku", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
            txtDS14.Text = "" : Exit Sub
        ElseIf ds(1, j + 1) > 0 And ds(2, j + 1) > 0 Then
            MsgBox("Wpisywana planeta jest już władcą dwóch znaków", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
            txtDS14.Text = "" : Exit Sub
        End If
        txtDS14.Text = Mid(pla, j + 1, 1)
1:      If txtDS14.Text <> "" Then
            If ds(1, j + 1) = 0 Then
                ds(1, j + 1) = 5
            ElseIf ds(2, j + 1) = 0 Then
                ds(2, j + 1) = 5
            End If
        End If
    End Sub
    ''' <summary>
    ''' Handles sign number 6, searching and filling row 1 before row 2.
    ''' </summary>
    Private Sub txtDS15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS15.Click
        Dim a As Byte
        If txtDS15.ReadOnly = True Then Exit Sub
        If txtDS15.Text <> "" Then
            For a = 0 To 11
                If ds(1, a + 1) = 6 And txtDS15.Text = Mid(pla, a + 1, 1) Then
                    ds(1, a + 1) = 0 : Exit For
                End If
            Next
            ' The row-2 search runs only when no row-1 slot held 6 for this character.
            If a = 12 Then
                For a = 0 To 11
                    If ds(2, a + 1) = 6 And txtDS15.Text = Mid(pla, a + 1, 1) Then
                        ds(2, a + 1) = 0 : Exit For
                    End If
                Next
            End If
            txtDS15.Text = ""
            GoTo 1
        End If
        If ds(1, j + 1) = 6 Or ds(2, j + 1) = 6 Then
            MsgBox("Wpisywana planeta jest już władcą tego znaku", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
            txtDS15.Text = "" : Exit Sub
        ElseIf ds(1, j + 1) > 0 And ds(2, j + 1) > 0 Then
            MsgBox("Wpisywana planeta jest już władcą dwóch znaków", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
            txtDS15.Text = "" : Exit Sub
        End If
        ' Mid(pla, j+1, 1) returns a single character, so the box holds one planet symbol.
        txtDS15.Text = Mid(pla, j + 1, 1)
1:      If txtDS15.Text <> "" Then
            If ds(1, j + 1) = 0 Then
                ds(1, j + 1) = 6
            ElseIf ds(2, j + 1) = 0 Then
                ds(2, j + 1) = 6
            End If
        End If
    End Sub
    ''' <summary>
    ''' Handles sign number 7, with the same row-1-first rule.
    ''' </summary>
    Private Sub txtDS16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS16.Click
        Dim a As Byte
        If txtDS16.ReadOnly = True Then Exit Sub
        If txtDS16.Text <> "" Then
            For a = 0 To 11
                If ds(1, a + 1) = 7 And txtDS16.Text = Mid(pla, a + 1, 1) Then
                    ds(1, a + 1) = 0 : Exit For
                End If
            Next
            If a = 12 Then
                For a = 0 To 11
                    If ds(2, a + 1) = 7 And txtDS16.Text = Mid(pla, a + 1, 1) Then
                        ds(2, a + 1) = 0 : Exit For
                    End If
                Next
            End If
            txtDS16.Text = ""
            GoTo 1
        End If
        ' Blocks planet j from ruling sign 7 twice.
        If ds(1, j + 1) = 7 Or ds(2, j + 1) = 7 Then
            MsgBox("Wpisywana planeta jest już władcą tego znaku", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
            txtDS16.Text = "" : Exit Sub
        ElseIf ds(1, j + 1) > 0 And ds(2, j + 1) > 0 Then
            MsgBox("Wpisywana planeta jest już władcą dwóch znaków", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
            txtDS16.Text = "" : Exit Sub
        End If
        txtDS16.Text = Mid(pla, j + 1, 1)
1:      If txtDS16.Text <> "" Then
            ' Row 1 takes 7 if it is free; otherwise row 2 does.
            If ds(1, j + 1) = 0 Then
                ds(1, j + 1) = 7
            ElseIf ds(2, j + 1) = 0 Then
                ds(2, j + 1) = 7
            End If
        End If
    End Sub
    ''' <summary>
    ''' Handles sign number 8, with the same row-1-first rule.
    ''' </summary>
    Private Sub txtDS17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS17.Click
        Dim a As Byte
        If txtDS17.ReadOnly = True Then Exit Sub
        If txtDS17.Text <> "" Then
            For a = 0 To 11
                ' Only an entry equal to 8 whose planet character matches the box text is reset to
                ' 0.
                If ds(1, a + 1) = 8 And txtDS17.Text = Mid(pla, a + 1, 1) Then
                    ds(1, a + 1) = 0 : Exit For
                End If
            Next
            If a = 12 Then
                For a = 0 To 11
                    If ds(2, a + 1) = 8 And txtDS17.Text = Mid(pla, a + 1, 1) Then
                        ds(2, a + 1) = 0 : Exit For
                    End If
                Next
            End If
            txtDS17.Text = ""
            GoTo 1
        End If
        If ds(1, j + 1) = 8 Or ds(2, j + 1) = 8 Then
            MsgBox("Wpisywana planeta jest już władcą tego znaku", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
            txtDS17.Text = "" : Exit Sub
        ElseIf ds(1, j + 1) > 0 And ds(2, j + 1) > 0 Then
            MsgBox("Wpisywana planeta jest już władcą dwóch znaków", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
            txtDS17.Text = "" : Exit Sub
        End If
        txtDS17.Text = Mid(pla, j + 1, 1)
1:      If txtDS17.Text <> "" Then
            If ds(1, j + 1) = 0 Then
                ds(1, j + 1) = 8
            ElseIf ds(2, j + 1) = 0 Then
                ds(2, j + 1) = 8
            End If
        End If
    End Sub
    ''' <summary>
    ''' Handles sign number 9, with the same row-1-first rule.
    ''' </summary>
    Private Sub txtDS18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS18.Click
        Dim a As Byte
        If txtDS18.ReadOnly = True Then Exit Sub
        If txtDS18.Text <> "" Then
            For a = 0 To 11
                If ds(1, a + 1) = 9 And txtDS18.Text = Mid(pla, a + 1, 1) Then
                    ds(1, a + 1) = 0 : Exit For
                End If
            Next
            If a = 12 Then
                For a = 0 To 11
                    If ds(2, a + 1) = 9 And txtDS18.Text = Mid(pla, a + 1, 1) Then
                        ds(2, a + 1) = 0 : Exit For
                    End If
                Next
            End If
            txtDS18.Text = ""
            ' The label test fails on the emptied box, so nothing is reassigned.
            GoTo 1
        End If
        If ds(1, j + 1) = 9 Or ds(2, j + 1) = 9 Then
            MsgBox("Wpisywana planeta jest już władcą tego znaku", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
            txtDS18.Text = "" : Exit Sub
        ElseIf ds(1, j + 1) > 0 And ds(2, j + 1) > 0 Then
            MsgBox("Wpisywana planeta jest już władcą dwóch znaków", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
            txtDS18.Text = "" : Exit Sub
        End If
        txtDS18.Text = Mid(pla, j + 1, 1)
1:      If txtDS18.Text <> "" Then
            ' Example: ds(1,j+1)=0 stores 9 in row 1 and leaves row 2 as it was.
            If ds(1, j + 1) = 0 Then
                ds(1, j + 1) = 9
            ElseIf ds(2, j + 1) = 0 Then
                ds(2, j + 1) = 9
            End If
        End If
    End Sub
    ''' <summary>
    ''' Handles sign number 10, with the same row-1-first rule.
    ''' </summary>
    Private Sub txtDS19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS19.Click
        Dim a As Byte
        If txtDS19.ReadOnly = True Then Exit Sub
        If txtDS19.Text <> "" Then
            For a = 0 To 11
                If ds(1, a + 1) = 10 And txtDS19.Text = Mid(pla, a + 1, 1) Then
                    ds(1, a + 1) = 0 : Exit For
                End If
            Next
            ' A Byte loop counter reaches 12 after a full pass without an early exit.
            If a = 12 Then
                For a = 0 To 11
                    If ds(2, a + 1) = 10 And txtDS19.Text = Mid(pla, a + 1, 1) Then
                        ds(2, a + 1) = 0 : Exit For
                    End If
                Next
            End If
            txtDS19.Text = ""
            GoTo 1
        End If
        If ds(1, j + 1) = 10 Or ds(2, j + 1) = 10 Then
            MsgBox("Wpisywana planeta jest już władcą tego znaku", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
            txtDS19.Text = "" : Exit Sub
        ElseIf ds(1, j + 1) > 0 And ds(2, j + 1) > 0 Then
            MsgBox("Wpisywana planeta jest już władcą dwóch znaków", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
            txtDS19.Text = "" : Exit Sub
        End If
        ' The planet index comes from j, not from anything typed by the user.
        txtDS19.Text = Mid(pla, j + 1, 1)
1:      If txtDS19.Text <> "" Then
            If ds(1, j + 1) = 0 Then
                ds(1, j + 1) = 10
            ElseIf ds(2, j + 1) = 0 Then
                ds(2, j + 1) = 10
            End If
        End If
    End Sub
    ''' <summary>
    ''' Handles sign number 11, the highest sign number in these handlers, with the same row-1-first
    ''' rule.
    ''' </summary>
    Private Sub txtDS110_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS110.Click
        Dim a As Byte
        If txtDS110.ReadOnly = True Then Exit Sub
        If txtDS110.Text <> "" Then
            For a = 0 To 11
                If ds(1, a + 1) = 11 And txtDS110.Text = Mid(pla, a + 1, 1) Then
                    ds(1, a + 1) = 0 : Exit For
                End If
            Next
            ' The row-2 fallback runs only when row 1 had no matching 11.
            If a = 12 Then
                For a = 0 To 11
                    If ds(2, a + 1) = 11 And txtDS110.Text = Mid(pla, a + 1, 1) Then
                        ds(2, a + 1) = 0 : Exit For
                    End If
                Next
            End If
            txtDS110.Text = ""
            GoTo 1
        End If
        ' Rejects planet j if it already holds sign 11 in either row.
        If ds(1, j + 1) = 11 Or ds(2, j + 1) = 11 Then
            MsgBox("Wpisywana planeta jest już władcą tego znaku", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
            txtDS110.Text = "" : Exit Sub
        ElseIf ds(1, j + 1) > 0 And ds(2, j + 1) > 0 Then
            MsgBox("Wpisywana planeta jest już władcą dwóch znaków", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
            txtDS110.Text = "" : Exit Sub
        End If
        txtDS110.Text = Mid(pla, j + 1, 1)
1:      If txtDS110.Text <> "" Then
            ' Row 1 is filled first, and row 2 is used only when row 1 is already set.
            If ds(1, j + 1) = 0 Then
                ds(1, j + 1) = 11
            ElseIf ds(2, j + 1) = 0 Then
                ds(2, j + 1) = 11
            End If
        End If
    End Sub

End Class

' Click handlers for a grid of text boxes that assign planets, each shown by its one-character
' symbol in pla, to signs numbered 1 to 12, keeping the shared ds array in step with what the
' boxes display. Rows 1 and 2 of ds give each planet up to two rulership sign numbers, and row 3
' gives it one exaltation sign; 0 means the slot is free. Each handler toggles its box. Clicking a
' filled box finds the planet whose slot holds this box's sign and whose symbol matches the box
' text, zeroes that slot, and empties the box. Clicking an empty box checks the planet indexed by
' j against the limits, warns on a conflict, or else shows its symbol and stores the sign number
' in a free slot. Removal relies on the box text still matching pla, so ds and the boxes must not
' be changed apart.
Partial Public Class frmWładztwo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Toggles rulership of sign 12 in the first column. This column searches and fills row 1 of ds
    ''' before row 2.
    ''' </summary>
    Private Sub txtDS111_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS111.Click
        ' Read-only boxes only display data, so returning here leaves both ds and the box
        ' unchanged.
        If txtDS111.ReadOnly Then Exit Sub
        If txtDS111.Text <> "" Then
            ' i is a 0-based planet index, while ds columns and pla characters are 1-based, hence
            ' i + 1 throughout.
            Dim i As Byte = 0

            Do While i <= 11
                ' Sign 12 has a box in each column, so two planets can hold 12 at once. The symbol
                ' comparison picks the planet shown in this box.
                If ds(1, i + 1) = 12 And txtDS111.Text = Mid(pla, i + 1, 1) Then
                    ds(1, i + 1) = 0
                    ' Leaving the loop early keeps i below 12, which is how the next test knows
                    ' the entry was already cleared.
                    Exit Do
                End If
                i = i + 1
            Loop
            ' i ends at 12 only when no row-1 slot matched. That happens when the planet got sign
            ' 12 in its second slot because its first slot was taken, so row 2 is searched
            ' instead.
            If i = 12 Then
                i = 0
                Do While i <= 11
                    If ds(2, i + 1) = 12 And txtDS111.Text = Mid(pla, i + 1, 1) Then
                        ds(2, i + 1) = 0
                        Exit Do
                    End If
                    i = i + 1
                Loop
            End If
            ' With the box emptied, the final block below is skipped, so a removal never adds the
            ' sign back.
            txtDS111.Text = ""
        Else
            ' For example, ds(1, j + 1) = 3 and ds(2, j + 1) = 12 means the planet already rules
            ' this sign, so it is refused with a warning.
            If ds(1, j + 1) = 12 Or ds(2, j + 1) = 12 Then
                MsgBox("Wpisywana planeta jest już władcą tego znaku", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
                txtDS111.Text = ""
            ElseIf ds(1, j + 1) > 0 And ds(2, j + 1) > 0 Then
                MsgBox("Wpisywana planeta jest już władcą dwóch znaków", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
                txtDS111.Text = ""
            Else
                ' Both checks passed, so the box shows the symbol of the planet indexed by j.
                txtDS111.Text = Mid(pla, j + 1, 1)
            End If
        End If
        ' Text is non-empty here only when a symbol was just placed, because every other path
        ' above left the box empty.
        If txtDS111.Text <> "" Then
            ' The checks above guarantee a free slot. For example, ds(1) = 0 takes 12 directly,
            ' while ds(1) = 5 with ds(2) = 0 puts 12 in row 2.
            If ds(1, j + 1) = 0 Then
                ds(1, j + 1) = 12
            ElseIf ds(2, j + 1) = 0 Then
                ds(2, j + 1) = 12
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggles rulership of sign 4 in the second column. It mirrors txtDS111_Click, except that row
    ''' 2 is searched and filled before row 1.
    ''' </summary>
    Private Sub txtDS23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS23.Click
        If txtDS23.ReadOnly Then Exit Sub
        If txtDS23.Text <> "" Then
            Dim i As Byte = 0

            ' Removal looks in row 2 first because this column stores into row 2 first.
            Do While i <= 11
                If ds(2, i + 1) = 4 And txtDS23.Text = Mid(pla, i + 1, 1) Then
                    ds(2, i + 1) = 0
                    Exit Do
                End If
                i = i + 1
            Loop
            ' No row-2 match leaves i at 12. The planet may hold sign 4 in row 1, where it went
            ' when its row-2 slot was already occupied.
            If i = 12 Then
                i = 0
                Do While i <= 11
                    If ds(1, i + 1) = 4 And txtDS23.Text = Mid(pla, i + 1, 1) Then
                        ds(1, i + 1) = 0
                        Exit Do
                    End If
                    i = i + 1
                Loop
            End If
            txtDS23.Text = ""
        Else
            ' The refusal applies whichever slot holds 4, so a planet cannot rule the same sign
            ' twice through different columns.
            If ds(1, j + 1) = 4 Or ds(2, j + 1) = 4 Then
                MsgBox("Wpisywana planeta jest już władcą tego znaku", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
                txtDS23.Text = ""
            ElseIf ds(1, j + 1) > 0 And ds(2, j + 1) > 0 Then
                MsgBox("Wpisywana planeta jest już władcą dwóch znaków", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
                txtDS23.Text = ""
            Else
                txtDS23.Text = Mid(pla, j + 1, 1)
            End If
        End If
        If txtDS23.Text <> "" Then
            ' For example, ds(1, j + 1) = 1 and ds(2, j + 1) = 0 give ds(2, j + 1) = 4. If ds(2, j
            ' + 1) is already 9 and ds(1, j + 1) is 0, the 4 goes to row 1.
            If ds(2, j + 1) = 0 Then
                ds(2, j + 1) = 4
            ElseIf ds(1, j + 1) = 0 Then
                ds(1, j + 1) = 4
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggles rulership of sign 5 in the second column, following the same flow as txtDS23_Click
    ''' with 5 as the stored value.
    ''' </summary>
    Private Sub txtDS24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS24.Click
        If txtDS24.ReadOnly Then Exit Sub
        If txtDS24.Text <> "" Then
            Dim i As Byte = 0

            Do While i <= 11
                ' Only a slot holding exactly 5 and a matching symbol is cleared. A box text that
                ' matches no planet leaves ds unchanged, but the box is still emptied.
                If ds(2, i + 1) = 5 And txtDS24.Text = Mid(pla, i + 1, 1) Then
                    ds(2, i + 1) = 0
                    Exit Do
                End If
                i = i + 1
            Loop
            If i = 12 Then
                i = 0
                Do While i <= 11
                    If ds(1, i + 1) = 5 And txtDS24.Text = Mid(pla, i + 1, 1) Then
                        ds(1, i + 1) = 0
                        Exit Do
                    End If
                    i = i + 1
                Loop
            End If
            txtDS24.Text = ""
        Else
            ' Refuses when sign 5 already sits in either of the planet's slots.
            If ds(1, j + 1) = 5 Or ds(2, j + 1) = 5 Then
                MsgBox("Wpisywana planeta jest już władcą tego znaku", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
                txtDS24.Text = ""
            ElseIf ds(1, j + 1) > 0 And ds(2, j + 1) > 0 Then
                MsgBox("Wpisywana planeta jest już władcą dwóch znaków", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
                txtDS24.Text = ""
            Else
                txtDS24.Text = Mid(pla, j + 1, 1)
            End If
        End If
        If txtDS24.Text <> "" Then
            ' Prefers row 2, falling back to row 1, the same order the removal loops search.
            If ds(2, j + 1) = 0 Then
                ds(2, j + 1) = 5
            ElseIf ds(1, j + 1) = 0 Then
                ds(1, j + 1) = 5
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggles rulership of sign 6 in the second column, with 6 as the value searched for and
    ''' stored.
    ''' </summary>
    Private Sub txtDS25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS25.Click
        If txtDS25.ReadOnly Then Exit Sub
        If txtDS25.Text <> "" Then
            Dim i As Byte = 0

            Do While i <= 11
                ' The i + 1 offset keeps the ds column and the pla character on the same planet.
                If ds(2, i + 1) = 6 And txtDS25.Text = Mid(pla, i + 1, 1) Then
                    ds(2, i + 1) = 0
                    Exit Do
                End If
                i = i + 1
            Loop
            If i = 12 Then
                i = 0
                Do While i <= 11
                    If ds(1, i + 1) = 6 And txtDS25.Text = Mid(pla, i + 1, 1) Then
                        ds(1, i + 1) = 0
                        Exit Do
                    End If
                    i = i + 1
                Loop
            End If
            txtDS25.Text = ""
        Else
            ' For example, ds(1, j + 1) = 6 already marks this sign for the planet, even though
            ' this column would have stored it in row 2.
            If ds(1, j + 1) = 6 Or ds(2, j + 1) = 6 Then
                MsgBox("Wpisywana planeta jest już władcą tego znaku", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
                txtDS25.Text = ""
            ElseIf ds(1, j + 1) > 0 And ds(2, j + 1) > 0 Then
                MsgBox("Wpisywana planeta jest już władcą dwóch znaków", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
                txtDS25.Text = ""
            Else
                txtDS25.Text = Mid(pla, j + 1, 1)
            End If
        End If
        If txtDS25.Text <> "" Then
            ' For example, ds(1, j + 1) = 0 and ds(2, j + 1) = 0 give ds(2, j + 1) = 6, leaving
            ' row 1 free for another sign.
            If ds(2, j + 1) = 0 Then
                ds(2, j + 1) = 6
            ElseIf ds(1, j + 1) = 0 Then
                ds(1, j + 1) = 6
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggles rulership of sign 7 in the second column, using the same row-2-first order with the
    ''' value 7.
    ''' </summary>
    Private Sub txtDS26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS26.Click
        If txtDS26.ReadOnly Then Exit Sub
        If txtDS26.Text <> "" Then
            Dim i As Byte = 0

            Do While i <= 11
                If ds(2, i + 1) = 7 And txtDS26.Text = Mid(pla, i + 1, 1) Then
                    ds(2, i + 1) = 0
                    Exit Do
                End If
                i = i + 1
            Loop
            ' The row-1 search runs only when the row-2 loop ran to the end without a match.
            If i = 12 Then
                i = 0
                Do While i <= 11
                    If ds(1, i + 1) = 7 And txtDS26.Text = Mid(pla, i + 1, 1) Then
                        ds(1, i + 1) = 0
                        Exit Do
                    End If
                    i = i + 1
                Loop
            End If
            txtDS26.Text = ""
        Else
            ' Same two limits as the other rulership boxes: no repeat of sign 7, and no more than
            ' two signs per planet.
            If ds(1, j + 1) = 7 Or ds(2, j + 1) = 7 Then
                MsgBox("Wpisywana planeta jest już władcą tego znaku", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
                txtDS26.Text = ""
            ElseIf ds(1, j + 1) > 0 And ds(2, j + 1) > 0 Then
                MsgBox("Wpisywana planeta jest już władcą dwóch znaków", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
                txtDS26.Text = ""
            Else
                txtDS26.Text = Mid(pla, j + 1, 1)
            End If
        End If
        If txtDS26.Text <> "" Then
            If ds(2, j + 1) = 0 Then
                ds(2, j + 1) = 7
            ElseIf ds(1, j + 1) = 0 Then
                ds(1, j + 1) = 7
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggles rulership of sign 8 in the second column, with 8 stored in the planet's first free
    ''' slot.
    ''' </summary>
    Private Sub txtDS27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS27.Click
        If txtDS27.ReadOnly Then Exit Sub
        If txtDS27.Text <> "" Then
            Dim i As Byte = 0

            Do While i <= 11
                If ds(2, i + 1) = 8 And txtDS27.Text = Mid(pla, i + 1, 1) Then
                    ds(2, i + 1) = 0
                    Exit Do
                End If
                i = i + 1
            Loop
            If i = 12 Then
                i = 0
                Do While i <= 11
                    If ds(1, i + 1) = 8 And txtDS27.Text = Mid(pla, i + 1, 1) Then
                        ds(1, i + 1) = 0
                        Exit Do
                    End If
                    i = i + 1
                Loop
            End If
            txtDS27.Text = ""
        Else
            ' For example, ds(1, j + 1) = 0 and ds(2, j + 1) = 8 is refused here as a repeat, not
            ' as a full pair.
            If ds(1, j + 1) = 8 Or ds(2, j + 1) = 8 Then
                MsgBox("Wpisywana planeta jest już władcą tego znaku", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
                txtDS27.Text = ""
            ElseIf ds(1, j + 1) > 0 And ds(2, j + 1) > 0 Then
                MsgBox("Wpisywana planeta jest już władcą dwóch znaków", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
                txtDS27.Text = ""
            Else
                txtDS27.Text = Mid(pla, j + 1, 1)
            End If
        End If
        If txtDS27.Text <> "" Then
            If ds(2, j + 1) = 0 Then
                ds(2, j + 1) = 8
            ElseIf ds(1, j + 1) = 0 Then
                ds(1, j + 1) = 8
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggles rulership of sign 9 in the second column, with 9 as the value matched on removal and
    ''' written on assignment.
    ''' </summary>
    Private Sub txtDS28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS28.Click
        If txtDS28.ReadOnly Then Exit Sub
        If txtDS28.Text <> "" Then
            Dim i As Byte = 0

            Do While i <= 11
                If ds(2, i + 1) = 9 And txtDS28.Text = Mid(pla, i + 1, 1) Then
                    ds(2, i + 1) = 0
                    Exit Do
                End If
                i = i + 1
            Loop
            If i = 12 Then
                i = 0
                Do While i <= 11
                    If ds(1, i + 1) = 9 And txtDS28.Text = Mid(pla, i + 1, 1) Then
                        ds(1, i + 1) = 0
                        Exit Do
                    End If
                    i = i + 1
                Loop
            End If
            txtDS28.Text = ""
        Else
            If ds(1, j + 1) = 9 Or ds(2, j + 1) = 9 Then
                MsgBox("Wpisywana planeta jest już władcą tego znaku", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
                txtDS28.Text = ""
            ElseIf ds(1, j + 1) > 0 And ds(2, j + 1) > 0 Then
                MsgBox("Wpisywana planeta jest już władcą dwóch znaków", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
                txtDS28.Text = ""
            Else
                txtDS28.Text = Mid(pla, j + 1, 1)
            End If
        End If
        If txtDS28.Text <> "" Then
            ' The checks above rule out both slots being non-zero, so one of these two branches
            ' always stores 9.
            If ds(2, j + 1) = 0 Then
                ds(2, j + 1) = 9
            ElseIf ds(1, j + 1) = 0 Then
                ds(1, j + 1) = 9
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggles rulership of sign 10 in the second column, using the same sequence as the other
    ''' second-column boxes.
    ''' </summary>
    Private Sub txtDS29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS29.Click
        If txtDS29.ReadOnly Then Exit Sub
        If txtDS29.Text <> "" Then
            Dim i As Byte = 0

            Do While i <= 11
                If ds(2, i + 1) = 10 And txtDS29.Text = Mid(pla, i + 1, 1) Then
                    ds(2, i + 1) = 0
                    Exit Do
                End If
                i = i + 1
            Loop
            If i = 12 Then
                i = 0
                Do While i <= 11
                    If ds(1, i + 1) = 10 And txtDS29.Text = Mid(pla, i + 1, 1) Then
                        ds(1, i + 1) = 0
                        Exit Do
                    End If
                    i = i + 1
                Loop
            End If
            txtDS29.Text = ""
        Else
            If ds(1, j + 1) = 10 Or ds(2, j + 1) = 10 Then
                MsgBox("Wpisywana planeta jest już władcą tego znaku", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
                txtDS29.Text = ""
            ElseIf ds(1, j + 1) > 0 And ds(2, j + 1) > 0 Then
                MsgBox("Wpisywana planeta jest już władcą dwóch znaków", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
                txtDS29.Text = ""
            Else
                txtDS29.Text = Mid(pla, j + 1, 1)
            End If
        End If
        If txtDS29.Text <> "" Then
            If ds(2, j + 1) = 0 Then
                ds(2, j + 1) = 10
            ElseIf ds(1, j + 1) = 0 Then
                ds(1, j + 1) = 10
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggles rulership of sign 11 in the second column, with 11 searched for and stored.
    ''' </summary>
    Private Sub txtDS210_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS210.Click
        If txtDS210.ReadOnly Then Exit Sub
        If txtDS210.Text <> "" Then
            Dim i As Byte = 0

            Do While i <= 11
                If ds(2, i + 1) = 11 And txtDS210.Text = Mid(pla, i + 1, 1) Then
                    ds(2, i + 1) = 0
                    Exit Do
                End If
                i = i + 1
            Loop
            If i = 12 Then
                i = 0
                Do While i <= 11
                    If ds(1, i + 1) = 11 And txtDS210.Text = Mid(pla, i + 1, 1) Then
                        ds(1, i + 1) = 0
                        Exit Do
                    End If
                    i = i + 1
                Loop
            End If
            txtDS210.Text = ""
        Else
            If ds(1, j + 1) = 11 Or ds(2, j + 1) = 11 Then
                MsgBox("Wpisywana planeta jest już władcą tego znaku", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
                txtDS210.Text = ""
            ElseIf ds(1, j + 1) > 0 And ds(2, j + 1) > 0 Then
                MsgBox("Wpisywana planeta jest już władcą dwóch znaków", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
                txtDS210.Text = ""
            Else
                txtDS210.Text = Mid(pla, j + 1, 1)
            End If
        End If
        If txtDS210.Text <> "" Then
            If ds(2, j + 1) = 0 Then
                ds(2, j + 1) = 11
            ElseIf ds(1, j + 1) = 0 Then
                ds(1, j + 1) = 11
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggles sign 12 in the second column. Together with txtDS111_Click, this lets two different
    ''' planets rule sign 12, which is why removal also compares symbols.
    ''' </summary>
    Private Sub txtDS211_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS211.Click
        If txtDS211.ReadOnly Then Exit Sub
        If txtDS211.Text <> "" Then
            Dim i As Byte = 0

            Do While i <= 11
                ' This searches row 2 first, the reverse of txtDS111_Click, so each box tends to
                ' clear the slot that its own column filled.
                If ds(2, i + 1) = 12 And txtDS211.Text = Mid(pla, i + 1, 1) Then
                    ds(2, i + 1) = 0
                    Exit Do
                End If
                i = i + 1
            Loop
            If i = 12 Then
                i = 0
                Do While i <= 11
                    If ds(1, i + 1) = 12 And txtDS211.Text = Mid(pla, i + 1, 1) Then
                        ds(1, i + 1) = 0
                        Exit Do
                    End If
                    i = i + 1
                Loop
            End If
            txtDS211.Text = ""
        Else
            ' The same planet is refused if either column already gave it sign 12.
            If ds(1, j + 1) = 12 Or ds(2, j + 1) = 12 Then
                MsgBox("Wpisywana planeta jest już władcą tego znaku", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
                txtDS211.Text = ""
            ElseIf ds(1, j + 1) > 0 And ds(2, j + 1) > 0 Then
                MsgBox("Wpisywana planeta jest już władcą dwóch znaków", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
                txtDS211.Text = ""
            Else
                txtDS211.Text = Mid(pla, j + 1, 1)
            End If
        End If
        If txtDS211.Text <> "" Then
            If ds(2, j + 1) = 0 Then
                ds(2, j + 1) = 12
            ElseIf ds(1, j + 1) = 0 Then
                ds(1, j + 1) = 12
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggles exaltation of sign 1, stored in the single row-3 slot of each planet, so a planet
    ''' can be exalted in only one sign.
    ''' </summary>
    Private Sub txtDS30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS30.Click
        If txtDS30.ReadOnly Then Exit Sub
        If txtDS30.Text <> "" Then
            Dim i As Byte = 0

            Do While i <= 11
                ' Only row 3 is searched because exaltation has no second slot to fall back to.
                If ds(3, i + 1) = 1 And txtDS30.Text = Mid(pla, i + 1, 1) Then
                    ds(3, i + 1) = 0
                    Exit Do
                End If
                i = i + 1
            Loop
            txtDS30.Text = ""
        Else
            ' Any non-zero row-3 value means the planet is exalted elsewhere. The box stays empty,
            ' so nothing is stored below.
            If ds(3, j + 1) > 0 Then
                MsgBox("Wpisywana planeta jest już wywyższona w innym znaku", MsgBoxStyle.Exclamation, "Definiowanie wywyższenia planetarnego")
            Else
                txtDS30.Text = Mid(pla, j + 1, 1)
            End If
        End If
        If txtDS30.Text <> "" Then
            ' A direct write is enough because the check above ensured ds(3, j + 1) was 0.
            ds(3, j + 1) = 1
        End If
    End Sub

    ''' <summary>
    ''' Toggles exaltation of sign 2, following the same single-slot flow as txtDS30_Click with the
    ''' value 2.
    ''' </summary>
    Private Sub txtDS31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS31.Click
        If txtDS31.ReadOnly Then Exit Sub
        If txtDS31.Text <> "" Then
            Dim i As Byte = 0

            Do While i <= 11
                If ds(3, i + 1) = 2 And txtDS31.Text = Mid(pla, i + 1, 1) Then
                    ds(3, i + 1) = 0
                    Exit Do
                End If
                i = i + 1
            Loop
            txtDS31.Text = ""
        Else
            ' For example, ds(3, j + 1) = 1 means the planet is already exalted in sign 1, so sign
            ' 2 is refused.
            If ds(3, j + 1) > 0 Then
                MsgBox("Wpisywana planeta jest już wywyższona w innym znaku", MsgBoxStyle.Exclamation, "Definiowanie wywyższenia planetarnego")
            Else
                txtDS31.Text = Mid(pla, j + 1, 1)
            End If
        End If
        If txtDS31.Text <> "" Then
            ds(3, j + 1) = 2
        End If
    End Sub

    ''' <summary>
    ''' Toggles exaltation of sign 3, with 3 as the row-3 value matched on removal and written on
    ''' assignment.
    ''' </summary>
    Private Sub txtDS32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS32.Click
        If txtDS32.ReadOnly Then Exit Sub
        If txtDS32.Text <> "" Then
            Dim i As Byte = 0

            Do While i <= 11
                ' A planet exalted in a different sign has another row-3 value, so it is never
                ' cleared by this box.
                If ds(3, i + 1) = 3 And txtDS32.Text = Mid(pla, i + 1, 1) Then
                    ds(3, i + 1) = 0
                    Exit Do
                End If
                i = i + 1
            Loop
            txtDS32.Text = ""
        Else
            If ds(3, j + 1) > 0 Then
                MsgBox("Wpisywana planeta jest już wywyższona w innym znaku", MsgBoxStyle.Exclamation, "Definiowanie wywyższenia planetarnego")
            Else
                txtDS32.Text = Mid(pla, j + 1, 1)
            End If
        End If
        If txtDS32.Text <> "" Then
            ' This runs only after a symbol was just placed, since the removal path and the
            ' refusal both leave the box empty.
            ds(3, j + 1) = 3
        End If
    End Sub

End Class

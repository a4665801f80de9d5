' Lets the user place the characters of pla into sign boxes by clicking, and keeps the shared
' array ds in step with what the boxes show. For each position k from 1 to 12, this code treats
' ds(3, k) as free when it is 0, and otherwise it holds the number of the sign box that position
' was placed in. A click on a filled box resets the matching entry to 0 and clears the box. A
' click on an empty box copies the character at position j + 1 of pla into it and stores the box's
' sign number in ds(3, j + 1), but it warns and does nothing if that entry is already nonzero, so
' these handlers never place one position in two signs. Boxes with an a in the name are second
' slots for signs 1 to 10, and they fill the primary box of the same sign first when it is still
' empty.
Partial Public Class frmWładztwo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Primary boxes take their sign number from their name plus one: box 3N writes N + 1, so
    ''' txtDS36 writes 7 and txtDS311 writes 12. WithEvents lets the Handles clauses below attach to
    ''' their Click events.
    ''' </summary>
    Friend WithEvents txtDS36 As System.Windows.Forms.TextBox
    Friend WithEvents txtDS37 As System.Windows.Forms.TextBox
    Friend WithEvents txtDS38 As System.Windows.Forms.TextBox
    Friend WithEvents txtDS39 As System.Windows.Forms.TextBox
    Friend WithEvents txtDS310 As System.Windows.Forms.TextBox
    Friend WithEvents txtDS311 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Second-slot boxes: txtDS3aN shares the sign number N + 1 with txtDS3N, so txtDS3a6 and
    ''' txtDS36 both write 7.
    ''' </summary>
    Friend WithEvents txtDS3a6 As System.Windows.Forms.TextBox
    Friend WithEvents txtDS3a8 As System.Windows.Forms.TextBox
    Friend WithEvents txtDS3a7 As System.Windows.Forms.TextBox
    Friend WithEvents txtDS3a9 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Toggles box 33, which stands for sign 4. ReadOnly boxes ignore clicks entirely, so neither
    ''' the box nor ds changes.
    ''' </summary>
    Private Sub txtDS33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS33.Click
        If Not txtDS33.ReadOnly Then
            If txtDS33.Text <> "" Then
                ' Checks indexes 1 to 12 for an entry equal to 4 whose pla character matches the
                ' box text, and resets only the first hit. The box is cleared even when nothing
                ' matches.
                For b As Byte = 0 To 11
                    If ds(3, b + 1) = 4 And txtDS33.Text = Mid(pla, b + 1, 1) Then
                        ds(3, b + 1) = 0
                        Exit For
                    End If
                Next b
                txtDS33.Text = ""
            Else
                ' A nonzero entry means this position already sits in some sign, so the box stays
                ' empty and the final line writes nothing.
                If ds(3, j + 1) > 0 Then
                    MsgBox("Wpisywana planeta jest już wywyższona w innym znaku", vbExclamation, "Definiowanie wywyższenia planetarnego")
                Else
                    txtDS33.Text = Mid(pla, j + 1, 1)
                End If
            End If
            ' This runs after both branches, but after a removal the text is empty, so only a
            ' fresh placement writes. For example, with j = 2 and ds(3, 3) = 0, the box gets the
            ' third character of pla and ds(3, 3) becomes 4.
            If txtDS33.Text <> "" Then ds(3, j + 1) = 4
        End If

    End Sub

    Private Sub txtDS34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS34.Click
        If Not txtDS34.ReadOnly Then
            If txtDS34.Text <> "" Then
                For b As Byte = 0 To 11
                    ' The value 5 ties this removal to this box. If it differed from the 5 written
                    ' below, entries would stay nonzero after the box was cleared and would then
                    ' block placing that position anywhere.
                    If ds(3, b + 1) = 5 And txtDS34.Text = Mid(pla, b + 1, 1) Then
                        ds(3, b + 1) = 0
                        Exit For
                    End If
                Next b
                txtDS34.Text = ""
            Else
                If ds(3, j + 1) > 0 Then
                    MsgBox("Wpisywana planeta jest już wywyższona w innym znaku", vbExclamation, "Definiowanie wywyższenia planetarnego")
                Else
                    txtDS34.Text = Mid(pla, j + 1, 1)
                End If
            End If
            ' For example, with j = 0 and ds(3, 1) = 0, the first character of pla appears here
            ' and ds(3, 1) becomes 5, and a second click clears both.
            If txtDS34.Text <> "" Then ds(3, j + 1) = 5
        End If

    End Sub

    Private Sub txtDS35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS35.Click
        If Not txtDS35.ReadOnly Then
            If txtDS35.Text <> "" Then
                For b As Byte = 0 To 11
                    ' Requiring the value 6 as well as the character keeps a removal here from
                    ' resetting an entry that was placed in another sign.
                    If ds(3, b + 1) = 6 And txtDS35.Text = Mid(pla, b + 1, 1) Then
                        ds(3, b + 1) = 0
                        Exit For
                    End If
                Next b
                txtDS35.Text = ""
            Else
                ' The test runs before any text is set, which stops the shared write at the end
                ' from overwriting a value already stored for another sign.
                If ds(3, j + 1) > 0 Then
                    MsgBox("Wpisywana planeta jest już wywyższona w innym znaku", vbExclamation, "Definiowanie wywyższenia planetarnego")
                Else
                    txtDS35.Text = Mid(pla, j + 1, 1)
                End If
            End If
            ' For example, with j = 11 the twelfth character of pla is shown and ds(3, 12) becomes
            ' 6.
            If txtDS35.Text <> "" Then ds(3, j + 1) = 6
        End If

    End Sub

    Private Sub txtDS36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS36.Click
        If Not txtDS36.ReadOnly Then
            If txtDS36.Text <> "" Then
                ' b is a Byte from 0 to 11, so b + 1 covers indexes 1 to 12 and also serves as the
                ' position in pla. Exit For stops at the first entry equal to 7.
                For b As Byte = 0 To 11
                    If ds(3, b + 1) = 7 And txtDS36.Text = Mid(pla, b + 1, 1) Then
                        ds(3, b + 1) = 0
                        Exit For
                    End If
                Next b
                txtDS36.Text = ""
            Else
                If ds(3, j + 1) > 0 Then
                    MsgBox("Wpisywana planeta jest już wywyższona w innym znaku", vbExclamation, "Definiowanie wywyższenia planetarnego")
                Else
                    txtDS36.Text = Mid(pla, j + 1, 1)
                End If
            End If
            ' Sign 7. After a refused placement the text is still empty, so ds(3, j + 1) keeps its
            ' earlier nonzero value.
            If txtDS36.Text <> "" Then ds(3, j + 1) = 7
        End If

    End Sub

    Private Sub txtDS37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS37.Click
        If Not txtDS37.ReadOnly Then
            If txtDS37.Text <> "" Then
                For b As Byte = 0 To 11
                    ' Sign 8. If no entry matches, for example because ds was reset outside these
                    ' handlers, the box is still cleared below.
                    If ds(3, b + 1) = 8 And txtDS37.Text = Mid(pla, b + 1, 1) Then
                        ds(3, b + 1) = 0
                        Exit For
                    End If
                Next b
                txtDS37.Text = ""
            Else
                If ds(3, j + 1) > 0 Then
                    MsgBox("Wpisywana planeta jest już wywyższona w innym znaku", vbExclamation, "Definiowanie wywyższenia planetarnego")
                Else
                    txtDS37.Text = Mid(pla, j + 1, 1)
                End If
            End If
            ' For example, with j = 3 and ds(3, 4) = 0, the fourth character of pla appears and
            ' ds(3, 4) becomes 8.
            If txtDS37.Text <> "" Then ds(3, j + 1) = 8
        End If

    End Sub

    Private Sub txtDS38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS38.Click
        If Not txtDS38.ReadOnly Then
            If txtDS38.Text <> "" Then
                For b As Byte = 0 To 11
                    ' Sign 9. This test mirrors the 9 written at the end of this handler.
                    If ds(3, b + 1) = 9 And txtDS38.Text = Mid(pla, b + 1, 1) Then
                        ds(3, b + 1) = 0
                        Exit For
                    End If
                Next b
                txtDS38.Text = ""
            Else
                If ds(3, j + 1) > 0 Then
                    MsgBox("Wpisywana planeta jest już wywyższona w innym znaku", vbExclamation, "Definiowanie wywyższenia planetarnego")
                Else
                    txtDS38.Text = Mid(pla, j + 1, 1)
                End If
            End If
            ' For example, with j = 5 and ds(3, 6) already equal to 2, the warning is shown, the
            ' box stays empty and this write is skipped.
            If txtDS38.Text <> "" Then ds(3, j + 1) = 9
        End If

    End Sub

    Private Sub txtDS39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS39.Click
        If Not txtDS39.ReadOnly Then
            If txtDS39.Text <> "" Then
                For b As Byte = 0 To 11
                    ' Sign 10. Removal compares text, not position, so it relies on the box
                    ' holding exactly one character taken from pla.
                    If ds(3, b + 1) = 10 And txtDS39.Text = Mid(pla, b + 1, 1) Then
                        ds(3, b + 1) = 0
                        Exit For
                    End If
                Next b
                txtDS39.Text = ""
            Else
                If ds(3, j + 1) > 0 Then
                    MsgBox("Wpisywana planeta jest już wywyższona w innym znaku", vbExclamation, "Definiowanie wywyższenia planetarnego")
                Else
                    txtDS39.Text = Mid(pla, j + 1, 1)
                End If
            End If
            ' This stores 10, the same value the second slot txtDS3a9 uses, so both boxes count as
            ' sign 10.
            If txtDS39.Text <> "" Then ds(3, j + 1) = 10
        End If

    End Sub

    Private Sub txtDS310_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS310.Click
        If Not txtDS310.ReadOnly Then
            If txtDS310.Text <> "" Then
                For b As Byte = 0 To 11
                    ' Box 310 is sign 11: the digits after 3 give N, and the stored value is N +
                    ' 1.
                    If ds(3, b + 1) = 11 And txtDS310.Text = Mid(pla, b + 1, 1) Then
                        ds(3, b + 1) = 0
                        Exit For
                    End If
                Next b
                txtDS310.Text = ""
            Else
                If ds(3, j + 1) > 0 Then
                    MsgBox("Wpisywana planeta jest już wywyższona w innym znaku", vbExclamation, "Definiowanie wywyższenia planetarnego")
                Else
                    txtDS310.Text = Mid(pla, j + 1, 1)
                End If
            End If
            ' For example, with j = 7 and ds(3, 8) = 0, the eighth character of pla is shown and
            ' ds(3, 8) becomes 11.
            If txtDS310.Text <> "" Then ds(3, j + 1) = 11
        End If

    End Sub

    Private Sub txtDS311_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS311.Click
        If Not txtDS311.ReadOnly Then
            If txtDS311.Text <> "" Then
                For b As Byte = 0 To 11
                    ' Sign 12 is the largest value any handler here writes, so nonzero entries
                    ' stay between 1 and 12.
                    If ds(3, b + 1) = 12 And txtDS311.Text = Mid(pla, b + 1, 1) Then
                        ds(3, b + 1) = 0
                        Exit For
                    End If
                Next b
                txtDS311.Text = ""
            Else
                If ds(3, j + 1) > 0 Then
                    MsgBox("Wpisywana planeta jest już wywyższona w innym znaku", vbExclamation, "Definiowanie wywyższenia planetarnego")
                Else
                    txtDS311.Text = Mid(pla, j + 1, 1)
                End If
            End If
            ' For example, with j = 9 and ds(3, 10) = 0, ds(3, 10) becomes 12.
            If txtDS311.Text <> "" Then ds(3, j + 1) = 12
        End If

    End Sub

    ''' <summary>
    ''' Second slot for sign 1. Clearing works as in the primary boxes but looks for entries equal
    ''' to 1.
    ''' </summary>
    Private Sub txtDS3a0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS3a0.Click
        If Not txtDS3a0.ReadOnly Then
            If txtDS3a0.Text <> "" Then
                For b As Byte = 0 To 11
                    If ds(3, b + 1) = 1 And txtDS3a0.Text = Mid(pla, b + 1, 1) Then
                        ds(3, b + 1) = 0
                        Exit For
                    End If
                Next b
                txtDS3a0.Text = ""
            Else
                If ds(3, j + 1) > 0 Then
                    MsgBox("Wpisywana planeta jest już wywyższona w innym znaku", vbExclamation, "Definiowanie wywyższenia planetarnego")
                Else
                    ' If txtDS30 is still empty, the character goes there instead, so clicking the
                    ' second slot first fills the primary slot. Setting txtDS30.Text in code does
                    ' not raise its Click handler, so ds is written here beside each text
                    ' assignment.
                    If txtDS30.Text = "" Then
                        ds(3, j + 1) = 1
                        txtDS30.Text = Mid(pla, j + 1, 1)
                    ElseIf txtDS3a0.Text = "" Then
                        ds(3, j + 1) = 1
                        txtDS3a0.Text = Mid(pla, j + 1, 1)
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Second slot for sign 2, paired with txtDS31.
    ''' </summary>
    Private Sub txtDS3a1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS3a1.Click
        If Not txtDS3a1.ReadOnly Then
            If txtDS3a1.Text <> "" Then
                For b As Byte = 0 To 11
                    If ds(3, b + 1) = 2 And txtDS3a1.Text = Mid(pla, b + 1, 1) Then
                        ds(3, b + 1) = 0
                        Exit For
                    End If
                Next b
                txtDS3a1.Text = ""
            Else
                If ds(3, j + 1) > 0 Then
                    MsgBox("Wpisywana planeta jest już wywyższona w innym znaku", vbExclamation, "Definiowanie wywyższenia planetarnego")
                Else
                    ' For example, if txtDS31 already holds a character and j = 4 with ds(3, 5) =
                    ' 0, the fifth character of pla lands in this box and ds(3, 5) becomes 2,
                    ' giving sign 2 two entries.
                    If txtDS31.Text = "" Then
                        ds(3, j + 1) = 2
                        txtDS31.Text = Mid(pla, j + 1, 1)
                    ElseIf txtDS3a1.Text = "" Then
                        ds(3, j + 1) = 2
                        txtDS3a1.Text = Mid(pla, j + 1, 1)
                    End If
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Second slot for sign 3. Removal resets the first entry equal to 3 whose character matches
    ''' this box, whichever slot placed it.
    ''' </summary>
    Private Sub txtDS3a2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS3a2.Click
        If Not txtDS3a2.ReadOnly Then
            If txtDS3a2.Text <> "" Then
                For b As Byte = 0 To 11
                    If ds(3, b + 1) = 3 And txtDS3a2.Text = Mid(pla, b + 1, 1) Then
                        ds(3, b + 1) = 0
                        Exit For
                    End If
                Next b
                txtDS3a2.Text = ""
            Else
                If ds(3, j + 1) > 0 Then
                    MsgBox("Wpisywana planeta jest już wywyższona w innym znaku", vbExclamation, "Definiowanie wywyższenia planetarnego")
                Else
                    ' Only one box receives the character per click. The primary slot txtDS32 is
                    ' preferred while it is empty.
                    If txtDS32.Text = "" Then
                        ds(3, j + 1) = 3
                        txtDS32.Text = Mid(pla, j + 1, 1)
                    ElseIf txtDS3a2.Text = "" Then
                        ds(3, j + 1) = 3
                        txtDS3a2.Text = Mid(pla, j + 1, 1)
                    End If
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Second slot for sign 4, sharing the value 4 with txtDS33 and its handler above. A removal
    ''' from either box resets the entry whose character matches that box's text.
    ''' </summary>
    Private Sub txtDS3a3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS3a3.Click
        If Not txtDS3a3.ReadOnly Then
            If txtDS3a3.Text <> "" Then
                For b As Byte = 0 To 11
                    If ds(3, b + 1) = 4 And txtDS3a3.Text = Mid(pla, b + 1, 1) Then
                        ds(3, b + 1) = 0
                        Exit For
                    End If
                Next b
                txtDS3a3.Text = ""
            Else
                If ds(3, j + 1) > 0 Then
                    MsgBox("Wpisywana planeta jest już wywyższona w innym znaku", vbExclamation, "Definiowanie wywyższenia planetarnego")
                Else
                    ' This fills txtDS33 directly without running txtDS33_Click, so its ReadOnly
                    ' check is not applied to that write.
                    If txtDS33.Text = "" Then
                        ds(3, j + 1) = 4
                        txtDS33.Text = Mid(pla, j + 1, 1)
                    ElseIf txtDS3a3.Text = "" Then
                        ds(3, j + 1) = 4
                        txtDS3a3.Text = Mid(pla, j + 1, 1)
                    End If
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Second slot for sign 5, paired with txtDS34. Clicking a filled box here never places a new
    ''' character; it only clears.
    ''' </summary>
    Private Sub txtDS3a4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS3a4.Click
        If Not txtDS3a4.ReadOnly Then
            If txtDS3a4.Text <> "" Then
                For b As Byte = 0 To 11
                    If ds(3, b + 1) = 5 And txtDS3a4.Text = Mid(pla, b + 1, 1) Then
                        ds(3, b + 1) = 0
                        Exit For
                    End If
                Next b
                txtDS3a4.Text = ""
            Else
                If ds(3, j + 1) > 0 Then
                    MsgBox("Wpisywana planeta jest już wywyższona w innym znaku", vbExclamation, "Definiowanie wywyższenia planetarnego")
                Else
                    ' For example, with both boxes empty and j = 1, txtDS34 gets the second
                    ' character of pla, ds(3, 2) becomes 5, and this box stays empty.
                    If txtDS34.Text = "" Then
                        ds(3, j + 1) = 5
                        txtDS34.Text = Mid(pla, j + 1, 1)
                    ElseIf txtDS3a4.Text = "" Then
                        ds(3, j + 1) = 5
                        txtDS3a4.Text = Mid(pla, j + 1, 1)
                    End If
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Second slot for sign 6, paired with txtDS35.
    ''' </summary>
    Private Sub txtDS3a5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS3a5.Click
        If Not txtDS3a5.ReadOnly Then
            If txtDS3a5.Text <> "" Then
                For b As Byte = 0 To 11
                    If ds(3, b + 1) = 6 And txtDS3a5.Text = Mid(pla, b + 1, 1) Then
                        ds(3, b + 1) = 0
                        Exit For
                    End If
                Next b
                txtDS3a5.Text = ""
            Else
                ' This uses the same refusal as the primary boxes, so a position already placed
                ' anywhere cannot be added here either.
                If ds(3, j + 1) > 0 Then
                    MsgBox("Wpisywana planeta jest już wywyższona w innym znaku", vbExclamation, "Definiowanie wywyższenia planetarnego")
                Else
                    If txtDS35.Text = "" Then
                        ds(3, j + 1) = 6
                        txtDS35.Text = Mid(pla, j + 1, 1)
                    ElseIf txtDS3a5.Text = "" Then
                        ds(3, j + 1) = 6
                        txtDS3a5.Text = Mid(pla, j + 1, 1)
                    End If
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Second slot for sign 7, paired with txtDS36.
    ''' </summary>
    Private Sub txtDS3a6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS3a6.Click
        If Not txtDS3a6.ReadOnly Then
            If txtDS3a6.Text <> "" Then
                For b As Byte = 0 To 11
                    If ds(3, b + 1) = 7 And txtDS3a6.Text = Mid(pla, b + 1, 1) Then
                        ds(3, b + 1) = 0
                        Exit For
                    End If
                Next b
                txtDS3a6.Text = ""
            Else
                If ds(3, j + 1) > 0 Then
                    MsgBox("Wpisywana planeta jest już wywyższona w innym znaku", vbExclamation, "Definiowanie wywyższenia planetarnego")
                Else
                    ' The text and ds are written together in each branch, so the box and the
                    ' array cannot drift apart on a placement.
                    If txtDS36.Text = "" Then
                        ds(3, j + 1) = 7
                        txtDS36.Text = Mid(pla, j + 1, 1)
                    ElseIf txtDS3a6.Text = "" Then
                        ds(3, j + 1) = 7
                        txtDS3a6.Text = Mid(pla, j + 1, 1)
                    End If
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Second slot for sign 8, paired with txtDS37.
    ''' </summary>
    Private Sub txtDS3a7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS3a7.Click
        If Not txtDS3a7.ReadOnly Then
            If txtDS3a7.Text <> "" Then
                For b As Byte = 0 To 11
                    If ds(3, b + 1) = 8 And txtDS3a7.Text = Mid(pla, b + 1, 1) Then
                        ds(3, b + 1) = 0
                        Exit For
                    End If
                Next b
                txtDS3a7.Text = ""
            Else
                If ds(3, j + 1) > 0 Then
                    MsgBox("Wpisywana planeta jest już wywyższona w innym znaku", vbExclamation, "Definiowanie wywyższenia planetarnego")
                Else
                    ' For example, with txtDS37 filled and j = 6 and ds(3, 7) = 0, this box gets
                    ' the seventh character of pla and ds(3, 7) becomes 8.
                    If txtDS37.Text = "" Then
                        ds(3, j + 1) = 8
                        txtDS37.Text = Mid(pla, j + 1, 1)
                    ElseIf txtDS3a7.Text = "" Then
                        ds(3, j + 1) = 8
                        txtDS3a7.Text = Mid(pla, j + 1, 1)
                    End If
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Second slot for sign 9, paired with txtDS38.
    ''' </summary>
    Private Sub txtDS3a8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS3a8.Click
        If Not txtDS3a8.ReadOnly Then
            If txtDS3a8.Text <> "" Then
                For b As Byte = 0 To 11
                    If ds(3, b + 1) = 9 And txtDS3a8.Text = Mid(pla, b + 1, 1) Then
                        ds(3, b + 1) = 0
                        Exit For
                    End If
                Next b
                txtDS3a8.Text = ""
            Else
                If ds(3, j + 1) > 0 Then
                    MsgBox("Wpisywana planeta jest już wywyższona w innym znaku", vbExclamation, "Definiowanie wywyższenia planetarnego")
                Else
                    ' The primary box txtDS38 is chosen first when empty, otherwise this box.
                    If txtDS38.Text = "" Then
                        ds(3, j + 1) = 9
                        txtDS38.Text = Mid(pla, j + 1, 1)
                    ElseIf txtDS3a8.Text = "" Then
                        ds(3, j + 1) = 9
                        txtDS3a8.Text = Mid(pla, j + 1, 1)
                    End If
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Second slot for sign 10, paired with txtDS39. This is the highest sign with a second slot in
    ''' this code.
    ''' </summary>
    Private Sub txtDS3a9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS3a9.Click
        If Not txtDS3a9.ReadOnly Then
            If txtDS3a9.Text <> "" Then
                For b As Byte = 0 To 11
                    If ds(3, b + 1) = 10 And txtDS3a9.Text = Mid(pla, b + 1, 1) Then
                        ds(3, b + 1) = 0
                        Exit For
                    End If
                Next b
                txtDS3a9.Text = ""
            Else
                If ds(3, j + 1) > 0 Then
                    MsgBox("Wpisywana planeta jest już wywyższona w innym znaku", vbExclamation, "Definiowanie wywyższenia planetarnego")
                Else
                    ' For example, with j = 8 and ds(3, 9) = 0, whichever of txtDS39 or this box
                    ' is chosen shows the ninth character of pla and ds(3, 9) becomes 10.
                    If txtDS39.Text = "" Then
                        ds(3, j + 1) = 10
                        txtDS39.Text = Mid(pla, j + 1, 1)
                    ElseIf txtDS3a9.Text = "" Then
                        ds(3, j + 1) = 10
                        txtDS3a9.Text = Mid(pla, j + 1, 1)
                    End If
                End If
            End If

        End If
    End Sub

End Class

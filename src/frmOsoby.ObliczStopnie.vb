' Normalizes the fixed-width position strings held in the shared Selekt record, and reads them
' back as numbers for the frmOsoby form. korygujSpisSelekt rewrites the text fields in place and
' derives wyraz5 from dom4. ObliczStopniePlanety and ObliczStopniePlanety2 turn one chosen field
' into a number. The body is chosen by the form-level index i or l, the result goes into x2 or y2,
' and blank fields are flagged through kryt. ustaw and wstaw enable controls and move focus
' according to which option button is checked and the value of eklipt.
Imports System.Math
Partial Public Class frmOsoby
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs two passes over every body and house field, then derives wyraz5. The first pass turns a
    ''' leading "0 " into two spaces. The second pass turns a leading "   ." into "  0.".
    ''' </summary>
    Private Sub korygujSpisSelekt()
        ' Sun, Moon, node, Lilith and house fields keep four characters after the prefix, giving
        ' six in total.
        If Strings.Left(Selekt.slonce, 2) = "0 " Then Selekt.slonce = "  " & Mid(Selekt.slonce, 3, 4)
        If Strings.Left(Selekt.ksiezyc, 2) = "0 " Then Selekt.ksiezyc = "  " & Mid(Selekt.ksiezyc, 3, 4)
        ' These fields keep five characters after the prefix, seven in total. The readers below
        ' parse only the first six of them.
        If Strings.Left(Selekt.merkury, 2) = "0 " Then Selekt.merkury = "  " & Mid(Selekt.merkury, 3, 5)
        If Strings.Left(Selekt.wenus, 2) = "0 " Then Selekt.wenus = "  " & Mid(Selekt.wenus, 3, 5)
        If Strings.Left(Selekt.mars, 2) = "0 " Then Selekt.mars = "  " & Mid(Selekt.mars, 3, 5)
        If Strings.Left(Selekt.ceres, 2) = "0 " Then Selekt.ceres = "  " & Mid(Selekt.ceres, 3, 5)
        If Strings.Left(Selekt.jowisz, 2) = "0 " Then Selekt.jowisz = "  " & Mid(Selekt.jowisz, 3, 5)
        If Strings.Left(Selekt.saturn, 2) = "0 " Then Selekt.saturn = "  " & Mid(Selekt.saturn, 3, 5)
        If Strings.Left(Selekt.uran, 2) = "0 " Then Selekt.uran = "  " & Mid(Selekt.uran, 3, 5)
        If Strings.Left(Selekt.neptun, 2) = "0 " Then Selekt.neptun = "  " & Mid(Selekt.neptun, 3, 5)
        If Strings.Left(Selekt.pluton, 2) = "0 " Then Selekt.pluton = "  " & Mid(Selekt.pluton, 3, 5)
        If Strings.Left(Selekt.eris, 2) = "0 " Then Selekt.eris = "  " & Mid(Selekt.eris, 3, 5)
        If Strings.Left(Selekt.wezel, 2) = "0 " Then Selekt.wezel = "  " & Mid(Selekt.wezel, 3, 4)
        If Strings.Left(Selekt.lilith, 2) = "0 " Then Selekt.lilith = "  " & Mid(Selekt.lilith, 3, 4)
        If Strings.Left(Selekt.chiron, 2) = "0 " Then Selekt.chiron = "  " & Mid(Selekt.chiron, 3, 5)
        If Strings.Left(Selekt.dom1, 2) = "0 " Then Selekt.dom1 = "  " & Mid(Selekt.dom1, 3, 4)
        If Strings.Left(Selekt.dom2, 2) = "0 " Then Selekt.dom2 = "  " & Mid(Selekt.dom2, 3, 4)
        If Strings.Left(Selekt.dom3, 2) = "0 " Then Selekt.dom3 = "  " & Mid(Selekt.dom3, 3, 4)
        If Strings.Left(Selekt.dom4, 2) = "0 " Then Selekt.dom4 = "  " & Mid(Selekt.dom4, 3, 4)
        If Strings.Left(Selekt.dom5, 2) = "0 " Then Selekt.dom5 = "  " & Mid(Selekt.dom5, 3, 4)
        If Strings.Left(Selekt.dom6, 2) = "0 " Then Selekt.dom6 = "  " & Mid(Selekt.dom6, 3, 4)
        ' Pads a two-character hour either way: " 7" becomes "07", "7 " becomes "07", and "  "
        ' becomes "0 " and then "00".
        If Strings.Left(Selekt.godzinaur, 1) = " " Then Selekt.godzinaur = "0" & Strings.Right(Selekt.godzinaur, 1)
        If Strings.Right(Selekt.godzinaur, 1) = " " Then Selekt.godzinaur = "0" & Strings.Left(Selekt.godzinaur, 1)
        ' This pass relies on the first one. For example, "0  .25" becomes "   .25" above, and
        ' here it becomes "  0.25".
        If Strings.Left(Selekt.slonce, 4) = "   ." Then Selekt.slonce = "  0." & Mid(Selekt.slonce, 5, 2)
        If Strings.Left(Selekt.ksiezyc, 4) = "   ." Then Selekt.ksiezyc = "  0." & Mid(Selekt.ksiezyc, 5, 2)
        If Strings.Left(Selekt.merkury, 4) = "   ." Then Selekt.merkury = "  0." & Mid(Selekt.merkury, 5, 3)
        If Strings.Left(Selekt.wenus, 4) = "   ." Then Selekt.wenus = "  0." & Mid(Selekt.wenus, 5, 3)
        If Strings.Left(Selekt.mars, 4) = "   ." Then Selekt.mars = "  0." & Mid(Selekt.mars, 5, 3)
        If Strings.Left(Selekt.ceres, 4) = "   ." Then Selekt.ceres = "  0." & Mid(Selekt.ceres, 5, 3)
        If Strings.Left(Selekt.jowisz, 4) = "   ." Then Selekt.jowisz = "  0." & Mid(Selekt.jowisz, 5, 3)
        If Strings.Left(Selekt.saturn, 4) = "   ." Then Selekt.saturn = "  0." & Mid(Selekt.saturn, 5, 3)
        If Strings.Left(Selekt.uran, 4) = "   ." Then Selekt.uran = "  0." & Mid(Selekt.uran, 5, 3)
        If Strings.Left(Selekt.neptun, 4) = "   ." Then Selekt.neptun = "  0." & Mid(Selekt.neptun, 5, 3)
        If Strings.Left(Selekt.pluton, 4) = "   ." Then Selekt.pluton = "  0." & Mid(Selekt.pluton, 5, 3)
        If Strings.Left(Selekt.eris, 4) = "   ." Then Selekt.eris = "  0." & Mid(Selekt.eris, 5, 3)
        If Strings.Left(Selekt.wezel, 4) = "   ." Then Selekt.wezel = "  0." & Mid(Selekt.wezel, 5, 2)
        If Strings.Left(Selekt.lilith, 4) = "   ." Then Selekt.lilith = "  0." & Mid(Selekt.lilith, 5, 2)
        If Strings.Left(Selekt.chiron, 4) = "   ." Then Selekt.chiron = "  0." & Mid(Selekt.chiron, 5, 3)
        If Strings.Left(Selekt.dom1, 4) = "   ." Then Selekt.dom1 = "  0." & Mid(Selekt.dom1, 5, 2)
        If Strings.Left(Selekt.dom2, 4) = "   ." Then Selekt.dom2 = "  0." & Mid(Selekt.dom2, 5, 2)
        If Strings.Left(Selekt.dom3, 4) = "   ." Then Selekt.dom3 = "  0." & Mid(Selekt.dom3, 5, 2)
        If Strings.Left(Selekt.dom4, 4) = "   ." Then Selekt.dom4 = "  0." & Mid(Selekt.dom4, 5, 2)
        If Strings.Left(Selekt.dom5, 4) = "   ." Then Selekt.dom5 = "  0." & Mid(Selekt.dom5, 5, 2)
        If Strings.Left(Selekt.dom6, 4) = "   ." Then Selekt.dom6 = "  0." & Mid(Selekt.dom6, 5, 2)

        ' ********** Weryfikacja systemu domów **********

        If Selekt.sysdom = "B" Then
            ' Under system "B", dom1 is blanked, so ObliczStopniePlanety2 with l = 13 will then
            ' report kryt = 2. The dom4-based wyraz5 is replaced by six spaces.
            Selekt.dom1 = "      " : wyraz5 = "      " : Exit Sub
        End If

        ' Val parses with "." as the decimal point whatever the culture. x0 takes the whole-number
        ' part and y0 the two digits after it as hundredths.
        x0 = Int(Val(Selekt.dom4))
        y0 = Int(100 * (Val(Selekt.dom4) - x0))
        ' Rotates by 180 and wraps into 0..359 using floor division. For example, 200 gives 380 -
        ' 360 = 20, and 100 gives 280.
        x0 = x0 + 180 - 360 * Int((x0 + 180) / 360)
        ' Right-aligns the degrees in three characters and reuses the last two characters of the
        ' dom4 text, not y0. For example, "200.15" gives " 20.15".
        wyraz5 = Space(3 - Len(x0.ToString)) & Trim(x0.ToString) & "." & Strings.Right(Selekt.dom4, 2)
    End Sub

    ''' <summary>
    ''' Enables the ecliptic-range boxes for options 3 and 6, or the aspect frame for options 7 and
    ''' 8, then focuses the first input. With none of these checked, nothing changes.
    ''' </summary>
    Private Sub ustaw()
        If opt3.Checked Or opt6.Checked Then
            txtEkliptykaStopnie1.Enabled = True
            txtEkliptykaMinuty1.Enabled = True
            txtEkliptykaZnak1.Enabled = True
            txtEkliptykaStopnie2.Enabled = True
            txtEkliptykaMinuty2.Enabled = True
            txtEkliptykaZnak2.Enabled = True
            txtEkliptykaStopnie1.Focus()
        ElseIf opt7.Checked Or opt8.Checked Then
            fraAspekty.Enabled = True
            txtOrb.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Sends focus to the first or second sign box when eklipt is "p" or "k". Any other eklipt
    ''' value, or any other option, leaves focus alone.
    ''' </summary>
    Public Sub wstaw()
        If opt3.Checked Or opt6.Checked Then
            If eklipt = "p" Then
                txtEkliptykaZnak1.Focus()
            ElseIf eklipt = "k" Then
                txtEkliptykaZnak2.Focus()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Loads the longitude of body number i (1 to 12) into x2. An i outside that range leaves x2
    ''' untouched and kryt at 0.
    ''' </summary>
    Private Sub ObliczStopniePlanety()
        ' kryt is reset on each call, so it reflects only the current body.
        kryt = 0

        If i = 1 Then
            ' A blank field sets kryt = 2. Val still yields 0 into x2, so callers must test kryt
            ' before using x2.
            If Trim(Selekt.slonce) = "" Then kryt = 2
            x2 = Val(Selekt.slonce)
        ElseIf i = 2 Then
            If Trim(Selekt.ksiezyc) = "" Then kryt = 2
            x2 = Val(Selekt.ksiezyc)
        ElseIf i = 3 Then
            If Trim(Selekt.merkury) = "" Then kryt = 2
            ' Only the first six characters are parsed, so a seventh character in these fields
            ' never reaches x2.
            x2 = Val(Strings.Left(Selekt.merkury, 6))
        ElseIf i = 4 Then
            If Trim(Selekt.wenus) = "" Then kryt = 2
            x2 = Val(Strings.Left(Selekt.wenus, 6))
        ElseIf i = 5 Then
            If Trim(Selekt.mars) = "" Then kryt = 2
            x2 = Val(Strings.Left(Selekt.mars, 6))
        ElseIf i = 6 Then
            If Trim(Selekt.ceres) = "" Then kryt = 2
            x2 = Val(Strings.Left(Selekt.ceres, 6))
        ElseIf i = 7 Then
            If Trim(Selekt.jowisz) = "" Then kryt = 2
            x2 = Val(Strings.Left(Selekt.jowisz, 6))
        ElseIf i = 8 Then
            If Trim(Selekt.saturn) = "" Then kryt = 2
            x2 = Val(Strings.Left(Selekt.saturn, 6))
        ElseIf i = 9 Then
            If Trim(Selekt.uran) = "" Then kryt = 2
            x2 = Val(Strings.Left(Selekt.uran, 6))
        ElseIf i = 10 Then
            If Trim(Selekt.neptun) = "" Then kryt = 2
            x2 = Val(Strings.Left(Selekt.neptun, 6))
        ElseIf i = 11 Then
            If Trim(Selekt.pluton) = "" Then kryt = 2
            x2 = Val(Strings.Left(Selekt.pluton, 6))
        ElseIf i = 12 Then
            If Trim(Selekt.eris) = "" Then kryt = 2
            x2 = Val(Strings.Left(Selekt.eris, 6))
        End If
    End Sub

    ''' <summary>
    ''' Same lookup keyed by l and written to y2, so it can run beside ObliczStopniePlanety without
    ''' overwriting x2. It adds l = 13 for dom1 and l = 14 for dom4 turned by 180 degrees.
    ''' </summary>
    Private Sub ObliczStopniePlanety2()
        kryt = 0

        If l = 1 Then
            If Trim(Selekt.slonce) = "" Then kryt = 2
            y2 = Val(Selekt.slonce)
        ElseIf l = 2 Then
            If Trim(Selekt.ksiezyc) = "" Then kryt = 2
            y2 = Val(Selekt.ksiezyc)
        ElseIf l = 3 Then
            If Trim(Selekt.merkury) = "" Then kryt = 2
            y2 = Val(Strings.Left(Selekt.merkury, 6))
        ElseIf l = 4 Then
            If Trim(Selekt.wenus) = "" Then kryt = 2
            y2 = Val(Strings.Left(Selekt.wenus, 6))
        ElseIf l = 5 Then
            If Trim(Selekt.mars) = "" Then kryt = 2
            y2 = Val(Strings.Left(Selekt.mars, 6))
        ElseIf l = 6 Then
            If Trim(Selekt.ceres) = "" Then kryt = 2
            y2 = Val(Strings.Left(Selekt.ceres, 6))
        ElseIf l = 7 Then
            If Trim(Selekt.jowisz) = "" Then kryt = 2
            y2 = Val(Strings.Left(Selekt.jowisz, 6))
        ElseIf l = 8 Then
            If Trim(Selekt.saturn) = "" Then kryt = 2
            y2 = Val(Strings.Left(Selekt.saturn, 6))
        ElseIf l = 9 Then
            If Trim(Selekt.uran) = "" Then kryt = 2
            y2 = Val(Strings.Left(Selekt.uran, 6))
        ElseIf l = 10 Then
            If Trim(Selekt.neptun) = "" Then kryt = 2
            y2 = Val(Strings.Left(Selekt.neptun, 6))
        ElseIf l = 11 Then
            If Trim(Selekt.pluton) = "" Then kryt = 2
            y2 = Val(Strings.Left(Selekt.pluton, 6))
        ElseIf l = 12 Then
            If Trim(Selekt.eris) = "" Then kryt = 2
            y2 = Val(Strings.Left(Selekt.eris, 6))
        ElseIf l = 13 Then
            If Trim(Selekt.dom1) = "" Then kryt = 2
            y2 = Val(Selekt.dom1)
        ElseIf l = 14 Then
            If Trim(Selekt.dom4) = "" Then kryt = 2
            ' Like wyraz5, this rotates dom4 by 180 and wraps to 0..360, but it keeps the full
            ' fraction. For example, 250.40 gives 430.4 and then 70.4.
            y2 = Val(Selekt.dom4) + 180
            y2 = y2 - 360 * Int(y2 / 360)
        End If
    End Sub

End Class

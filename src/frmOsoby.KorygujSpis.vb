' Cleans up the text fields of the shared Osoby record in place before they are shown or saved. It
' blanks some values that meet fixed conditions and records in konwert which group was blanked. It
' then rewrites leading-zero patterns into padded text, pads the two-character godzinaur, and
' derives wyraz5 from dom4. The two padding passes must run in this order, because the first pass
' can produce the "   ." prefix that the second pass repairs.
Option Strict Off
Option Explicit On
Partial Public Class frmOsoby
    Inherits System.Windows.Forms.Form
    Private Sub korygujSpis()
        ' The dom4 term is (dom4 + 180) mod 360, using Int as a floor, so 270 gives 450 - 360 =
        ' 90. Lilith must match that within 0.01, and wezel must equal dom1 numerically, for both
        ' fields to be blanked.
        If Val(Osoby.wezel) = Val(Osoby.dom1) And Math.Abs(Val(Osoby.dom4) + 180 - 360 * Int((Val(Osoby.dom4) + 180) / 360) - Val(Osoby.lilith)) < 0.01 Then
            Osoby.wezel = "      "
            Osoby.lilith = "      "
            ' A true comparison is -1 in VB, so this adds 2 only when konwert is 0 or 3: 0 becomes
            ' 2 and 3 becomes 5. A second hit leaves it unchanged.
            konwert = konwert - 2 * (konwert = 0 Or konwert = 3)
        End If
        ' Val stops at the first non-numeric character, so text such as "280.00S" reads as exactly
        ' 280, while "280.50S" does not match.
        If Val(Osoby.ceres) = 280 And Strings.Right(Osoby.ceres, 1) = "S" Then
            Osoby.ceres = "       "
            ' This adds 3 only from 0 or 2, so konwert ends at 3 or 5 however many of these four
            ' fields are blanked. Together with the +2 above, 5 means both groups were blanked.
            konwert = konwert - 3 * (konwert = 0 Or konwert = 2)
        End If
        If Val(Osoby.eris) = 280 And Strings.Right(Osoby.eris, 1) = "S" Then
            Osoby.eris = "       "
            konwert = konwert - 3 * (konwert = 0 Or konwert = 2)
        End If
        If Val(Osoby.pluton) = 280 And Strings.Right(Osoby.pluton, 1) = "S" Then
            Osoby.pluton = "       "
            konwert = konwert - 3 * (konwert = 0 Or konwert = 2)
        End If
        ' Unlike the three checks above, this test does not require a trailing "S".
        If Val(Osoby.chiron) = 280 Then
            Osoby.chiron = "       "
            konwert = konwert - 3 * (konwert = 0 Or konwert = 2)
        End If
        ' A leading "0 " becomes two spaces. Mid keeps four or five more characters, so these
        ' fields come out six or seven characters wide and anything longer is cut off.
        If Strings.Left(Osoby.slonce, 2) = "0 " Then Osoby.slonce = "  " & Mid(Osoby.slonce, 3, 4)
        If Strings.Left(Osoby.ksiezyc, 2) = "0 " Then Osoby.ksiezyc = "  " & Mid(Osoby.ksiezyc, 3, 4)
        If Strings.Left(Osoby.merkury, 2) = "0 " Then Osoby.merkury = "  " & Mid(Osoby.merkury, 3, 5)
        If Strings.Left(Osoby.wenus, 2) = "0 " Then Osoby.wenus = "  " & Mid(Osoby.wenus, 3, 5)
        If Strings.Left(Osoby.mars, 2) = "0 " Then Osoby.mars = "  " & Mid(Osoby.mars, 3, 5)
        If Strings.Left(Osoby.ceres, 2) = "0 " Then Osoby.ceres = "  " & Mid(Osoby.ceres, 3, 5)
        If Strings.Left(Osoby.jowisz, 2) = "0 " Then Osoby.jowisz = "  " & Mid(Osoby.jowisz, 3, 5)
        If Strings.Left(Osoby.saturn, 2) = "0 " Then Osoby.saturn = "  " & Mid(Osoby.saturn, 3, 5)
        If Strings.Left(Osoby.uran, 2) = "0 " Then Osoby.uran = "  " & Mid(Osoby.uran, 3, 5)
        If Strings.Left(Osoby.neptun, 2) = "0 " Then Osoby.neptun = "  " & Mid(Osoby.neptun, 3, 5)
        If Strings.Left(Osoby.pluton, 2) = "0 " Then Osoby.pluton = "  " & Mid(Osoby.pluton, 3, 5)
        If Strings.Left(Osoby.eris, 2) = "0 " Then Osoby.eris = "  " & Mid(Osoby.eris, 3, 5)
        If Strings.Left(Osoby.wezel, 2) = "0 " Then Osoby.wezel = "  " & Mid(Osoby.wezel, 3, 4)
        If Strings.Left(Osoby.lilith, 2) = "0 " Then Osoby.lilith = "  " & Mid(Osoby.lilith, 3, 4)
        If Strings.Left(Osoby.chiron, 2) = "0 " Then Osoby.chiron = "  " & Mid(Osoby.chiron, 3, 5)
        If Strings.Left(Osoby.dom1, 2) = "0 " Then Osoby.dom1 = "  " & Mid(Osoby.dom1, 3, 4)
        If Strings.Left(Osoby.dom2, 2) = "0 " Then Osoby.dom2 = "  " & Mid(Osoby.dom2, 3, 4)
        If Strings.Left(Osoby.dom3, 2) = "0 " Then Osoby.dom3 = "  " & Mid(Osoby.dom3, 3, 4)
        If Strings.Left(Osoby.dom4, 2) = "0 " Then Osoby.dom4 = "  " & Mid(Osoby.dom4, 3, 4)
        If Strings.Left(Osoby.dom5, 2) = "0 " Then Osoby.dom5 = "  " & Mid(Osoby.dom5, 3, 4)
        If Strings.Left(Osoby.dom6, 2) = "0 " Then Osoby.dom6 = "  " & Mid(Osoby.dom6, 3, 4)

        ' Pads a one-digit hour on either side, for example " 5" or "5 " becomes "05". This
        ' assumes the field is two characters long.
        If Strings.Left(Osoby.godzinaur, 1) = " " Then Osoby.godzinaur = "0" & Strings.Right(Osoby.godzinaur, 1)
        If Strings.Right(Osoby.godzinaur, 1) = " " Then Osoby.godzinaur = "0" & Strings.Left(Osoby.godzinaur, 1)
        ' Supplies the missing zero before the point. For example, "0  .45" becomes "   .45" at
        ' the first pass and "  0.45" here.
        If Strings.Left(Osoby.slonce, 4) = "   ." Then Osoby.slonce = "  0." & Mid(Osoby.slonce, 5, 2)
        If Strings.Left(Osoby.ksiezyc, 4) = "   ." Then Osoby.ksiezyc = "  0." & Mid(Osoby.ksiezyc, 5, 3)
        If Strings.Left(Osoby.merkury, 4) = "   ." Then Osoby.merkury = "  0." & Mid(Osoby.merkury, 5, 3)
        If Strings.Left(Osoby.wenus, 4) = "   ." Then Osoby.wenus = "  0." & Mid(Osoby.wenus, 5, 3)
        If Strings.Left(Osoby.mars, 4) = "   ." Then Osoby.mars = "  0." & Mid(Osoby.mars, 5, 3)
        If Strings.Left(Osoby.ceres, 4) = "   ." Then Osoby.ceres = "  0." & Mid(Osoby.ceres, 5, 3)
        If Strings.Left(Osoby.jowisz, 4) = "   ." Then Osoby.jowisz = "  0." & Mid(Osoby.jowisz, 5, 3)
        If Strings.Left(Osoby.saturn, 4) = "   ." Then Osoby.saturn = "  0." & Mid(Osoby.saturn, 5, 3)
        If Strings.Left(Osoby.uran, 4) = "   ." Then Osoby.uran = "  0." & Mid(Osoby.uran, 5, 3)
        If Strings.Left(Osoby.neptun, 4) = "   ." Then Osoby.neptun = "  0." & Mid(Osoby.neptun, 5, 3)
        If Strings.Left(Osoby.pluton, 4) = "   ." Then Osoby.pluton = "  0." & Mid(Osoby.pluton, 5, 3)
        If Strings.Left(Osoby.eris, 4) = "   ." Then Osoby.eris = "  0." & Mid(Osoby.eris, 5, 3)
        If Strings.Left(Osoby.wezel, 4) = "   ." Then Osoby.wezel = "  0." & Mid(Osoby.wezel, 5, 2)
        If Strings.Left(Osoby.lilith, 4) = "   ." Then Osoby.lilith = "  0." & Mid(Osoby.lilith, 5, 2)
        If Strings.Left(Osoby.chiron, 4) = "   ." Then Osoby.chiron = "  0." & Mid(Osoby.chiron, 5, 3)
        If Strings.Left(Osoby.dom1, 4) = "   ." Then Osoby.dom1 = "  0." & Mid(Osoby.dom1, 5, 2)
        If Strings.Left(Osoby.dom2, 4) = "   ." Then Osoby.dom2 = "  0." & Mid(Osoby.dom2, 5, 2)
        If Strings.Left(Osoby.dom3, 4) = "   ." Then Osoby.dom3 = "  0." & Mid(Osoby.dom3, 5, 2)
        If Strings.Left(Osoby.dom4, 4) = "   ." Then Osoby.dom4 = "  0." & Mid(Osoby.dom4, 5, 2)
        If Strings.Left(Osoby.dom5, 4) = "   ." Then Osoby.dom5 = "  0." & Mid(Osoby.dom5, 5, 2)
        If Strings.Left(Osoby.dom6, 4) = "   ." Then Osoby.dom6 = "  0." & Mid(Osoby.dom6, 5, 2)

        ' With sysdom "B", dom1 and wyraz5 are blanked and the derivation from dom4 is skipped.
        If Osoby.sysdom = "B" Then
            Osoby.dom1 = "      "
            wyraz5 = "      "
            Exit Sub
        End If
        x0 = Int(Val(Osoby.dom4))
        ' Int floors the value, so x0 always falls in 0..359 even for negative input, and Space
        ' never gets a negative count.
        x0 = x0 + 180 - 360 * Int((x0 + 180) / 360)
        ' Right-aligns the degrees to three characters and reuses the last two characters of dom4
        ' as decimals, so "270.15" gives " 90.15".
        wyraz5 = Space(3 - Len(x0.ToString)) & Trim(x0.ToString) & "." & Strings.Right(Osoby.dom4, 2)
    End Sub
End Class

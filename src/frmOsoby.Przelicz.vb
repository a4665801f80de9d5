' These routines on the frmOsoby form work on a chart's stored position strings, held either in
' Deklar.Osoby or in Deklar.Selekt. przeliczAyanamse and przeliczSelekt copy a record's 18 strings
' into Deklar.plan, subtract Deklar.aya from each, rewrite each as a fixed six-character degree
' string, and copy the strings back into the record. ObliczStopniePlanety3, ObliczStopnieDomu and
' SprawdzRetro then pick single values out by index. All of them communicate through form-level
' fields rather than parameters. The caller sets l, j or i before the call and reads y2, z2/x3/y3
' or znaczek afterwards. kryt is reset to 0 on each call and set to 2 when the chosen string is
' blank. ObliczStopniePlanety3 reads Deklar.plan, which still holds whichever record was converted
' last.
Partial Public Class frmOsoby
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts the numeric value of Deklar.plan(l) into y2 for l from 1 to 14. If l is outside that
    ''' range, y2 keeps its previous value and kryt stays 0. A blank entry sets kryt to 2, but y2 is
    ''' still assigned; Val of a blank string gives 0.
    ''' </summary>
    Private Sub ObliczStopniePlanety3()
        kryt = 0
        If l = 1 Then
            If Trim(Deklar.plan(1)) = "" Then kryt = 2
            y2 = Val(Deklar.plan(1))
            Exit Sub
        ElseIf l = 2 Then
            If Trim(Deklar.plan(2)) = "" Then kryt = 2
            y2 = Val(Deklar.plan(2))
            Exit Sub
        ElseIf l = 3 Then
            If Trim(Deklar.plan(3)) = "" Then kryt = 2
            ' Entries 3 to 10 pass only their first six characters to Val, so the character
            ' appended after the position is never part of the number.
            y2 = Val(Strings.Left(Deklar.plan(3), 6))
            Exit Sub
        ElseIf l = 4 Then
            If Trim(Deklar.plan(4)) = "" Then kryt = 2
            y2 = Val(Strings.Left(Deklar.plan(4), 6))
            Exit Sub
        ElseIf l = 5 Then
            If Trim(Deklar.plan(5)) = "" Then kryt = 2
            y2 = Val(Strings.Left(Deklar.plan(5), 6))
            Exit Sub
        ElseIf l = 6 Then
            If Trim(Deklar.plan(6)) = "" Then kryt = 2
            y2 = Val(Strings.Left(Deklar.plan(6), 6))
            Exit Sub
        ElseIf l = 7 Then
            If Trim(Deklar.plan(7)) = "" Then kryt = 2
            y2 = Val(Strings.Left(Deklar.plan(7), 6))
            Exit Sub
        ElseIf l = 8 Then
            If Trim(Deklar.plan(8)) = "" Then kryt = 2
            y2 = Val(Strings.Left(Deklar.plan(8), 6))
            Exit Sub
        ElseIf l = 9 Then
            If Trim(Deklar.plan(9)) = "" Then kryt = 2
            y2 = Val(Strings.Left(Deklar.plan(9), 6))
            Exit Sub
        ElseIf l = 10 Then
            If Trim(Deklar.plan(10)) = "" Then kryt = 2
            y2 = Val(Strings.Left(Deklar.plan(10), 6))
            Exit Sub
        ElseIf l = 11 Then
            If Trim(Deklar.plan(11)) = "" Then kryt = 2
            y2 = Val(Deklar.plan(11))
            Exit Sub
        ElseIf l = 12 Then
            If Trim(Deklar.plan(12)) = "" Then kryt = 2
            y2 = Val(Deklar.plan(12))
            Exit Sub
        ElseIf l = 13 Then
            If Trim(Deklar.plan(13)) = "" Then kryt = 2
            y2 = Val(Deklar.plan(13))
            Exit Sub
        ElseIf l = 14 Then
            If Trim(Deklar.plan(14)) = "" Then kryt = 2
            ' Entry 14 is turned to the opposite point and wrapped into 0 to under 360. For
            ' example, 250 + 180 = 430, and 430 - 360*Int(1.19) = 70.
            y2 = Val(Deklar.plan(14)) + 180
            y2 = y2 - 360 * Int(y2 / 360)
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Puts house j (1 to 12) into z2 and x3, and the following house into y3. Houses 1 to 6 come
    ''' straight from dom1 to dom6. Houses 7 to 12 reuse the same six strings plus 180.
    ''' </summary>
    Private Sub ObliczStopnieDomu()
        kryt = 0
        If j = 1 Then
            If Trim(Deklar.Selekt.dom1) = "" Then kryt = 2
            z2 = Val(Deklar.Selekt.dom1)
            y3 = Val(Deklar.Selekt.dom2)
        ElseIf j = 2 Then
            If Trim(Deklar.Selekt.dom2) = "" Then kryt = 2
            z2 = Val(Deklar.Selekt.dom2)
            y3 = Val(Deklar.Selekt.dom3)
        ElseIf j = 3 Then
            If Trim(Deklar.Selekt.dom3) = "" Then kryt = 2
            z2 = Val(Deklar.Selekt.dom3)
            y3 = Val(Deklar.Selekt.dom4)
        ElseIf j = 4 Then
            If Trim(Deklar.Selekt.dom4) = "" Then kryt = 2
            z2 = Val(Deklar.Selekt.dom4)
            y3 = Val(Deklar.Selekt.dom5)
        ElseIf j = 5 Then
            If Trim(Deklar.Selekt.dom5) = "" Then kryt = 2
            z2 = Val(Deklar.Selekt.dom5)
            y3 = Val(Deklar.Selekt.dom6)
        ElseIf j = 6 Then
            If Trim(Deklar.Selekt.dom6) = "" Then kryt = 2
            z2 = Val(Deklar.Selekt.dom6)
            ' House 6 wraps to dom1 + 180 (house 7). House 12 wraps back to plain dom1, so y3 is
            ' always the next cusp around the circle.
            y3 = Val(Deklar.Selekt.dom1) + 180
        ElseIf j = 7 Then
            If Trim(Deklar.Selekt.dom1) = "" Then kryt = 2
            z2 = Val(Deklar.Selekt.dom1) + 180
            y3 = Val(Deklar.Selekt.dom2) + 180
        ElseIf j = 8 Then
            If Trim(Deklar.Selekt.dom2) = "" Then kryt = 2
            z2 = Val(Deklar.Selekt.dom2) + 180
            y3 = Val(Deklar.Selekt.dom3) + 180
        ElseIf j = 9 Then
            If Trim(Deklar.Selekt.dom3) = "" Then kryt = 2
            z2 = Val(Deklar.Selekt.dom3) + 180
            y3 = Val(Deklar.Selekt.dom4) + 180
        ElseIf j = 10 Then
            If Trim(Deklar.Selekt.dom4) = "" Then kryt = 2
            z2 = Val(Deklar.Selekt.dom4) + 180
            y3 = Val(Deklar.Selekt.dom5) + 180
        ElseIf j = 11 Then
            If Trim(Deklar.Selekt.dom5) = "" Then kryt = 2
            z2 = Val(Deklar.Selekt.dom5) + 180
            y3 = Val(Deklar.Selekt.dom6) + 180
        ElseIf j = 12 Then
            If Trim(Deklar.Selekt.dom6) = "" Then kryt = 2
            z2 = Val(Deklar.Selekt.dom6) + 180
            y3 = Val(Deklar.Selekt.dom1)
        End If
        ' Int floors, so this maps any value into 0 to under 360. For example, with j = 9, dom3
        ' "200.50" and dom4 "230.00", z2 = 380.5 reduces to 20.5 and y3 = 410 reduces to 50. If j
        ' is outside 1 to 12, the old z2 and y3 are reduced anyway and x3 is still overwritten.
        z2 = z2 - 360 * Int(z2 / 360)
        x3 = z2
        y3 = y3 - 360 * Int(y3 / 360)
    End Sub
    ''' <summary>
    ''' Converts the Deklar.Osoby record in place: each stored position becomes its value minus
    ''' Deklar.aya, written as a six-character string.
    ''' </summary>
    Private Sub przeliczAyanamse()
        ' The conversion overwrites its own input, so a second pass would subtract the ayanamsa
        ' again. wyliczone must be False only when the strings are still unconverted.
        If wyliczone = False Then
            ' ładuję datę do przeliczenia z ayanamse dla asc, dsc, mc, ic
            Deklar.y = Val(Deklar.Osoby.rokur)
            Deklar.m = Val(Deklar.Osoby.miesiacur)
            Deklar.d = Val(Deklar.Osoby.dzienur)
            ' obliczam datę juliańską i ayanamsę
            Call datajul()
            Call ayanamsa()
            'ładuję pozycje planet do tablicy pomocniczej
            Deklar.plan(1) = Deklar.Osoby.slonce
            Deklar.plan(2) = Deklar.Osoby.ksiezyc
            Deklar.plan(3) = Deklar.Osoby.merkury
            Deklar.plan(4) = Deklar.Osoby.wenus
            Deklar.plan(5) = Deklar.Osoby.mars
            Deklar.plan(6) = Deklar.Osoby.ceres
            Deklar.plan(7) = Deklar.Osoby.jowisz
            Deklar.plan(8) = Deklar.Osoby.saturn
            Deklar.plan(9) = Deklar.Osoby.uran
            Deklar.plan(10) = Deklar.Osoby.neptun
            Deklar.plan(11) = Deklar.Osoby.pluton
            Deklar.plan(12) = Deklar.Osoby.eris
            Deklar.plan(13) = Deklar.Osoby.dom1
            Deklar.plan(14) = Deklar.Osoby.dom2
            Deklar.plan(15) = Deklar.Osoby.dom3
            Deklar.plan(16) = Deklar.Osoby.dom4
            Deklar.plan(17) = Deklar.Osoby.dom5
            Deklar.plan(18) = Deklar.Osoby.dom6

            Dim h As Double
            Dim j2 As Byte
            j2 = 1
            ' j2 is a Byte counting 1 to 18; the Do...Loop Until runs the body before testing, so
            ' entry 1 is always processed.
            Do
                'pozycje planet po odjęciu ayanamsy
                h = Val(Strings.Left(Deklar.plan(j2), 6)) - Deklar.aya
                'redukcja powyżej 359 stopni
                h = h - 360 * Int(h / 360)
                'redukcja powyżej 359 stopni
                h = h - 360 * Int(h / 360)
                ' Splits the value into whole degrees h and a fraction y0. Because h was already
                ' reduced, a negative input such as 10 - 24.1 reaches here as 345.9, giving h 345
                ' and fraction 0.9.
                y0 = h - Int(h)
                h = Int(h)
                'zaokrąglenie minut
                y0 = Int(100 * y0 + 0.5)
                ' The fraction becomes two rounded hundredths. A fraction of 0.995 or more rounds
                ' to 100, which carries into the degrees. For example, 359.996 becomes h 360, then
                ' 0, and is written as "  0.00".
                If y0 = 100 Then
                    y0 = 0
                    h = h + 1
                    If h = 360 Then h = 0
                End If
                ' Str puts a leading space before non-negative numbers, so the degrees are always
                ' three characters, right-aligned. For example, 5 gives "  5." and 123 gives
                ' "123.".
                If h < 10 Then
                    Deklar.wyraz = " " & Strings.Right(Str(h), 2) & "."
                Else : Deklar.wyraz = Strings.Right(Str(h), 3) & "."
                End If
                'sprawdzam czy minuty są większe od 9
                If y0 < 10 Then
                    ' Single-digit hundredths are zero-padded, so every result is six characters,
                    ' for example " 99.07". This fixed width is what the Strings.Left(…, 6) reads
                    ' elsewhere depend on.
                    Deklar.wyraz = Deklar.wyraz & "0" & Strings.Right(Str(y0), 1)
                Else : Deklar.wyraz = Deklar.wyraz & Strings.Right(Str(y0), 2)
                End If
                ' Sun and Moon (entries 1 and 2) and the house cusps (entries 13 to 18) are stored
                ' as the bare 6-character position. Planets 3 to 12 get the old string's last
                ' character appended again; that is the character SprawdzRetro reads back as the
                ' retrograde marker.
                If j2 < 3 Or j2 > 12 Then
                    Deklar.plan(j2) = Deklar.wyraz
                Else : Deklar.plan(j2) = Deklar.wyraz & Strings.Right(Deklar.plan(j2), 1)
                End If
                j2 = j2 + 1
            Loop Until j2 > 18
            'ładuję zaokrąglone wartości z tablicy pomocniczej do rodzica
            Deklar.Osoby.slonce = Deklar.plan(1)
            Deklar.Osoby.ksiezyc = Deklar.plan(2)
            Deklar.Osoby.merkury = Deklar.plan(3)
            Deklar.Osoby.wenus = Deklar.plan(4)
            Deklar.Osoby.mars = Deklar.plan(5)
            Deklar.Osoby.ceres = Deklar.plan(6)
            Deklar.Osoby.jowisz = Deklar.plan(7)
            Deklar.Osoby.saturn = Deklar.plan(8)
            Deklar.Osoby.uran = Deklar.plan(9)
            Deklar.Osoby.neptun = Deklar.plan(10)
            Deklar.Osoby.pluton = Deklar.plan(11)
            Deklar.Osoby.eris = Deklar.plan(12)
            Deklar.Osoby.dom1 = Deklar.plan(13)
            Deklar.Osoby.dom2 = Deklar.plan(14)
            Deklar.Osoby.dom3 = Deklar.plan(15)
            Deklar.Osoby.dom4 = Deklar.plan(16)
            Deklar.Osoby.dom5 = Deklar.plan(17)
            Deklar.Osoby.dom6 = Deklar.plan(18)
            ' Set only after all 18 entries are written back, which marks the record as converted
            ' for the guard above.
            wyliczone = True
        End If
    End Sub
    ''' <summary>
    ''' Same in-place conversion as przeliczAyanamse, applied to Deklar.Selekt and its date, and
    ''' guarded by the same wyliczone flag. Because of that shared flag, whichever routine runs
    ''' first blocks the other until wyliczone is reset.
    ''' </summary>
    Private Sub przeliczSelekt()
        If wyliczone = False Then
            ' ładuję datę do przeliczenia z ayanamse dla asc, dsc, mc, ic
            Deklar.y = Val(Deklar.Selekt.rokur)
            Deklar.m = Val(Deklar.Selekt.miesiacur)
            Deklar.d = Val(Deklar.Selekt.dzienur)
            ' obliczam datę juliańską i ayanamsę
            Call datajul()
            Call ayanamsa()
            'ładuję pozycje planet do tablicy pomocniczej
            Deklar.plan(1) = Deklar.Selekt.slonce
            Deklar.plan(2) = Deklar.Selekt.ksiezyc
            Deklar.plan(3) = Deklar.Selekt.merkury
            Deklar.plan(4) = Deklar.Selekt.wenus
            Deklar.plan(5) = Deklar.Selekt.mars
            Deklar.plan(6) = Deklar.Selekt.ceres
            Deklar.plan(7) = Deklar.Selekt.jowisz
            Deklar.plan(8) = Deklar.Selekt.saturn
            Deklar.plan(9) = Deklar.Selekt.uran
            Deklar.plan(10) = Deklar.Selekt.neptun
            Deklar.plan(11) = Deklar.Selekt.pluton
            Deklar.plan(12) = Deklar.Selekt.eris
            Deklar.plan(13) = Deklar.Selekt.dom1
            Deklar.plan(14) = Deklar.Selekt.dom2
            Deklar.plan(15) = Deklar.Selekt.dom3
            Deklar.plan(16) = Deklar.Selekt.dom4
            Deklar.plan(17) = Deklar.Selekt.dom5
            Deklar.plan(18) = Deklar.Selekt.dom6

            Dim h As Double
            Dim j2 As Byte
            j2 = 1
            Do
                'pozycje planet po odjęciu ayanamsy
                h = Val(Strings.Left(Deklar.plan(j2), 6)) - Deklar.aya
                'redukcja powyżej 359 stopni
                h = h - 360 * Int(h / 360)
                'redukcja powyżej 359 stopni
                h = h - 360 * Int(h / 360)
                y0 = h - Int(h)
                h = Int(h)
                'zaokrąglenie minut
                y0 = Int(100 * y0 + 0.5)
                If y0 = 100 Then
                    y0 = 0
                    h = h + 1
                    If h = 360 Then h = 0
                End If
                If h < 10 Then
                    Deklar.wyraz = " " & Strings.Right(Str(h), 2) & "."
                Else : Deklar.wyraz = Strings.Right(Str(h), 3) & "."
                End If
                'sprawdzam czy minuty są większe od 9
                If y0 < 10 Then
                    Deklar.wyraz = Deklar.wyraz & "0" & Strings.Right(Str(y0), 1)
                Else : Deklar.wyraz = Deklar.wyraz & Strings.Right(Str(y0), 2)
                End If
                ' Same marker rule as przeliczAyanamse: entries 3 to 12 keep the last character of
                ' their old string. SprawdzRetro later reads that character back from
                ' Deklar.Selekt.
                If j2 < 3 Or j2 > 12 Then
                    Deklar.plan(j2) = Deklar.wyraz
                Else : Deklar.plan(j2) = Deklar.wyraz & Strings.Right(Deklar.plan(j2), 1)
                End If
                j2 = j2 + 1
            Loop Until j2 > 18
            'ładuję zaokrąglone wartości z tablicy pomocniczej do rodzica
            Deklar.Selekt.slonce = Deklar.plan(1)
            Deklar.Selekt.ksiezyc = Deklar.plan(2)
            Deklar.Selekt.merkury = Deklar.plan(3)
            Deklar.Selekt.wenus = Deklar.plan(4)
            Deklar.Selekt.mars = Deklar.plan(5)
            Deklar.Selekt.ceres = Deklar.plan(6)
            Deklar.Selekt.jowisz = Deklar.plan(7)
            Deklar.Selekt.saturn = Deklar.plan(8)
            Deklar.Selekt.uran = Deklar.plan(9)
            Deklar.Selekt.neptun = Deklar.plan(10)
            Deklar.Selekt.pluton = Deklar.plan(11)
            Deklar.Selekt.eris = Deklar.plan(12)
            Deklar.Selekt.dom1 = Deklar.plan(13)
            Deklar.Selekt.dom2 = Deklar.plan(14)
            Deklar.Selekt.dom3 = Deklar.plan(15)
            Deklar.Selekt.dom4 = Deklar.plan(16)
            Deklar.Selekt.dom5 = Deklar.plan(17)
            Deklar.Selekt.dom6 = Deklar.plan(18)
            wyliczone = True
        End If
    End Sub
    ''' <summary>
    ''' Copies the last character of Deklar.Selekt's body i (3 to 12) into znaczek. It reads Selekt
    ''' only, never Osoby or Deklar.plan. For i outside 3 to 12, znaczek keeps its previous value.
    ''' </summary>
    Private Sub SprawdzRetro()
        kryt = 0
        If i = 3 Then
            If Trim(Deklar.Selekt.merkury) = "" Then kryt = 2
            ' The character is taken even when kryt was just set to 2 for a blank string, so
            ' callers test kryt before trusting znaczek.
            znaczek = Strings.Right(Deklar.Selekt.merkury, 1)
        ElseIf i = 4 Then
            If Trim(Deklar.Selekt.wenus) = "" Then kryt = 2
            znaczek = Strings.Right(Deklar.Selekt.wenus, 1)
        ElseIf i = 5 Then
            If Trim(Deklar.Selekt.mars) = "" Then kryt = 2
            znaczek = Strings.Right(Deklar.Selekt.mars, 1)
        ElseIf i = 6 Then
            If Trim(Deklar.Selekt.ceres) = "" Then kryt = 2
            znaczek = Strings.Right(Deklar.Selekt.ceres, 1)
        ElseIf i = 7 Then
            If Trim(Deklar.Selekt.jowisz) = "" Then kryt = 2
            znaczek = Strings.Right(Deklar.Selekt.jowisz, 1)
        ElseIf i = 8 Then
            If Trim(Deklar.Selekt.saturn) = "" Then kryt = 2
            znaczek = Strings.Right(Deklar.Selekt.saturn, 1)
        ElseIf i = 9 Then
            If Trim(Deklar.Selekt.uran) = "" Then kryt = 2
            znaczek = Strings.Right(Deklar.Selekt.uran, 1)
        ElseIf i = 10 Then
            If Trim(Deklar.Selekt.neptun) = "" Then kryt = 2
            znaczek = Strings.Right(Deklar.Selekt.neptun, 1)
        ElseIf i = 11 Then
            If Trim(Deklar.Selekt.pluton) = "" Then kryt = 2
            znaczek = Strings.Right(Deklar.Selekt.pluton, 1)
        ElseIf i = 12 Then
            If Trim(Deklar.Selekt.eris) = "" Then kryt = 2
            znaczek = Strings.Right(Deklar.Selekt.eris, 1)
        End If
    End Sub
End Class

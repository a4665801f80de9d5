' Converts between positions and drawing coordinates for regional astro maps, passing everything
' through shared module fields rather than parameters. astrokarta sets tabele and lw, calls czasgw
' and then pozycje, and only then sets bw. astrokwadrat turns bm into x5 for the region named in
' astromapa. astrokwadratold runs that same conversion on br and leaves the result in x6. astrooś
' takes a value n and reports in b(ik2) which half-circle c(i) falls in.
Partial Module Proced
    Public Sub astrokarta()
        tabele = 1
        lw = "v"
        czasgw()
        pozycje("")
        bw = "astrokar"
    End Sub
    Public Sub astrokwadrat()
        ' Each quadratic branch returns x5 = (sqrt(p² + k(c − bm)) − p)/(k/2), the positive root
        ' of bm = c − p·x5 − (k/4)·x5². For Europa with bm = 72.039312304 the root is 0. A
        ' negative discriminant means bm lies outside the curve's range, so x5 becomes 10000 and
        ' the sub exits early.
        If astromapa = "Afryka" Then
            If bm > 10 Then
                x5 = 0.0166186028211856 + 0.000102844 * (41.010128684 - bm)
                If x5 < 0 Then x5 = 10000 : Exit Sub
                x5 = -(0.12891316 - Math.Sqrt(x5)) / 0.0000514220
            ElseIf bm >= -10 Then
                ' Between −10 and 10 the mapping is linear; bm = 0 gives 299, then +36 gives 335.
                x5 = 299 - 6.9 * bm
            Else
                x5 = 0.03325714823543063 - 0.0002058 * (50.142926125 - bm)
                If x5 < 0 Then x5 = 10000 : Exit Sub
                x5 = (0.182365425 - Math.Sqrt(x5)) / 0.0001029
            End If
            x5 = x5 + 36
        ElseIf astromapa = "Europa" Then

            If bm <= 50 Then
                x5 = 0.0015302435855155836 + 0.000186304 * (72.039312304 - bm)
                If x5 < 0 Then x5 = 10000 : Exit Sub
                x5 = -(0.039118328 - Math.Sqrt(x5)) / 0.00009315200
            Else
                x5 = 0.003189746524021281 + 0.000071088 * (74.448403538 - bm)
                If x5 < 0 Then x5 = 10000 : Exit Sub
                x5 = -(0.056477841 - Math.Sqrt(x5)) / 0.00003554400
            End If

        ElseIf astromapa = "Azja" Then
            If bm <= 10 Then
                ' The linear part for Asia: bm = 0 gives 520.
                x5 = 520 - 5 * bm
            ElseIf bm <= 30 Then
                x5 = 0.017114660730398166 + 0.000216056 * (83.41850871 - bm)
                If x5 < 0 Then x5 = 10000 : Exit Sub
                x5 = -(0.130823013 - Math.Sqrt(x5)) / 0.00010802800
            ElseIf bm <= 50 Then
                x5 = 0.008123933172842495 + 0.000437892 * (75.961470212 - bm)
                If x5 < 0 Then x5 = 10000 : Exit Sub
                x5 = -(0.090132864 - Math.Sqrt(x5)) / 0.00021894600
            Else
                x5 = 0.00262498838716424 + 0.000698168 * (70.493941081 - bm)
                If x5 < 0 Then x5 = 10000 : Exit Sub
                x5 = -(0.05123464 - Math.Sqrt(x5)) / 0.00034908400
            End If

        ElseIf astromapa = "Ameryka Północna" Then
            If bm <= 40 Then
                x5 = 0.0013439616855668891 + 0.00047622 * (70.615706327 - bm)
                If x5 < 0 Then x5 = 10000 : Exit Sub
                x5 = -(0.036660083 - Math.Sqrt(x5)) / 0.00023811000
            ElseIf bm > 40 Then
                x5 = 0.0021444938433423997 + 0.000407056 * (71.799050944 - bm)
                If x5 < 0 Then x5 = 10000 : Exit Sub
                x5 = -(0.04630868 - Math.Sqrt(x5)) / 0.00020352800
            End If

        ElseIf astromapa = "Ameryka Południowa" Then
            x5 = 0.026142915565044104 - 0.000242736 * (14.512111065 - bm)
            If x5 < 0 Then x5 = 10000 : Exit Sub
            x5 = (0.16168771 - Math.Sqrt(x5)) / 0.00012136800 + 36

        ElseIf astromapa = "Ameryka Środkowa" Then
            x5 = 0.0069178312685970007 + 0.000134532 * (35.11149348 - bm)
            If x5 < 0 Then x5 = 10000 : Exit Sub
            x5 = -(0.083173501 - Math.Sqrt(x5)) / 0.00006726600

        ElseIf astromapa = "Australia" Then
            If bm > -30 Then
                x5 = 0.009604613489796899 - 0.000035564 * (-bm - 10)
                If x5 < 0 Then x5 = 10000 : Exit Sub
                x5 = (0.09800313 - Math.Sqrt(x5)) / 0.00001778200 + 36
            Else
                x5 = 0.014278568445505294 - 0.0002398 * (-bm - 7.739140288)
                If x5 < 0 Then x5 = 10000 : Exit Sub
                x5 = (0.119492964 - Math.Sqrt(x5)) / 0.00011990000 + 36
            End If

        ElseIf astromapa = "Bliski Wschód" Then
            x5 = 0.0019320567059978892 + 0.000064588 * (49.034590326 - bm)
            If x5 < 0 Then x5 = 10000 : Exit Sub
            x5 = -(0.043955167 - Math.Sqrt(x5)) / 0.00003229400 + 36

        End If
    End Sub
    Public Sub astrokwadratold()
        ' Keeps the current x5 so it can be swapped back after the call.
        x6 = x5
        swap(br, bm)
        astrokwadrat()
        ' This puts the new result in x6 and restores the earlier x5; the second swap restores br
        ' and bm.
        swap(x5, x6)
        swap(br, bm)
    End Sub
    Public Sub astrooś(ByVal i As Short)
        a(ik2) = n
        If astromapa = "Świat" Then
            ' Rounds half up, because Int floors. For n = 361 this gives Int(1) = 1.
            b(ik2) = Int((a(ik2) - 360) / 2 + 0.5)
        ElseIf astromapa = "Afryka" Then
            b(ik2) = -19.86 + (a(ik2) - 18) * y3
        ElseIf astromapa = "Europa" Then
            b(ik2) = -13.53 + (a(ik2) - 11) * y3
        ElseIf astromapa = "Azja" Then
            b(ik2) = 47.84 + (a(ik2) - 19) * y3
        ElseIf astromapa = "Ameryka Północna" Then
            b(ik2) = -170.74 + (a(ik2) - 11) * y3
        ElseIf astromapa = "Ameryka Południowa" Then
            b(ik2) = -92.57 + (a(ik2) - 7) * y3
        ElseIf astromapa = "Ameryka Środkowa" Then
            b(ik2) = -122.22 + (a(ik2) - 17) * y3
        ElseIf astromapa = "Australia" Then
            b(ik2) = 111.47 + (a(ik2) - 44) * y3
        ElseIf astromapa = "Bliski Wschód" Then
            b(ik2) = 32.29 + (a(ik2) - 33) * y3
        End If
        ' Because Int floors, this is (c(i) − b) mod 360 in [0, 360) even for negative
        ' differences. A difference of −10 gives 350, so b(ik2) becomes 2. If astromapa matches no
        ' name, the comparison uses whatever b(ik2) already held.
        If (c(i) - b(ik2)) - 360 * Int((c(i) - b(ik2)) / 360) < 180 Then
            b(ik2) = 1
        Else
            b(ik2) = 2
        End If
    End Sub
End Module

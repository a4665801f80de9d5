' Date and time rollover for the data form's pickers, chart-type classification from the chart
' name, resetting of the three place lists, and the label text for the chosen time zone.
' następny() reads and writes the shared fields y, m, d, g, f and skd and the pickers Data and
' Czas, consuming the one-shot dataznak marker. OkreslStan treats cityWczyt(1) as bit flags, one
' per combo box.
Option Strict Off
Option Explicit On
Partial Friend Class frmDane
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Must be True for the seconds rollover in następny() to run; it also gates the December 9998
    ''' branch of the day case.
    ''' </summary>
    Dim kal As Boolean
    Public WithEvents txtCzasStrefowy As Label
    Public WithEvents cboMiasta As ComboBox
    Public WithEvents cboTowns As ComboBox

    ''' <summary>
    ''' Carries a field that sits at its maximum into the next larger unit, capping at year 9998.
    ''' The code treats wd, refreshed by verdat(), as the month's last day. Each case clears
    ''' dataznak first, so a marker is acted on once. Example for "f": 23:59 on 31 Dec 2020 with wd
    ''' = 31 gives f = 0, g = 0, d = 1, m = 1, y = 2021.
    ''' </summary>
    Private Sub następny()
        If dataznak = "m" And m = 12 Then
            dataznak = ""

            y = Data.Value.Year
            ' At year 9998 the month stays 12 instead of wrapping, so the date never passes 9998.
            If y < 9998 Then m = 1 : y = y + 1 Else m = 12
            Data.Value = New Date(y, m, d)
            Exit Sub
        End If

        If dataznak = "d" Then
            dataznak = ""

            y = Data.Value.Year
            m = Data.Value.Month
            verdat()
            ' At the last day, d resets to 1 and the month, or the year, advances. At December
            ' 9998 the day is pinned at 31.
            If d >= wd Then
                d = 1
                If m < 12 Then
                    m = m + 1
                ElseIf y < 9998 Then
                    m = 1 : y = y + 1
                Else
                    d = 31
                End If


                Data.Value = New Date(y, m, d)
                Exit Sub
            ElseIf kal And d = wd - 1 And m = 12 And y = 9998 Then
                d = 31
                m = 12

            End If
        End If

        If dataznak = "g" And g = 23 Then
            dataznak = ""

            d = Data.Value.Day
            m = Data.Value.Month
            y = Data.Value.Year
            verdat()
            g = 0
            If d < wd Then
                d = d + 1
            Else
                ' At the end of year 9998 the hour is held at 23.
                If m < 12 Then d = 1 : m = m + 1 Else If y < 9998 Then d = 1 : m = 1 : y = y + 1 Else g = 23
            End If

            Data.Value = New Date(y, m, d)
            ' The time picker is rebuilt on the new date, keeping the current minute and second.
            Czas.Value = New Date(y, m, d, g, f, skd)

            Exit Sub
        End If

        If dataznak = "f" And f = 59 Then
            dataznak = ""

            g = Czas.Value.Hour

            d = Data.Value.Day
            m = Data.Value.Month
            y = Data.Value.Year


            f = 0
            If g < 23 Then
                g = g + 1
            Else
                g = 0
                verdat()
                If d < wd Then
                    d = d + 1
                Else
                    ' At the end of December 9998, hour and minute are held at 23:59 rather than
                    ' wrapping.
                    If m < 12 Then d = 1 : m = m + 1 Else If y < 9998 Then d = 1 : m = 1 : y = y + 1 Else g = 23 : f = 59

                End If

            End If


            Data.Value = New Date(y, m, d)
            Czas.Value = New Date(y, m, d, g, f, skd)
            Exit Sub
        End If

        ' Seconds roll over only when both kal and liczSekundy are set.
        If dataznak = "s" And skd = 59 And kal And liczSekundy Then
            dataznak = ""
            f = Czas.Value.Minute
            g = Czas.Value.Hour
            d = Data.Value.Day
            m = Data.Value.Month
            y = Data.Value.Year

            skd = 0

            If f < 59 Then
                f = f + 1
            ElseIf g < 23 Then
                f = 0 : g = g + 1
            Else
                f = 0 : g = 0
                verdat()
                If d < wd Then
                    d = d + 1
                Else
                    ' Same year-end hold as the minute case, extended to 23:59:59.
                    If m < 12 Then d = 1 : m = m + 1 Else If y < 9998 Then d = 1 : m = 1 : y = y + 1 Else g = 23 : f = 59 : skd = 59

                End If

            End If

            Data.Value = New Date(y, m, d)
            Czas.Value = New Date(y, m, d, g, f, skd)
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Names with a listed prefix keep their whole trimmed text. Solariusz, Lunariusz and
    ''' Planetariusz keep only the prefix, Kontakt maps to itself, and any other name becomes
    ''' "Radix". An empty daneImie leaves nieradixc unchanged.
    ''' </summary>
    Private Sub okreslNieradixc()
        If daneImie <> vbNullString Then
            If Strings.Left(daneImie, 9) = "Progresje" Or Strings.Left(daneImie, 9) = "Zaćmienie" Or Strings.Left(daneImie, 4) = "Faza" Or Strings.Left(daneImie, 6) = "Ingres" Or Strings.Left(daneImie, 6) = "Aspekt" Or Strings.Left(daneImie, 7) = "Persona" Or
           Strings.Left(daneImie, 8) = "Poczęcie" Or Trim(daneImie) = "Horoskop efemerydalny" Or Strings.Left(daneImie, 5) = "Węzły" Or Strings.Left(daneImie, 7) = "Relacja" Or Strings.Left(daneImie, 6) = "Wektor" Then nieradixc = Trim(daneImie) : Exit Sub
            If Strings.Left(daneImie, 9) = "Solariusz" Or Strings.Left(daneImie, 9) = "Lunariusz" Then nieradixc = Strings.Left(daneImie, 9) : Exit Sub
            If Strings.Left(daneImie, 12) = "Planetariusz" Then nieradixc = Strings.Left(daneImie, 12) : Exit Sub
            If Strings.Left(daneImie, 7) = "Kontakt" Then nieradixc = "Kontakt" : Exit Sub
            nieradixc = "Radix" : Exit Sub

        End If
    End Sub
    ''' <summary>
    ''' Bit 4 of cityWczyt(1) stands for cboMiasta, bit 1 for cboTown and bit 2 for cboTowns. A set
    ''' bit whose box still shows the " alfabet…" placeholder is cleared; otherwise the box's load
    ''' flag is raised. An unset bit resets its box to the placeholder. Example: 5 with cboMiasta on
    ''' the placeholder becomes 1, then cboTown's load flag is raised and cboTowns is reset.
    ''' </summary>
    Private Sub OkreslStan()
        ojciec = "dane"
        miastaWczyt = 0
        townWczyt = 0
        townsWczyt = 0
        ' The values are treated as 0–7, so anything above 3 has bit 4 set.
        If cityWczyt(1) > 3 Then
            If Strings.Left(cboMiasta.Text, 8) = " alfabet" Then
                cityWczyt(1) = cityWczyt(1) - 4
            Else
                miastaWczyt = 1
            End If
        Else
            If Strings.Left(cboMiasta.Text, 8) <> " alfabet" Then cboMiasta.Items.Clear() : cboMiasta.Text = " alfabetyczny spis miejscowości polskich" : schowajMiasto()
        End If
        If cityWczyt(1) = 1 Or cityWczyt(1) = 3 Or cityWczyt(1) = 5 Or cityWczyt(1) = 7 Then
            If Strings.Left(cboTown.Text, 8) = " alfabet" Then
                cityWczyt(1) = cityWczyt(1) - 1
            Else
                townWczyt = 1
            End If
        Else
            If Strings.Left(cboTown.Text, 8) <> " alfabet" Then cboTown.Items.Clear() : cboTown.Text = " alfabetyczny spis miast i państw zagranicznych" : schowajMiasto()
        End If
        If cityWczyt(1) = 2 Or cityWczyt(1) = 3 Or cityWczyt(1) = 6 Or cityWczyt(1) = 7 Then
            If Strings.Left(cboTowns.Text, 8) = " alfabet" Then
                cityWczyt(1) = cityWczyt(1) - 2
                Exit Sub
            Else
                townsWczyt = 1
                Exit Sub
            End If
        Else
            If Strings.Left(cboTowns.Text, 8) <> " alfabet" Then cboTowns.Items.Clear() : cboTowns.Text = " alfabetyczny spis państw i miast zagranicznych" : schowajMiasto()
        End If
    End Sub
    Private Sub OkreslCzasStrefowy()
        ' Val turns "m" or an empty string into 0, so those two cases must be handled before the
        ' whole-hour test.
        stref = Val(sc)
        If sc = "m" Then
            txtCzasStrefowy.Text = "czas miejscowy"
            Exit Sub
        End If
        If stref >= 0 And stref <= 12 And stref = Int(stref) And sc <> vbNullString Then
            ' czs holds 19-character labels, and slot stref starts at 19·stref+1; stref = 2 reads
            ' characters 39–57.
            txtCzasStrefowy.Text = "czas " & Mid(czs, 19 * CByte(stref) + 1, 19)
            Exit Sub
        End If
        If stref < 0 And stref >= -12 And stref = Int(stref) And sc <> vbNullString Then
            ' czsd has no slot for zero, so offset −n reads slot n−1; −3 starts at character 39.
            txtCzasStrefowy.Text = "czas " & Mid(czsd, 19 * CByte(Math.Abs(stref)) - 18, 19)
            Exit Sub
        End If
        ' These offsets are matched by exact text, because the digits after the point tell apart
        ' labels that Val would treat as nearly equal.
        If sc = "1.4" Then
            txtCzasStrefowy.Text = "czas warszawski"
            Exit Sub
        End If
        If sc = "1.59" Then
            txtCzasStrefowy.Text = "czas kowieński"
            Exit Sub
        End If
        If sc = "2.02" Then
            txtCzasStrefowy.Text = "czas petersburski"
            Exit Sub
        End If
        If sc = "2.03" Then
            txtCzasStrefowy.Text = "czas kijowski"
            Exit Sub
        End If
        If sc = "3.02" Then
            txtCzasStrefowy.Text = "czas petersburski letni"
            Exit Sub
        End If
        If sc = "3.03" Then
            txtCzasStrefowy.Text = "czas kijowski letni"
            Exit Sub
        End If
        If Val(sc) = 3.5 Then
            txtCzasStrefowy.Text = "czas irański"
            Exit Sub
        End If
        If Val(sc) = 4.5 Then
            txtCzasStrefowy.Text = "czas afgański"
            Exit Sub
        End If
        If Val(sc) = 5.5 Then
            txtCzasStrefowy.Text = "czas indyjski"
            Exit Sub
        End If
        If Val(sc) = 9.5 Then
            txtCzasStrefowy.Text = "czas australijski"
            Exit Sub
        End If
        If sc = "4.02" Then
            txtCzasStrefowy.Text = "czas petersburski letni podwójny"
            Exit Sub
        End If
        If sc = "4.03" Then
            txtCzasStrefowy.Text = "czas kijowski letni podwójny"
            Exit Sub
        End If
        If Val(sc) = -3.5 Then
            txtCzasStrefowy.Text = "czas nowofunlandzki"
            Exit Sub
        End If
        If Val(sc) = -4.5 Then
            txtCzasStrefowy.Text = "czas wenezuelski"
            Exit Sub
        End If
        ' An unrecognised offset leaves the label empty.
        txtCzasStrefowy.Text = vbNullString
    End Sub
End Class

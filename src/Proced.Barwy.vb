' Chooses drawing colours from small category numbers and a few shared settings, and also
' normalises a month/year pair. Each barwa routine reads the module-level background mode tlo and
' the colour flag kolor, and some also read the print flag drukuj, lw and miejsc. Each routine
' leaves its choice in the shared variable barwa, which callers read after the call. Most branches
' also call hForeColor with a numeric index that goes with that colour. The settings must be in
' place before a routine runs, because every branch tests them.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports Microsoft.VisualBasic.ApplicationServices
Partial Module Proced

    ''' <summary>
    ''' Carries surplus months into the year by subtracting 12 per loop, so mpro=27, ypro=5 ends as
    ''' mpro=3, ypro=7; zero or negative months are left unchanged.
    ''' </summary>
    Sub badmpro()
        While mpro > 12
            mpro = mpro - 12
            ypro = ypro + 1
        End While
    End Sub

    ''' <summary>
    ''' Maps category pl to barwa and an hForeColor index; tlo 0 forces black, and kolor scales
    ''' every fixed index, so with kolor=0 each explicit case passes index 0.
    ''' </summary>
    Sub barwa0(pl As Byte)
        If tlo > 0 Then

            ' Most cases pick a lighter colour when tlo is 3, 5 or 6 and a darker one otherwise;
            ' cases 9 to 16 largely repeat the colours of cases 1 to 8.
            Select Case pl
                Case 1
                    If tlo = 1 Then
                        hForeColor(14 * kolor)
                        barwa = Color.Orange
                    Else
                        hForeColor(14 * kolor)
                        barwa = Color.Yellow
                    End If
                Case 2
                    If tlo = 1 Then
                        hForeColor(14 * kolor)
                        barwa = Color.Orange
                    Else
                        hForeColor(14 * kolor)
                        barwa = Color.Yellow
                    End If
                Case 3
                    If tlo = 3 Or tlo = 5 Or tlo = 6 Then
                        hForeColor(11 * kolor)
                        barwa = Color.Cyan
                    Else
                        hForeColor(9 * kolor)
                        barwa = Color.Blue
                    End If
                Case 4
                    If tlo = 3 Or tlo = 5 Or tlo = 6 Then
                        hForeColor(10 * kolor)
                        barwa = Color.Lime
                    Else
                        hForeColor(2 * kolor)
                        barwa = Color.Green
                    End If
                Case 5
                    hForeColor(12 * kolor)
                    barwa = Color.Red
                Case 6
                    If tlo = 3 Or tlo = 5 Or tlo = 6 Then
                        hForeColor(9 * kolor)
                        barwa = Color.Blue
                    Else
                        hForeColor(1 * kolor)
                        barwa = Color.Navy
                    End If
                Case 7
                    If tlo = 3 Or tlo = 5 Or tlo = 6 Then
                        hForeColor(13 * kolor)
                        barwa = Color.Fuchsia
                    Else
                        hForeColor(5 * kolor)
                        barwa = Color.Purple
                    End If
                Case 8
                    If tlo = 3 Or tlo = 5 Or tlo = 6 Then
                        hForeColor(15 * kolor)
                        barwa = Color.White
                    Else
                        hForeColor(0 * kolor)
                        barwa = Color.Black
                    End If
                Case 9
                    ' Unlike its neighbours, this test leaves out tlo 6, so tlo 6 gets Orange
                    ' here.
                    If tlo = 3 Or tlo = 5 Then
                        hForeColor(14 * kolor)
                        barwa = Color.Yellow
                    Else
                        hForeColor(14 * kolor)
                        barwa = Color.Orange
                    End If
                Case 10
                    If tlo = 3 Or tlo = 5 Or tlo = 6 Then
                        hForeColor(14 * kolor)
                        barwa = Color.Orange
                    Else
                        hForeColor(6 * kolor)
                        barwa = Color.Olive
                    End If

                Case 11
                    ' tlo 6 is also left out here, so it falls through to Teal.
                    If tlo = 3 Or tlo = 5 Then
                        hForeColor(11 * kolor)
                        barwa = Color.Cyan
                    Else
                        hForeColor(3 * kolor)
                        barwa = Color.Teal
                    End If
                Case 12
                    If tlo = 3 Or tlo = 5 Or tlo = 6 Then
                        hForeColor(10 * kolor)
                        barwa = Color.Lime
                    Else
                        hForeColor(2 * kolor)
                        barwa = Color.Green
                    End If
                Case 13

                    If tlo = 3 Or tlo = 5 Or tlo = 6 Then
                        hForeColor(12 * kolor)
                        barwa = Color.Red
                    Else
                        hForeColor(4 * kolor)
                        barwa = Color.Maroon
                    End If
                Case 14
                    If tlo = 3 Or tlo = 5 Or tlo = 6 Then
                        hForeColor(9 * kolor)
                        barwa = Color.Blue
                    Else
                        hForeColor(1 * kolor)
                        barwa = Color.Navy
                    End If
                Case 15
                    If tlo = 3 Or tlo = 5 Or tlo = 6 Then
                        hForeColor(13 * kolor)
                        barwa = Color.Fuchsia
                    Else
                        hForeColor(5 * kolor)
                        barwa = Color.Purple
                    End If
                Case 16
                    If tlo = 3 Or tlo = 5 Or tlo = 6 Then
                        hForeColor(15 * kolor)
                        barwa = Color.White
                    Else
                        hForeColor(0 * kolor)
                        barwa = Color.Black
                    End If
                Case Else
                    ' In VB True is -1, so when tlo is neither 3 nor 5 the index is 15 - 15*kolor:
                    ' 0 with kolor=1, 15 with kolor=0. When tlo is 3 or 5 the product is 0 and the
                    ' index stays 15.
                    hForeColor(15 + 15 * (tlo <> 3 And tlo <> 5) * kolor)
                    If tlo = 3 Or tlo = 5 Then
                        barwa = Color.White
                    Else
                        barwa = Color.Black
                    End If

            End Select

        Else
            ' hForeColor is not called on this path, so the previous text colour stays in force.
            barwa = Color.Black

        End If

    End Sub

    ''' <summary>
    ''' Colours an aspect number only when a background is set and kolor is exactly 1; any other
    ''' case gives black. Aspects 2, 3 and 5 share green, and 4, 6 and 7 share red.
    ''' </summary>
    Sub barwa1(aspek As Byte)
        If tlo > 0 And kolor = 1 Then
            Select Case aspek
                Case 2, 3, 5
                    hForeColor(10 * kolor)
                    If tlo = 3 Or tlo = 5 Or tlo = 6 Then
                        barwa = Color.Lime
                    Else
                        ' On the darker backgrounds, a darker green RGB(0,192,0) is used in place
                        ' of Lime.
                        barwa = Color.FromArgb(0, 192, 0)
                    End If
                Case 4, 6, 7
                    hForeColor(12 * kolor)
                    barwa = Color.Red
                Case 1
                    hForeColor(14 * kolor)
                    ' Printing forces orange, the same as background 1.
                    If tlo = 1 Or drukuj = True Then
                        barwa = Color.Orange
                    Else
                        barwa = Color.Yellow
                    End If

                Case Else
                    ' kolor is 1 on this path, so the index is 15 for tlo 3 or 5 and 0 for every
                    ' other tlo, tlo 6 included.
                    hForeColor(15 + 15 * (tlo <> 3 And tlo <> 5) * kolor)
                    If tlo = 3 Or tlo = 5 Or tlo = 6 Then
                        barwa = Color.LightSkyBlue
                    Else
                        ' The comparison uses the trimmed miejsc against a fixed literal, and it
                        ' applies only with background 4.
                        If (Trim(miejsc)) = "Jan Przykładowy" And tlo = 4 Then
                            barwa = Color.Black
                        Else
                            barwa = Color.Blue
                        End If
                    End If
            End Select
        Else
            barwa = Color.Black
        End If
    End Sub
    ''' <summary>
    ''' Colours category pl like barwa0, but hForeColor gets unscaled indices and kolor=0 simply
    ''' yields black.
    ''' </summary>
    Sub barwa2(pl As Byte)

        If tlo > 0 Then
            If kolor = 0 Then
                barwa = Color.Black
            Else
                ' This branch sets barwa without calling hForeColor.
                If pl > 0 And pl < 3 Then '1,2 (tarcza miesiąccy0
                    If tlo = 1 Or drukuj = True Then
                        barwa = Color.Orange
                    Else
                        barwa = Color.Yellow
                    End If
                Else
                    ' And binds tighter than Or, so this reads pl = 13 Or (pl = 19 And lw = "v").
                    ' Category 13 is therefore always red, while 19 is red only when lw is "v".
                    ' The same grouping applies to 14 and 20 below.
                    If pl = 13 Or pl = 19 And lw = "v" Then
                        hForeColor(12)
                        barwa = Color.Red
                    Else
                        If pl = 14 Or pl = 20 And lw = "v" Then
                            hForeColor(13)
                            barwa = Color.Fuchsia
                        Else

                            ' Categories 19 and 20 with lw other than "v" reach this branch,
                            ' because both are above 14.
                            If pl > 14 Or pl = 0 Then
                                hForeColor(15 + 15 * (tlo <> 3 And tlo <> 5))
                                If tlo = 3 Or tlo = 5 Or tlo = 6 Then
                                    barwa = Color.White
                                Else
                                    barwa = Color.Black
                                End If

                            Else
                                If tlo = 3 Or tlo = 5 Or tlo = 6 Then
                                    hForeColor(11)
                                    barwa = Color.Cyan
                                Else
                                    ' If kolor is anything other than 0 or 1, no assignment
                                    ' happens here and barwa keeps whatever value it held before
                                    ' the call.
                                    If kolor = 1 Then
                                        ' For the matching miejsc on background 4, cyan is set
                                        ' without an hForeColor call.
                                        If (Trim(miejsc)) = "Jan Przykładowy" And tlo = 4 Then
                                            barwa = Color.Cyan
                                        Else
                                            hForeColor(1)
                                            barwa = Color.Navy
                                        End If

                                    End If
                                End If

                            End If

                        End If

                    End If

                End If

            End If
        Else
            barwa = Color.Black
        End If
    End Sub
    ''' <summary>
    ''' Works like barwa1 but never calls hForeColor, so only barwa changes. For aspect 1 it uses
    ''' Gold rather than Yellow on the darker backgrounds.
    ''' </summary>
    Sub barwa3(aspek As Byte)
        If tlo > 0 And kolor = 1 Then
            ' There is no Case Else, so aspect values outside 1 to 7 leave barwa unchanged from
            ' its previous value.
            Select Case aspek
                Case 2, 3, 5
                    If tlo = 3 Or tlo = 5 Or tlo = 6 Then
                        barwa = Color.Lime
                    Else
                        barwa = Color.FromArgb(0, 192, 0)
                    End If
                Case 4, 6, 7
                    barwa = Color.Red
                Case 1
                    If drukuj = True Then
                        barwa = Color.Orange
                    Else
                        If tlo = 3 Or tlo = 5 Or tlo = 6 Then
                            barwa = Color.Yellow

                        Else
                            barwa = Color.Gold
                        End If

                    End If

            End Select
        Else
            barwa = Color.Black
        End If
    End Sub


End Module

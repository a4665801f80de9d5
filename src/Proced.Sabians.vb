' Works out whole-degree indices for the Sun, the Moon, the Ascendant, the Medium Coeli and the
' points opposite the last two, then prints two text entries for each of these six points. The
' printing goes through the shared hlocate/hprint cursor helpers onto the supplied Graphics. The
' module also copies chart state into the *pam variables or back again, and sets the system
' default printer. The module-level arrays s, xx1 and sab carry data between these routines, so
' sabians must run after s and xx1 hold the current chart.
Option Explicit On

Imports System.Math
Imports System.Drawing.Text.PrivateFontCollection
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports Microsoft.Win32

Partial Module Proced

    Public Sub sabians(graph As Graphics)
        ' Floor plus one maps a longitude to an index from 1 upward. For example, 0.4 gives 1 and
        ' 359.7 gives 360.
        sab(1) = Int(s(1)) + 1
        sab(2) = Int(s(2)) + 1
        sab(3) = Int(xx1(1)) + 1
        sab(4) = Int(xx1(10)) + 1
        ' Adds 180 and wraps modulo 360 to get the opposite point. For example, sab(3)=200 gives
        ' 380-360*Int(380/360)=20. For sab(3)=180 it gives 360-360*1=0.
        sab(5) = sab(3) + 180 - 360 * Int((sab(3) + 180) / 360)
        ' A True comparison is -1 in VB, so a result of 0 becomes 0+360=360. This keeps the index
        ' in 1..360 and never 0.
        sab(5) = sab(5) - 360 * (sab(5) = 0)
        sab(6) = sab(4) + 180 - 360 * Int((sab(4) + 180) / 360)
        sab(6) = sab(6) - 360 * (sab(6) = 0)
        AktForm = 1
        hSize(9.75)
        hName("Arial")
        ' When orient is set and drukuj is not, the expression is True (-1), which moves the title
        ' from column 34 to 34+40=74.
        hlocate(1, 34 - 40 * (orient And Not drukuj))
        hprint("S Y M B O L E    S A B I A Ń S K I E", graph)
        hlocate(4, 40 - 40 * (orient And Not drukuj))
        ' The person's name line is skipped for a radix chart.
        If horoskop <> "radix" Then hprint(osobaA1, graph)

        ' Returns the cursor to the top-left before podglowka writes the header block.
        hlocate(1, 1)
        hSize(9)
        podglowka(graph)
        hprint("", graph)
        hprint("", graph)
        hprint("SŁOŃCE: faza " & CInt(sab(1)), graph)
        ' Stays on the current row held in wiersz and moves one column right of kolumna, so the
        ' entry text starts just after the heading.
        hlocate(wiersz, kolumna + 1)
        ' On screen in orient mode, the entry is flattened to one line. Each CR becomes a space
        ' and each LF is dropped, so "ab" & vbCrLf & "cd" prints as "ab cd".
        If orient And Not drukuj Then
            ' Resetting wyraz to Nothing before appending is needed because it is shared.
            ' Concatenation treats Nothing as an empty string.
            wyraz0 = sabian(sab(1), 1) : wyraz = Nothing
            For i As Int16 = 1 To Len(wyraz0)
                If Mid(wyraz0, i, 1) <> vbCr And Mid(wyraz0, i, 1) <> vbLf Then
                    wyraz += Mid(wyraz0, i, 1)
                ElseIf Mid(wyraz0, i, 1) = vbCr Then
                    wyraz += " "
                End If
            Next
            hprint(wyraz, graph)
        Else
            ' When printing, or when orient is off, the entry goes out unchanged with its line
            ' breaks.
            hprint(sabian(sab(1), 1), graph)
        End If
        hprint("", graph)
        If orient And Not drukuj Then
            ' The second argument 2 selects the second text stored for the same degree.
            wyraz0 = sabian(sab(1), 2) : wyraz = Nothing
            For i As Int16 = 1 To Len(wyraz0)
                If Mid(wyraz0, i, 1) <> vbCr And Mid(wyraz0, i, 1) <> vbLf Then
                    wyraz += Mid(wyraz0, i, 1)
                ElseIf Mid(wyraz0, i, 1) = vbCr Then
                    wyraz += " "
                End If
            Next
            hprint(wyraz, graph)
        Else
            hprint(sabian(sab(1), 2), graph)
        End If
        hprint("", graph)
        hprint("", graph)
        ' The Moon block repeats the Sun's two-entry layout using sab(2).
        hprint("KSIĘŻYC: faza " & CInt(sab(2)), graph)
        hlocate(wiersz, kolumna + 1)
        If orient And Not drukuj Then
            wyraz0 = sabian(sab(2), 1) : wyraz = Nothing
            For i As Int16 = 1 To Len(wyraz0)
                If Mid(wyraz0, i, 1) <> vbCr And Mid(wyraz0, i, 1) <> vbLf Then
                    wyraz += Mid(wyraz0, i, 1)
                ElseIf Mid(wyraz0, i, 1) = vbCr Then
                    wyraz += " "
                End If
            Next
            hprint(wyraz, graph)
        Else
            hprint(sabian(sab(2), 1), graph)
        End If
        hprint("", graph)
        If orient And Not drukuj Then
            wyraz0 = sabian(sab(2), 2) : wyraz = Nothing
            For i As Int16 = 1 To Len(wyraz0)
                If Mid(wyraz0, i, 1) <> vbCr And Mid(wyraz0, i, 1) <> vbLf Then
                    wyraz += Mid(wyraz0, i, 1)
                ElseIf Mid(wyraz0, i, 1) = vbCr Then
                    wyraz += " "
                End If
            Next
            hprint(wyraz, graph)
        Else
            hprint(sabian(sab(2), 2), graph)
        End If
        hprint("", graph)
        hprint("", graph)
        ' The Ascendant block uses sab(3), which came from xx1(1).
        hprint("ASCENDENT: faza " & CInt(sab(3)), graph)
        hlocate(wiersz, kolumna + 1)
        If orient And Not drukuj Then
            wyraz0 = sabian(sab(3), 1) : wyraz = Nothing
            For i As Int16 = 1 To Len(wyraz0)
                If Mid(wyraz0, i, 1) <> vbCr And Mid(wyraz0, i, 1) <> vbLf Then
                    wyraz += Mid(wyraz0, i, 1)
                ElseIf Mid(wyraz0, i, 1) = vbCr Then
                    wyraz += " "
                End If
            Next
            hprint(wyraz, graph)
        Else
            hprint(sabian(sab(3), 1), graph)
        End If
        hprint("", graph)
        If orient And Not drukuj Then
            wyraz0 = sabian(sab(3), 2) : wyraz = Nothing
            For i As Int16 = 1 To Len(wyraz0)
                If Mid(wyraz0, i, 1) <> vbCr And Mid(wyraz0, i, 1) <> vbLf Then
                    wyraz += Mid(wyraz0, i, 1)
                ElseIf Mid(wyraz0, i, 1) = vbCr Then
                    wyraz += " "
                End If
            Next
            hprint(wyraz, graph)
        Else
            hprint(sabian(sab(3), 2), graph)
        End If
        hprint("", graph)
        hprint("", graph)
        ' The Medium Coeli block uses sab(4), which came from xx1(10).
        hprint("MEDIUM COELI: faza " & CInt(sab(4)), graph)
        hlocate(wiersz, kolumna + 1)
        If orient And Not drukuj Then
            wyraz0 = sabian(sab(4), 1) : wyraz = Nothing
            For i As Int16 = 1 To Len(wyraz0)
                If Mid(wyraz0, i, 1) <> vbCr And Mid(wyraz0, i, 1) <> vbLf Then
                    wyraz += Mid(wyraz0, i, 1)
                ElseIf Mid(wyraz0, i, 1) = vbCr Then
                    wyraz += " "
                End If
            Next
            hprint(wyraz, graph)
        Else
            hprint(sabian(sab(4), 1), graph)
        End If
        hprint("", graph)
        If orient And Not drukuj Then
            wyraz0 = sabian(sab(4), 2) : wyraz = Nothing
            For i As Int16 = 1 To Len(wyraz0)
                If Mid(wyraz0, i, 1) <> vbCr And Mid(wyraz0, i, 1) <> vbLf Then
                    wyraz += Mid(wyraz0, i, 1)
                ElseIf Mid(wyraz0, i, 1) = vbCr Then
                    wyraz += " "
                End If
            Next
            hprint(wyraz, graph)
        Else
            hprint(sabian(sab(4), 2), graph)
        End If
        hprint("", graph)
        hprint("", graph)
        ' Uses the wrapped index opposite the Ascendant, so the value is always in 1..360.
        hprint("DESCENDENT: faza " & CInt(sab(5)), graph)
        hlocate(wiersz, kolumna + 1)
        If orient And Not drukuj Then
            wyraz0 = sabian(sab(5), 1) : wyraz = Nothing
            For i As Int16 = 1 To Len(wyraz0)
                If Mid(wyraz0, i, 1) <> vbCr And Mid(wyraz0, i, 1) <> vbLf Then
                    wyraz += Mid(wyraz0, i, 1)
                ElseIf Mid(wyraz0, i, 1) = vbCr Then
                    wyraz += " "
                End If
            Next
            hprint(wyraz, graph)
        Else
            hprint(sabian(sab(5), 1), graph)
        End If
        hprint("", graph)
        If orient And Not drukuj Then
            wyraz0 = sabian(sab(5), 2) : wyraz = Nothing
            For i As Int16 = 1 To Len(wyraz0)
                If Mid(wyraz0, i, 1) <> vbCr And Mid(wyraz0, i, 1) <> vbLf Then
                    wyraz += Mid(wyraz0, i, 1)
                ElseIf Mid(wyraz0, i, 1) = vbCr Then
                    wyraz += " "
                End If
            Next
            hprint(wyraz, graph)
        Else
            hprint(sabian(sab(5), 2), graph)
        End If
        hprint("", graph)
        hprint("", graph)
        ' Uses the wrapped index opposite the Medium Coeli.
        hprint("IMMUM COELI: faza " & CInt(sab(6)), graph)
        hlocate(wiersz, kolumna + 1)
        If orient And Not drukuj Then
            wyraz0 = sabian(sab(6), 1) : wyraz = Nothing
            For i As Int16 = 1 To Len(wyraz0)
                If Mid(wyraz0, i, 1) <> vbCr And Mid(wyraz0, i, 1) <> vbLf Then
                    wyraz += Mid(wyraz0, i, 1)
                ElseIf Mid(wyraz0, i, 1) = vbCr Then
                    wyraz += " "
                End If
            Next
            hprint(wyraz, graph)
        Else
            hprint(sabian(sab(6), 1), graph)
        End If
        hprint("", graph)
        If orient And Not drukuj Then
            wyraz0 = sabian(sab(6), 2) : wyraz = Nothing
            For i As Int16 = 1 To Len(wyraz0)
                If Mid(wyraz0, i, 1) <> vbCr And Mid(wyraz0, i, 1) <> vbLf Then
                    wyraz += Mid(wyraz0, i, 1)
                ElseIf Mid(wyraz0, i, 1) = vbCr Then
                    wyraz += " "
                End If
            Next
            hprint(wyraz, graph)
        Else
            hprint(sabian(sab(6), 2), graph)
        End If

    End Sub
    ''' <summary>
    ''' With elekt = 0, copies the chart state into the *pam variables. Otherwise it restores the
    ''' state from them. A restore only returns what the last save stored. Indices 1 to 20 and 1 to
    ''' 27 are copied, and index 0 of s (the lot).
    ''' </summary>
    Public Sub schowek()
        ' A value of zero saves. Any other value restores.
        If elekt = 0 Then
            For i As Integer = 1 To 20
                For j As Integer = 1 To 20
                    avpam(i, j) = av(i, j)
                    grpam(i, j) = gr(i, j)
                Next j
                vapam(i) = va(i)
                rekpam(i) = rek(i)
                ygrekpam(i) = ygrek(i)
            Next i
            For i As Integer = 1 To 27
                spam(i) = s(i)
                wpam(i) = w(i)
                kapam(i) = ka(i)
                pewupam(i) = pewu(i)
            Next i
            ' Index 0 of s is copied separately because the loops start at 1.
            spam(0) = s(0)
            ypam = y
            mpam = m
            dpam = d
            gpam = g
            fpam = f
            ' Seconds are kept only when liczSekundy is set. If the flag changes between save and
            ' restore, skd comes back as 0.
            If liczSekundy Then skdpam = skd Else skdpam = 0
            scpam = sc
            jdpam = jd
            vpam = v
            epam = ekl
            lcpam = lcrad
        Else
            For i As Integer = 1 To 20
                For j As Integer = 1 To 20
                    av(i, j) = avpam(i, j)
                    gr(i, j) = grpam(i, j)
                Next j
                va(i) = vapam(i)
                rek(i) = rekpam(i)
                ygrek(i) = ygrekpam(i)
            Next i
            For i As Integer = 1 To 27
                s(i) = spam(i)
                w(i) = wpam(i)
                ka(i) = kapam(i)
                pewu(i) = pewupam(i)
            Next i
            s(0) = spam(0)
            y = ypam
            m = mpam
            d = dpam
            g = gpam
            f = fpam
            ' The restore tests liczSekundy again at restore time, not the value it had when the
            ' state was saved.
            If liczSekundy Then skd = skdpam Else skd = 0
            sc = scpam
            jd = jdpam
            v = vpam
            ekl = epam
            lcrad = lcpam
        End If
    End Sub
    ''' <summary>
    ''' Returns True only when PrinterSettings accepts the name after the system default has been
    ''' changed. In every other path it returns False.
    ''' </summary>
    Public Function SetDefaultPrinter(ByVal strPrinterName As String) As Boolean
        Dim prd As PrintDocument
        Dim WshNetwork As Object

        prd = New PrintDocument

        ' The object is late-bound, so SetDefaultPrinter on it is resolved at run time and a bad
        ' name surfaces as an exception caught below.
        WshNetwork = CreateObject("WScript.Network")
        ' ** Set the printer selected.
        Try
            ' The system default is changed before the name is validated. Validation therefore
            ' cannot prevent this call.
            WshNetwork.SetDefaultPrinter(strPrinterName)
            ' Assigning PrinterName lets IsValid report whether an installed printer matches the
            ' name.
            prd.PrinterSettings.PrinterName = strPrinterName
            If prd.PrinterSettings.IsValid Then
                SetDefaultPrinter = True
            Else
                ' When the name is not valid, the default is set once more with the same name and
                ' the result is False.
                WshNetwork.SetDefaultPrinter(strPrinterName)
                SetDefaultPrinter = False
            End If

        Catch ex As Exception
            ' If this repeated call throws again, that exception is ignored and the function
            ' returns False after Finally runs.
            Try
                ' This is the same call that may have raised the exception.
                WshNetwork.SetDefaultPrinter(strPrinterName)
            Catch
            End Try
            SetDefaultPrinter = False
        Finally
            ' Only the local references are released. The previous default printer is not put
            ' back.
            WshNetwork = Nothing
            prd = Nothing
        End Try

    End Function

End Module

Partial Public Class frmKalendarz
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks for an eclipse of the kind aw ("6" the Moon, "7" the Sun) in month mp of year yp,
    ''' through the date-range mode of zacma (bw = "anelek", dates kept in pazac). lp is 1 for a
    ''' lunar and 2 for a solar eclipse in the month, else 0; d, gp and fp give its local day, hour
    ''' and minute, and lk its kind.
    ''' </summary>
    Private Sub obliczZacme()
        Dim bwPam As String = bw, lwPam As String = lw, scPam As String = sc, rodzaj As String = aw
        y = yp : m = mp : d = 1 : g = 0 : f = 0 : sc = "0"
        datajul() : jdpam = jd : jd3 = jd + wd
        y = yp : m = mp
        ' zacma computes the kind of a lunar eclipse only with lw = "f".
        bw = "anelek" : lw = "f" : zw = "" : lp = 0
        Using b As New Bitmap(1, 1), gr As Graphics = Graphics.FromImage(b)
            zacma("kalendarz", gr)
        End Using
        bw = bwPam : lw = lwPam : aw = rodzaj : sc = scPam
        If lp > 0 Then
            jd = pazac(1)
            If unic = 1 Then dete()
            datakal(5)
            gp = g : fp = f
            If rodzaj = "6" Then lp = 1 Else lp = 2
        End If
        y = yp : m = mp
    End Sub

    ''' <summary>
    ''' Finds the new moon, first quarter, full moon and last quarter of month mp: the elongation of
    ''' the Moon is followed in steps of 6 hours and each crossing of a multiple of 90 degrees is
    ''' halved down to the minute. Each phase goes on its local day into zac (day, hour, minute,
    ''' phase 0-3; lpzac of them) and into TABKDRUK / TABKDATA / TABKRODZ (kind 3 + phase).
    ''' </summary>
    Private Sub obliczFazy()
        Dim nazwa() As String = {"Nów ", "I kwadra ", "Pełnia ", "III kwadra "}
        Dim t, t0, t1, tm, j As Integer, e0, e1 As Double, faza As Short
        Dim koniec As Integer = 1440 * wd + 720
        lpzac = 0
        e0 = elongacja(-720)
        For t = -360 To koniec Step 360
            e1 = elongacja(t)
            If Int(e1 / 90) <> Int(e0 / 90) Then
                faza = CShort(Int(e1 / 90))
                t0 = t - 360 : t1 = t
                Do While t1 - t0 > 1
                    tm = (t0 + t1) \ 2
                    If Int(elongacja(tm) / 90) = faza Then t1 = tm Else t0 = tm
                Loop
                elongacja(t1)
                datakal(5)
                If y = yp And m = mp Then
                    lpzac += 1
                    zac(1, lpzac) = d : zac(2, lpzac) = g : zac(3, lpzac) = f : zac(4, lpzac) = faza
                    For j = 1 To 12
                        If TABKDRUK(d, j) = Nothing Then
                            TABKDRUK(d, j) = nazwa(faza)
                            TABKDATA(d, j) = Mid(ng, 2 * g + 1, 2) & ":" & Mid(ng, 2 * f + 1, 2)
                            TABKRODZ(d, j) = 3 + faza
                            TABKDRUK(d, 0) = (Val(TABKDRUK(d, 0)) + 1).ToString
                            Exit For
                        End If
                    Next
                    wpisDnia(d) = wpisDnia(d) + 1
                End If
            End If
            e0 = e1
        Next
        y = yp : m = mp : d = 1 : g = 0 : f = 0
    End Sub

    ''' <summary>
    ''' Elongation of the Moon from the Sun, 0 to 360 degrees, t minutes of universal time after the
    ''' start of month mp of year yp (t may be negative or run past the month).
    ''' </summary>
    Private Function elongacja(ByVal t As Integer) As Double
        Dim dni As Integer = CInt(Math.Floor(t / 1440))
        y = yp : m = mp : d = 1 + dni : g = (t - 1440 * dni) \ 60 : f = (t - 1440 * dni) Mod 60 : sc = "0"
        czasgw() : pozycje2(1, 0) : pozycje2(2, 0)
        Return s(2) - s(1) - 360 * Int((s(2) - s(1)) / 360)
    End Function

End Class

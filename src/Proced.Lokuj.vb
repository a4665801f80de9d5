' Turns an index into a screen position: locate1 passes hlocate a row and column scaled from ny
' and mx, and lokuj sets ij from i and wyraz3.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Module Proced
	
    Public Sub locate1(ByVal i As Byte)
        ' Each comparison counts as -1 when true, so i = 7 adds 0.2 to the row.
        hlocate(ny / 5.5 - 0.7 - 0.2 * (i = 7) - 0.1 * (i = 9 Or i = 18), mx / 7 - 1 - 0.7 * (i = 16) - 0.6 * (i = 17) - 0.5 * (i = 2 And sk >= 180 Or i = 14) - 0.2 * (i = 2 And sk < 180 Or i = 7 Or i = 8 Or i = 13) - 0.35 * (i = 3 Or i = 4 Or i = 6 Or i = 9 Or i = 10 Or i = 11 Or i = 12 Or i = 15 Or i = 18))
    End Sub
	
	
    Public Sub lokuj(ByVal ls As Short, ByVal i As Byte)
        If ((VB.Len(wyraz3) / 2 > 8) Or (i = 1)) Then
            ij = i
        ElseIf (odwrót(ls) = "n") Then
            ' Odd i counts from the start and even i from the end: i = 5 gives 3, and i = 4 with
            ' Len 12 gives 5.
            If (i Mod 2 = 1) Then
                ij = i - Int(i / 2)
            Else
                ij = VB.Len(wyraz3) / 2 - Int(i / 2) + 1
            End If
        ElseIf (odwrót(ls) = "t") Then
            If (i Mod 2 = 0) Then
                ij = i - Int(i / 2) + 1
            Else
                ij = VB.Len(wyraz3) / 2 - Int(i / 2) + 1
            End If
        End If
    End Sub
End Module

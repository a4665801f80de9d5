Option Strict Off
Option Explicit On
Partial Module Proced

    ''' <summary>
    ''' Prints the aspect searched for in frmSzukanie on the current line: the aspect ld, the
    ''' glyph of planet kszu, then "z"/"i"/"do" and the glyph of planet lszu, or "do domu" and
    ''' the house lszu. par 0 writes the aspect name as podglowka's titles are written; any
    ''' other par writes it in capitals, as the magnifier's header does.
    ''' </summary>
    Public Sub szukanyString(ByVal par As Integer, ByVal graph As Graphics)
        Dim zw As String = "Koniunkcja Półsekstyl Sekstyl Kwadratura Trygon Kwinkunks Opozycja Półkwintyl Kwintyl Tredecyl Bikwintyl Septyl Półkwadratura Nonagon Półtorakwadratura"
        zw = Split(zw)(ld - 1)
        If par <> 0 Then zw = UCase(zw)
        hName("Arial") : hprint(zw & " ", graph)
        hName("Astrolog1") : barwa2(kszu) : hprint(Mid(pla, kszu, 1), graph)
        hName("Arial") : kredka(16)
        If horoskop = "szukAspDom" Then
            hprint(" do domu " & lszu.ToString, graph)
        Else
            If ld = 1 Then
                If typ = 1 Then hprint(" z ", graph) Else hprint(" i ", graph)
            Else
                hprint(" do ", graph)
            End If
            hName("Astrolog1") : barwa2(lszu) : hprint(Mid(pla, lszu, 1), graph)
            hName("Arial") : kredka(16)
        End If
        hprint("", graph)
    End Sub

    ''' <summary>
    ''' Heading of a searched aspect over the chart (aspklik, tabelaProfekcji): "SZUKANY ASPEKT"
    ''' and the aspect, in the title column under the chart title.
    ''' </summary>
    Public Sub szukanyAspekt(ByVal graph As Graphics)
        Dim a = AktForm
        AktForm = 1
        hName("Arial") : hSize(9) : kredka(16) : fontStyl = FontStyle.Regular
        hlocate(4, 34 - 43 * CShort(orient And Not drukuj))
        hprint("SZUKANY ASPEKT ", graph)
        szukanyString(1, graph)
        AktForm = a
    End Sub

End Module

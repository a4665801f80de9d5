Option Strict Off
Option Explicit On
Partial Module Proced

    ''' <summary>
    ''' Prints the aspect searched for in frmSzukanie on the current line: the aspect ld, the
    ''' glyph of planet kszu, then "z"/"i"/"do" and the glyph of planet lszu, or "do domu" and
    ''' the house lszu. par 0 writes the aspect name as podglowka's titles are written; any
    ''' other par writes it in capitals, as the magnifier's header does. A searched ingress
    ''' (horoskop "ingresy") prints the glyph of planet kszu, "w" and the glyph of sign lszu.
    ''' </summary>
    Public Sub szukanyString(ByVal par As Integer, ByVal graph As Graphics)
        Dim zw As String = "Koniunkcja Półsekstyl Sekstyl Kwadratura Trygon Kwinkunks Opozycja Półkwintyl Kwintyl Tredecyl Bikwintyl Septyl Półkwadratura Nonagon Półtorakwadratura"
        If horoskop = "ingresy" Then
            hName("Astrolog1") : barwa2(kszu) : hprint(Mid(pla, kszu, 1), graph)
            hName("Arial") : kredka(16) : hprint(" w ", graph)
            hName("Astrolog1") : kredka(1) : hprint(Mid(zzod, lszu, 1), graph)
            hName("Arial") : kredka(16) : hprint("", graph)
            Exit Sub
        End If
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
    ''' and the aspect, in the title column under the chart title. As in the magnifier's header,
    ''' only the charts of a searched aspect carry it; the returns and profections have none.
    ''' </summary>
    Public Sub szukanyAspekt(ByVal graph As Graphics)
        Dim a = AktForm
        If Not (Left(horoskop, 7) = "szukAsp" Or horoskop = "aspekty") Then Exit Sub
        AktForm = 1
        hName("Arial") : hSize(9) : kredka(16) : fontStyl = FontStyle.Regular
        hlocate(4, 34 - 43 * CShort(orient And Not drukuj))
        hprint("SZUKANY ASPEKT ", graph)
        szukanyString(1, graph)
        AktForm = a
    End Sub

    ''' <summary>
    ''' The searched records of the person list (frmOsoby's grid) shown in frm1 before they are
    ''' printed: the title with the list name in wyraz, the search conditions on the right, the
    ''' column headers and one line a record, in the columns frmDruk.spisy prints them in.
    ''' </summary>
    Public Sub drukSpisu(ByVal graph As Graphics)
        Dim kol(24) As Integer
        Dim ile, w As Integer
        Dim siatka As DataGridView = frmOsoby.dgvOsoby
        kol(0) = 25
        For n As Integer = 1 To 24
            kol(n) = kol(n - 1) + If(n = 1, 30, If(n = 2 Or n = 7, 65, If(n = 3 Or n = 5 Or n = 6, 100, If(n = 4, 20, If(n = 10, 40, 38)))))
        Next n
        AktForm = 1 : kredka(16) : hName("Arial") : fontStyl = FontStyle.Regular
        hSize(12) : hlocate(1, 6) : hprint("WYSZUKANE REKORDY SPISU " & wyraz, graph)
        hSize(7)
        For j As Integer = 1 To frmOsoby.cboWarunki.Items.Count
            hlocate(1 + 2.5 * j, 118) : hprint(frmOsoby.cboWarunki.Items(j - 1).ToString(), graph)
        Next j
        ile = Math.Min(24, siatka.Columns.Count)
        w = 7 + 2.5 * frmOsoby.cboWarunki.Items.Count
        For k As Integer = 1 To ile
            hlocate(w, kol(k - 1) / 7) : hprint(siatka.Columns(k - 1).HeaderText, graph)
        Next k
        For Each rekord As DataGridViewRow In siatka.Rows
            If rekord.IsNewRow Then Continue For
            w = w + 3
            For k As Integer = 1 To ile
                hlocate(w, kol(k - 1) / 7) : hprint(rekord.Cells(k - 1).Value & "", graph)
            Next k
        Next rekord
    End Sub

End Module

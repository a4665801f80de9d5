' Records the starting layout of the form's controls so it can be reused later. wczytajDaneLocal
' puts the controls into four fixed-order arrays. On a call where blokuj is True, it copies each
' control's Left, Top, Width, Height and font size into the shared kartaL, kartaT, kartaW, kartaH
' and kartaF arrays, using one slot per control from 0 to 235. It then clears blokuj, so the first
' values saved are kept.
Partial Public Class frmBiorezonans
    Inherits System.Windows.Forms.Form

    Public WithEvents lblProfil As System.Windows.Forms.Label
    Public WithEvents lblKlucz As System.Windows.Forms.Label
    Public WithEvents lblMotyw As System.Windows.Forms.Label
    Public WithEvents lblAutorytet As System.Windows.Forms.Label
    Public WithEvents lblStrategia As System.Windows.Forms.Label
    Public WithEvents lblDefinicja As System.Windows.Forms.Label
    Public WithEvents lblTyp As System.Windows.Forms.Label
    Public WithEvents lblAura As System.Windows.Forms.Label

    ''' <summary>
    ''' A control's slot is its group's base offset plus its position in that group, so reordering
    ''' any array below changes which slot each control uses.
    ''' </summary>
    Private Sub wczytajDaneLocal()
        Dim c0(), c1(), c2() As Control
        Dim c3() As Label

        ' Holds 21 controls, indices 0 to 20, which fill slots 0 to 20.
        c0 = New Control() {panWcielenie, lblProjekt, panUrodzenie, lblOsobowość,
                            dgvTabela1, dgvTabela2, lblBramy, txtBramy,
                            panKanały, lblCentra, fraCentrum1, fraCentrum2, fraCentrum3,
                            fraCentrum4, fraCentrum5, fraCentrum6, fraCentrum7,
                            fraCentrum8, fraCentrum9, panOpis, lblCopy}

        ' Holds 135 controls, indices 0 to 134: lblKanały, 64 hex, 2 hex extras, 64 lin and 4 lin
        ' extras.
        c1 = New Control() {lblKanały,
                    hex1, hex2, hex3, hex4, hex5, hex6, hex7, hex8, hex9, hex10, hex11, hex12, hex13,
                    hex14, hex15, hex16, hex17, hex18, hex19, hex20, hex21, hex22, hex23, hex24, hex25,
                    hex26, hex27, hex28, hex29, hex30, hex31, hex32, hex33, hex34, hex35, hex36, hex37,
                    hex38, hex39, hex40, hex41, hex42, hex43, hex44, hex45, hex46, hex47, hex48, hex49,
                    hex50, hex51, hex52, hex53, hex54, hex55, hex56, hex57, hex58, hex59, hex60, hex61,
                    hex62, hex63, hex64,
                    hex34a, hex57a,
                    lin1, lin2, lin3, lin4, lin5, lin6, lin7, lin8, lin9, lin10, lin11, lin12, lin13,
                    lin14, lin15, lin16, lin17, lin18, lin19, lin20, lin21, lin22, lin23, lin24, lin25,
                    lin26, lin27, lin28, lin29, lin30, lin31, lin32, lin33, lin34, lin35, lin36, lin37,
                    lin38, lin39, lin40, lin41, lin42, lin43, lin44, lin45, lin46, lin47, lin48, lin49,
                    lin50, lin51, lin52, lin53, lin54, lin55, lin56, lin57, lin58, lin59, lin60, lin61,
                    lin62, lin63, lin64,
                    lin10a, lin20a, lin34a, lin57a}

        ' Holds 16 controls as eight label and text box pairs, which fill slots 156 to 171.
        c2 = New Control() {lblTyp, txtTyp, lblDefinicja, txtDefinicja, lblStrategia,
                        txtStrategia, lblAutorytet, txtAutorytet, lblMotyw, txtMotyw,
                        lblKlucz, txtKlucz, lblAura, txtAura, lblProfil, txtProfil}

        ' Holds the 64 labels, which fill slots 172 to 235.
        c3 = New Label() {lbl1, lbl2, lbl3, lbl4, lbl5, lbl6, lbl7, lbl8, lbl9, lbl10, lbl11, lbl12, lbl13,
                        lbl14, lbl15, lbl16, lbl17, lbl18, lbl19, lbl20, lbl21, lbl22, lbl23, lbl24, lbl25,
                        lbl26, lbl27, lbl28, lbl29, lbl30, lbl31, lbl32, lbl33, lbl34, lbl35, lbl36, lbl37,
                        lbl38, lbl39, lbl40, lbl41, lbl42, lbl43, lbl44, lbl45, lbl46, lbl47, lbl48, lbl49,
                        lbl50, lbl51, lbl52, lbl53, lbl54, lbl55, lbl56, lbl57, lbl58, lbl59, lbl60, lbl61,
                        lbl62, lbl63, lbl64}

        ' Once blokuj is cleared, later calls still rebuild the arrays but overwrite no saved
        ' values.
        If blokuj = True Then

            Dim j As Short
            j = 0
            ' The bound 20 is c0's last index and must change if c0 gains or loses a control.
            Do While j <= 20
                kartaL(j) = c0(j).Left
                kartaT(j) = c0(j).Top
                kartaW(j) = c0(j).Width
                kartaH(j) = c0(j).Height
                kartaF(j) = c0(j).Font.Size
                j = j + 1
            Loop

            j = 0
            Do While j <= 134
                ' The offset 21 is c0's length; lblKanały (j=0) lands in slot 21 and lin57a
                ' (j=134) in slot 155.
                kartaL(j + 21) = c1(j).Left
                kartaT(j + 21) = c1(j).Top
                kartaW(j + 21) = c1(j).Width
                kartaH(j + 21) = c1(j).Height
                kartaF(j + 21) = c1(j).Font.Size
                j = j + 1
            Loop

            j = 0
            Do While j <= 15
                ' 156 equals 21 + 135, the first slot after the c1 group.
                kartaL(j + 156) = c2(j).Left
                kartaT(j + 156) = c2(j).Top
                kartaW(j + 156) = c2(j).Width
                kartaH(j + 156) = c2(j).Height
                kartaF(j + 156) = c2(j).Font.Size
                j = j + 1
            Loop

            j = 0
            Do While j <= 63
                ' 172 equals 156 + 16; lbl64 (j=63) lands in slot 235, the highest slot written.
                kartaL(j + 172) = c3(j).Left
                kartaT(j + 172) = c3(j).Top
                kartaW(j + 172) = c3(j).Width
                kartaH(j + 172) = c3(j).Height
                kartaF(j + 172) = c3(j).Font.Size
                j = j + 1
            Loop
            blokuj = False
        End If

    End Sub

End Class

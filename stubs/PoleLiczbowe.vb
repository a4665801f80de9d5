' Stand-in for the empty NumericUpDown of Windows Forms on .NET (the coordinate boxes of frmDane,
' frmHorarna and frmMiastaDMR).
' On .NET a NumericUpDown whose Text is set empty stays empty, also when it loses the focus or its
' Value is read, until a new Value is set; the data forms empty their coordinate boxes for a new
' town and test their empty Text (txtMiasto_Leave, txtSzerMinuty_Leave, txtStrefa_Enter ...).
' Mono's NumericUpDown writes its Value back into the box at once: here it rewrites the text, as
' .NET does, only after a new Value or while the box holds text.
Friend Class PoleLiczbowe
    Inherits NumericUpDown

    Private nowaWartosc As Boolean

    Protected Overrides Sub OnValueChanged(ByVal e As EventArgs)
        nowaWartosc = True
        MyBase.OnValueChanged(e)
    End Sub

    Protected Overrides Sub UpdateEditText()
        If nowaWartosc Or Text <> "" Then
            nowaWartosc = False
            MyBase.UpdateEditText()
        End If
    End Sub
End Class

' Scores one configuration of angles in degrees into the form-level jest. The first pass reads the
' twelve angles in deklar.s and the twelve sector boundaries in deklar.x, and records in deklar.ha
' which sector, 1 to 12, holds each angle. The second pass picks one of twelve 30-degree bands
' from deklar.x(1) and adds -2 to +2 for where two chosen angles fall by band. The third pass
' picks the same band and adds -2 to +2 for where the same two angles fall by sector number, so
' deklar.ha must be filled first. The Checked states of optTradycyjne and optPojedyncze change
' which angles and which extra bands count.
Option Strict Off
Option Explicit On
Partial Public Class frmElekcja
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Writes deklar.xasc, deklar.pax, the pad array, every deklar.ha(1..12) and jest. When
	''' deklar.x(1) is 0 or more, jest ends between -8 and +8, because each of the four If/ElseIf
	''' chains applies at most one step of -2, -1, +1 or +2. When deklar.x(1) is below 0, no band
	''' branch matches in either chain, so jest is neither reset nor changed.
	''' </summary>
	Private Sub badajSiłęAsc()
		Dim ipp As Byte, ip As Short
		' Every deklar.ha entry from 1 to 12 is assigned here, before any scoring line reads one.
		For ip = 1 To 12
			' Takes the angle relative to deklar.x(1) and wraps it into [0, 360), because Int
			' rounds down, so negative differences also land in range. Example: s = 10 and x(1) =
			' 350 give -340; Int(-340 / 360) = -1, so the result is -340 + 360 = 20.
			deklar.xasc = deklar.s(ip) - deklar.x(1) - 360 * Int((deklar.s(ip) - deklar.x(1)) / 360)
			' pax accumulates sector widths from deklar.x(1) onward, so after step ipp it holds
			' the far edge of sector ipp measured from x(1).
			deklar.pax = 0
			For ipp = 1 To 12
				' The width of sector ipp runs from boundary ipp to the next one. With Option
				' Strict Off, (ipp = 12) becomes -1 when true and 0 otherwise, so for ipp = 12 the
				' index is 12 + 1 - 12 = 1 and the last sector closes back at x(1).
				pad(ipp) = deklar.x(ipp + 1 + 12 * (ipp = 12)) - deklar.x(ipp)
				' Wraps a boundary that crosses 0 degrees. Example: x(12) = 350 and x(1) = 20 give
				' -330, which becomes 30. A width of exactly 0 stays 0.
				If pad(ipp) < 0 Then pad(ipp) = 360 + pad(ipp)
				deklar.pax = deklar.pax + pad(ipp)
				' The comparison is strict, so an angle exactly on a boundary belongs to the
				' sector that starts there. A sector of width 0 can never be chosen.
				If deklar.xasc < deklar.pax Then
					deklar.ha(ip) = ipp
					Exit For
				End If
			Next ipp
			' The wrapped widths sum to a multiple of 360, and xasc is below 360. So the loop
			' finds a sector whenever any width is nonzero, and this fallback to sector 1 fires
			' only when all boundaries coincide. When the loop did exit early, xasc < pax still
			' holds, so this line leaves the result alone.
			If deklar.xasc >= deklar.pax Then deklar.ha(ip) = 1
		Next ip
		' Each band branch below scores two fixed angles. A step counts only when the angle's
		' 30-degree band sits at a fixed offset from deklar.x(1)'s band. Opposite bands use the
		' same two angles with the signs swapped: this band and the 180 to 210 band both use s(4)
		' and s(5).
		If deklar.x(1) >= 0 And deklar.x(1) < 30 Then
			' jest is reset only inside a matching band branch. The sector-based chain further
			' down then adds to this value without resetting it.
			jest = 0
			' For s(5): the same band as x(1) gives +2, the band 270 degrees on gives +1, the
			' opposite band gives -2, and the band 90 degrees on gives -1. With optTradycyjne
			' checked, 210 to 240 also gives +2 and 30 to 60 also gives -2.
			If (deklar.s(5) < 30) Or (optTradycyjne.Checked And deklar.s(5) >= 210 And deklar.s(5) < 240) Then
				jest = jest + 2
			ElseIf deklar.s(5) >= 270 And deklar.s(5) < 300 Then 
				jest = jest + 1
			ElseIf (optTradycyjne.Checked And deklar.s(5) >= 30 And deklar.s(5) < 60) Or (deklar.s(5) >= 180 And deklar.s(5) < 210) Then 
				jest = jest - 2
			ElseIf deklar.s(5) >= 90 And deklar.s(5) < 120 Then 
				jest = jest - 1
			End If
			' For s(4) the signs are the reverse of s(5). The 30 to 60 and 210 to 240 alternatives
			' count only while optPojedyncze is unchecked; the other bands count regardless.
			If (Not optPojedyncze.Checked And deklar.s(4) >= 30 And deklar.s(4) < 60) Or (deklar.s(4) >= 180 And deklar.s(4) < 210) Then
				jest = jest - 2
			ElseIf deklar.s(4) >= 330 Then
				jest = jest - 1
			ElseIf deklar.s(4) < 30 Or (Not optPojedyncze.Checked And deklar.s(4) >= 210 And deklar.s(4) < 240) Then 
				jest = jest + 2
			ElseIf deklar.s(4) >= 150 And deklar.s(4) < 180 Then
				jest = jest + 1
			End If
		ElseIf deklar.x(1) >= 30 And deklar.x(1) < 60 Then 
			' Here the first chain uses direct assignments, which equal additions because jest was
			' just set to 0.
			jest = 0
			' The scored angle depends on optPojedyncze. When it is unchecked, s(4) counts over
			' two bands per step. When it is checked, s(12) replaces it for the ±2 steps, and no
			' ±1 step applies.
			If (Not optPojedyncze.Checked) And ((deklar.s(4) >= 30 And deklar.s(4) < 60) Or (deklar.s(4) >= 180 And deklar.s(4) < 210)) Then 
				jest = 2
			ElseIf optPojedyncze.Checked And deklar.s(12) >= 30 And deklar.s(12) < 60 Then
				jest = 2
			ElseIf (Not optPojedyncze.Checked And deklar.s(4) >= 330) Then 
				jest = 1
			ElseIf (Not optPojedyncze.Checked) And ((deklar.s(4) >= 210 And deklar.s(4) < 240) Or deklar.s(4) < 30) Then 
				jest = -2
			ElseIf optPojedyncze.Checked And deklar.s(12) >= 210 And deklar.s(12) < 240 Then
				jest = -2
			ElseIf (Not optPojedyncze.Checked) And deklar.s(4) >= 150 And deklar.s(4) < 180 Then 
				jest = -1
			End If
			' optTradycyjne switches the second angle between s(11) and s(5), with the same band
			' offsets in both cases. Because the ElseIf branches alternate between the two, only
			' one angle is ever tested for a given setting.
			If (Not optTradycyjne.Checked) And deklar.s(11) >= 210 And deklar.s(11) < 240 Then
				jest = jest - 2
			ElseIf optTradycyjne.Checked And deklar.s(5) >= 210 And deklar.s(5) < 240 Then 
				jest = jest - 2
			ElseIf (Not optTradycyjne.Checked) And deklar.s(11) >= 120 And deklar.s(11) < 150 Then 
				jest = jest - 1
			ElseIf optTradycyjne.Checked And deklar.s(5) >= 270 And deklar.s(5) < 300 Then 
				jest = jest - 1
			ElseIf (Not optTradycyjne.Checked And deklar.s(11) >= 30 And deklar.s(11) < 60) Then
				jest = jest + 2
			ElseIf optTradycyjne.Checked And deklar.s(5) >= 30 And deklar.s(5) < 60 Then
				jest = jest + 2
			ElseIf (Not optTradycyjne.Checked And deklar.s(11) >= 300 And deklar.s(11) < 330) Then
				jest = jest + 1
			ElseIf optTradycyjne.Checked And deklar.s(5) >= 90 And deklar.s(5) < 120 Then
				jest = jest + 1
			End If
		ElseIf deklar.x(1) >= 60 And deklar.x(1) < 90 Then
			jest = 0
			' s(3) counts positively here: 60 to 90 gives +2, 300 to 330 gives +1, 240 to 270
			' gives -2 and 120 to 150 gives -1. The 150 to 180 and 330+ alternatives depend on
			' optPojedyncze being unchecked.
			If (deklar.s(3) >= 60 And deklar.s(3) < 90) Or (Not optPojedyncze.Checked And deklar.s(3) >= 150 And deklar.s(3) < 180) Then
				jest = 2
			ElseIf deklar.s(3) >= 300 And deklar.s(3) < 330 Then
				jest = 1
			ElseIf (deklar.s(3) >= 240 And deklar.s(3) < 270) Or (Not optPojedyncze.Checked And deklar.s(3) >= 330) Then
				jest = -2
			ElseIf deklar.s(3) >= 120 And deklar.s(3) < 150 Then
				jest = -1
			End If
			' For s(7), the 330+ and 150 to 180 alternatives count only with optTradycyjne
			' checked.
			If (deklar.s(7) >= 240 And deklar.s(7) < 270) Or (optTradycyjne.Checked And deklar.s(7) >= 330) Then
				jest = jest - 2
			ElseIf deklar.s(7) >= 90 And deklar.s(7) < 120 Then
				jest = jest - 1
			ElseIf (deklar.s(7) >= 60 And deklar.s(7) < 90) Or (optTradycyjne.Checked And deklar.s(7) >= 150 And deklar.s(7) < 180) Then
				jest = jest + 2
			ElseIf deklar.s(7) >= 270 And deklar.s(7) < 300 Then
				jest = jest + 1
			End If
		ElseIf deklar.x(1) >= 90 And deklar.x(1) < 120 Then 
			jest = 0
			' This band uses a single angle with no option-dependent alternatives: 90 to 120 gives
			' +2, 30 to 60 gives +1, 270 to 300 gives -2 and 210 to 240 gives -1.
			If deklar.s(2) >= 90 And deklar.s(2) < 120 Then
				jest = 2
			ElseIf deklar.s(2) >= 30 And deklar.s(2) < 60 Then
				jest = 1
			ElseIf deklar.s(2) >= 270 And deklar.s(2) < 300 Then
				jest = -2
			ElseIf deklar.s(2) >= 210 And deklar.s(2) < 240 Then
				jest = -1
			End If
			' And binds tighter than Or, so this reads as (270 ≤ s(8) < 300) Or (optTradycyjne
			' checked And 300 ≤ s(8) < 330).
			If (deklar.s(8) >= 270) And (deklar.s(8) < 300) Or (optTradycyjne.Checked And deklar.s(8) >= 300) And (deklar.s(8) < 330) Then
				jest = jest - 2
			ElseIf (deklar.s(8) >= 180) And (deklar.s(8) < 210) Then
				jest = jest - 1
			ElseIf (deklar.s(8) >= 90 And deklar.s(8) < 120) Or (optTradycyjne.Checked And deklar.s(8) >= 120 And deklar.s(8) < 150) Then
				jest = jest + 2
			ElseIf deklar.s(8) < 30 Then 
				jest = jest + 1
			End If
		ElseIf deklar.x(1) >= 120 And deklar.x(1) < 150 Then
			jest = 0
			' s(1) below 30 means the band 0 to 30, because the angles are taken to lie in [0,
			' 360).
			If deklar.s(1) >= 120 And deklar.s(1) < 150 Then 
				jest = 2
			ElseIf deklar.s(1) < 30 Then 
				jest = 1
			ElseIf deklar.s(1) >= 300 And deklar.s(1) < 330 Then
				jest = -2
			ElseIf deklar.s(1) >= 180 And deklar.s(1) < 210 Then
				jest = -1
			End If
			' optTradycyjne switches between s(9) and s(8). The s(8) bands match those used in the
			' 90 to 120 branch.
			If (Not optTradycyjne.Checked And deklar.s(9) >= 300 And deklar.s(9) < 330) Then
				jest = jest - 2
			ElseIf optTradycyjne.Checked And deklar.s(8) >= 300 And deklar.s(8) < 330 Then
				jest = jest - 2
			ElseIf (Not optTradycyjne.Checked And deklar.s(9) >= 210 And deklar.s(9) < 240) Then
				jest = jest - 1
			ElseIf optTradycyjne.Checked And deklar.s(8) >= 180 And deklar.s(8) < 210 Then 
				jest = jest - 1
			ElseIf (Not optTradycyjne.Checked And deklar.s(9) >= 120 And deklar.s(9) < 150) Then 
				jest = jest + 2
			ElseIf optTradycyjne.Checked And deklar.s(8) >= 120 And deklar.s(8) < 150 Then 
				jest = jest + 2
			ElseIf (Not optTradycyjne.Checked And deklar.s(9) >= 30 And deklar.s(9) < 60) Then 
				jest = jest + 1
			ElseIf optTradycyjne.Checked And deklar.s(8) < 30 Then 
				jest = jest + 1
			End If
		ElseIf deklar.x(1) >= 150 And deklar.x(1) < 180 Then
			jest = 0
			' When optPojedyncze is checked, s(6) replaces s(3), with 150 to 180 for +2 and 330+
			' for -2, and no ±1 step.
			If (Not optPojedyncze.Checked) And ((deklar.s(3) >= 60 And deklar.s(3) < 90) Or (deklar.s(3) >= 150 And deklar.s(3) < 180)) Then
				jest = 2
			ElseIf optPojedyncze.Checked And deklar.s(6) >= 150 And deklar.s(6) < 180 Then
				jest = 2
			ElseIf (Not optPojedyncze.Checked And deklar.s(3) >= 300 And deklar.s(3) < 330) Then 
				jest = 1
			ElseIf (Not optPojedyncze.Checked) And ((deklar.s(3) >= 240 And deklar.s(3) < 270) Or (deklar.s(3) >= 330)) Then 
				jest = -2
			ElseIf optPojedyncze.Checked And deklar.s(6) >= 330 Then
				jest = -2
			ElseIf (Not optPojedyncze.Checked And deklar.s(3) >= 120 And deklar.s(3) < 150) Then 
				jest = -1
			End If
			' optTradycyjne switches between s(10) and s(7). The bands are 330+, 90 to 120, 150 to
			' 180 and 270 to 300.
			If (Not optTradycyjne.Checked And deklar.s(10) >= 330) Then
				jest = jest - 2
			ElseIf optTradycyjne.Checked And deklar.s(7) >= 330 Then
				jest = jest - 2
			ElseIf (Not optTradycyjne.Checked And deklar.s(10) >= 90 And deklar.s(10) < 120) Then
				jest = jest - 1
			ElseIf optTradycyjne.Checked And deklar.s(7) >= 90 And deklar.s(7) < 120 Then
				jest = jest - 1
			ElseIf (Not optTradycyjne.Checked And deklar.s(10) >= 150 And deklar.s(10) < 180) Then
				jest = jest + 2
			ElseIf optTradycyjne.Checked And deklar.s(7) >= 150 And deklar.s(7) < 180 Then
				jest = jest + 2
			ElseIf (Not optTradycyjne.Checked And deklar.s(10) >= 270 And deklar.s(10) < 300) Then
				jest = jest + 1
			ElseIf optTradycyjne.Checked And deklar.s(7) >= 270 And deklar.s(7) < 300 Then
				jest = jest + 1
			End If
		ElseIf deklar.x(1) >= 180 And deklar.x(1) < 210 Then 
			jest = 0
			' This mirrors the 0 to 30 branch: the same s(4) bands now add instead of subtract.
			If (Not optPojedyncze.Checked And deklar.s(4) >= 30 And deklar.s(4) < 60) Or (deklar.s(4) >= 180 And deklar.s(4) < 210) Then
				jest = 2
			ElseIf deklar.s(4) >= 330 Then 
				jest = 1
			ElseIf (deklar.s(4) < 30) Or ((Not optPojedyncze.Checked And deklar.s(4) >= 210 And deklar.s(4) < 240)) Then
				jest = -2
			ElseIf (deklar.s(4) >= 150 And deklar.s(4) < 180) Then
				jest = -1
			End If
			' The same s(5) bands as in the 0 to 30 branch, here with negated steps.
			If (deklar.s(5) < 30) Or (optTradycyjne.Checked And deklar.s(5) >= 210 And deklar.s(5) < 240) Then
				jest = jest - 2
			ElseIf deklar.s(5) >= 270 And deklar.s(5) < 300 Then 
				jest = jest - 1
			ElseIf (optTradycyjne.Checked And deklar.s(5) >= 30 And deklar.s(5) < 60) Or (deklar.s(5) >= 180 And deklar.s(5) < 210) Then 
				jest = jest + 2
			ElseIf deklar.s(5) >= 90 And deklar.s(5) < 120 Then 
				jest = jest + 1
			End If
		ElseIf deklar.x(1) >= 210 And deklar.x(1) < 240 Then
			jest = 0
			' This mirrors the 30 to 60 branch: the s(11)/s(5) chain now comes first with positive
			' steps, and the s(4)/s(12) chain follows with negative ones.
			If (Not optTradycyjne.Checked And deklar.s(11) >= 210 And deklar.s(11) < 240) Then
				jest = 2
			ElseIf optTradycyjne.Checked And deklar.s(5) >= 210 And deklar.s(5) < 240 Then 
				jest = 2
			ElseIf (Not optTradycyjne.Checked And deklar.s(11) >= 120 And deklar.s(11) < 150) Then
				jest = 1
			ElseIf optTradycyjne.Checked And deklar.s(5) >= 270 And deklar.s(5) < 300 Then 
				jest = 1
			ElseIf (Not optTradycyjne.Checked And deklar.s(11) >= 30) And (deklar.s(11) < 60) Then
				jest = -2
			ElseIf optTradycyjne.Checked And deklar.s(5) >= 30 And deklar.s(5) < 60 Then
				jest = -2
			ElseIf (Not optTradycyjne.Checked And deklar.s(11) >= 300 And deklar.s(11) < 330) Then
				jest = -1
			ElseIf optTradycyjne.Checked And deklar.s(5) >= 90 And deklar.s(5) < 120 Then
				jest = -1
			End If
			' In this line, And binds tighter than Or, so the inner group is (30 ≤ s(4) < 60) Or
			' (180 ≤ s(4) < 210). All of it is then gated by optPojedyncze being unchecked.
			If (Not optPojedyncze.Checked) And ((deklar.s(4) >= 30 And deklar.s(4) < 60) Or deklar.s(4) >= 180 And deklar.s(4) < 210) Then
				jest = jest - 2
			ElseIf optPojedyncze.Checked And deklar.s(12) >= 30 And deklar.s(12) < 60 Then
				jest = jest - 2
			ElseIf (Not optPojedyncze.Checked And deklar.s(4) >= 330) Then
				jest = jest - 1
			ElseIf (Not optPojedyncze.Checked) And ((deklar.s(4) < 30) Or (deklar.s(4) >= 210 And deklar.s(4) < 240)) Then
				jest = jest + 2
			ElseIf optPojedyncze.Checked And deklar.s(12) >= 210 And deklar.s(12) < 240 Then
				jest = jest + 2
			ElseIf (Not optPojedyncze.Checked And deklar.s(4) >= 150 And deklar.s(4) < 180) Then
				jest = jest + 1
			End If
		ElseIf deklar.x(1) >= 240 And deklar.x(1) < 270 Then 
			jest = 0
			' This mirrors the 60 to 90 branch: s(7) is scored positively and s(3) negatively.
			If (deklar.s(7) >= 240) And (deklar.s(7) < 270) Or (optTradycyjne.Checked And deklar.s(7) >= 330) Then
				jest = 2
			ElseIf (deklar.s(7) >= 90) And (deklar.s(7) < 120) Then
				jest = 1
			ElseIf (deklar.s(7) >= 60) And (deklar.s(7) < 90) Or (optTradycyjne.Checked And deklar.s(7) >= 150 And deklar.s(7) < 180) Then 
				jest = -2
			ElseIf (deklar.s(7) >= 270 And deklar.s(7) < 300) Then
				jest = -1
			End If
			' The same s(3) bands and optPojedyncze gates as the 60 to 90 branch, with the signs
			' reversed.
			If (deklar.s(3) >= 60 And deklar.s(3) < 90) Or (Not optPojedyncze.Checked And deklar.s(3) >= 150 And deklar.s(3) < 180) Then
				jest = jest - 2
			ElseIf deklar.s(3) >= 300 And deklar.s(3) < 330 Then 
				jest = jest - 1
			ElseIf (deklar.s(3) >= 240 And deklar.s(3) < 270) Or (Not optPojedyncze.Checked And deklar.s(3) >= 330) Then 
				jest = jest + 2
			ElseIf deklar.s(3) >= 120 And deklar.s(3) < 150 Then 
				jest = jest + 1
			End If
		ElseIf deklar.x(1) >= 270 And deklar.x(1) < 300 Then 
			jest = 0
			' This mirrors the 90 to 120 branch: s(8) adds and s(2) subtracts.
			If (deklar.s(8) >= 270 And deklar.s(8) < 300) Or (optTradycyjne.Checked And deklar.s(8) >= 300 And deklar.s(8) < 330) Then
				jest = 2
			ElseIf deklar.s(8) >= 180 And deklar.s(8) < 210 Then
				jest = 1
			ElseIf (deklar.s(8) >= 90 And deklar.s(8) < 120) Or (optTradycyjne.Checked And deklar.s(8) >= 120 And deklar.s(8) < 150) Then
				jest = -2
			ElseIf deklar.s(8) < 30 Then
				jest = -1
			End If
			If (deklar.s(2) >= 90 And deklar.s(2) < 120) Then
				jest = jest - 2
			ElseIf (deklar.s(2) >= 30) And (deklar.s(2) < 60) Then
				jest = jest - 1
			ElseIf (deklar.s(2) >= 270) And (deklar.s(2) < 300) Then
				jest = jest + 2
			ElseIf (deklar.s(2) >= 210) And (deklar.s(2) < 240) Then 
				jest = jest + 1
			End If
		ElseIf deklar.x(1) >= 300 And deklar.x(1) < 330 Then 
			jest = 0
			' This mirrors the 120 to 150 branch, with s(9)/s(8) positive and s(1) negative.
			If (Not optTradycyjne.Checked And deklar.s(9) >= 300 And deklar.s(9) < 330) Then
				jest = 2
			ElseIf optTradycyjne.Checked And deklar.s(8) >= 300 And deklar.s(8) < 330 Then
				jest = 2
			ElseIf (Not optTradycyjne.Checked And deklar.s(9) >= 210 And deklar.s(9) < 240) Then
				jest = 1
			ElseIf optTradycyjne.Checked And deklar.s(8) >= 180 And deklar.s(8) < 210 Then
				jest = 1
			ElseIf (Not optTradycyjne.Checked And deklar.s(9) >= 120 And deklar.s(9) < 150) Then
				jest = -2
			ElseIf optTradycyjne.Checked And deklar.s(8) >= 120 And deklar.s(8) < 150 Then
				jest = -2
			ElseIf (Not optTradycyjne.Checked And deklar.s(9) >= 30 And deklar.s(9) < 60) Then
				jest = -1
			ElseIf optTradycyjne.Checked And deklar.s(8) < 30 Then
				jest = -1
			End If
			' s(1) has no option-dependent alternative in either of its two branches.
			If deklar.s(1) >= 120 And deklar.s(1) < 150 Then
				jest = jest - 2
			ElseIf deklar.s(1) < 30 Then
				jest = jest - 1
			ElseIf deklar.s(1) >= 300 And deklar.s(1) < 330 Then
				jest = jest + 2
			ElseIf deklar.s(1) >= 180 And deklar.s(1) < 210 Then
				jest = jest + 1
			End If
		ElseIf deklar.x(1) >= 330 Then 
			jest = 0
			' This mirrors the 150 to 180 branch, with s(10)/s(7) positive and s(3)/s(6) negative.
			If (Not optTradycyjne.Checked And deklar.s(10) >= 330) Then
				jest = 2
			ElseIf optTradycyjne.Checked And deklar.s(7) >= 330 Then
				jest = 2
			ElseIf (Not optTradycyjne.Checked And deklar.s(10) >= 90 And deklar.s(10) < 120) Then
				jest = 1
			ElseIf optTradycyjne.Checked And deklar.s(7) >= 90 And deklar.s(7) < 120 Then
				jest = 1
			ElseIf (Not optTradycyjne.Checked And deklar.s(10) >= 150 And deklar.s(10) < 180) Then
				jest = -2
			ElseIf optTradycyjne.Checked And deklar.s(7) >= 150 And deklar.s(7) < 180 Then
				jest = -2
			ElseIf (Not optTradycyjne.Checked And deklar.s(10) >= 270 And deklar.s(10) < 300) Then
				jest = -1
			ElseIf optTradycyjne.Checked And deklar.s(7) >= 270 And deklar.s(7) < 300 Then
				jest = -1
			End If
			If (Not optPojedyncze.Checked) And ((deklar.s(3) >= 60 And deklar.s(3) < 90) Or (deklar.s(3) >= 150 And deklar.s(3) < 180)) Then
				jest = jest - 2
			ElseIf optPojedyncze.Checked And deklar.s(6) >= 150 And deklar.s(6) < 180 Then
				jest = jest - 2
			ElseIf (Not optPojedyncze.Checked And deklar.s(3) >= 300 And deklar.s(3) < 330) Then
				jest = jest - 1
			ElseIf (Not optPojedyncze.Checked) And ((deklar.s(3) >= 240 And deklar.s(3) < 270) Or (deklar.s(3) >= 330)) Then
				jest = jest + 2
			ElseIf optPojedyncze.Checked And deklar.s(6) >= 330 Then
				jest = jest + 2
			ElseIf (Not optPojedyncze.Checked And deklar.s(3) >= 120 And deklar.s(3) < 150) Then
				jest = jest + 1
			End If
		End If

		' The sector pass repeats the band pass for the same band of deklar.x(1) and the same
		' angles. A band starting at b × 30 degrees is replaced by sector b + 1. Example: band 0
		' to 30 becomes sector 1, 270 to 300 becomes 10, 180 to 210 becomes 7, and 90 to 120
		' becomes 4.
		If deklar.x(1) >= 0 And deklar.x(1) < 30 Then 
			' This matches the s(5) band test: sector 1 gives +2, 10 gives +1, 7 gives -2 and 4
			' gives -1. With optTradycyjne checked, sector 8 also gives +2 and sector 2 also gives
			' -2.
			If (deklar.ha(5) = 1) Or (optTradycyjne.Checked And deklar.ha(5) = 8) Then 
				jest = jest + 2
			ElseIf deklar.ha(5) = 10 Then 
				jest = jest + 1
			ElseIf optTradycyjne.Checked And deklar.ha(5) = 2 Or (deklar.ha(5) = 7) Then 
				jest = jest - 2
			ElseIf deklar.ha(5) = 4 Then
				jest = jest - 1
			End If
			' Sector tests for s(4) that correspond to the bands 30 to 60, 180 to 210, 330+, 0 to
			' 30, 210 to 240 and 150 to 180.
			If (Not optPojedyncze.Checked And deklar.ha(4) = 2) Or (deklar.ha(4) = 7) Then 
				jest = jest - 2
			ElseIf deklar.ha(4) = 12 Then 
				jest = jest - 1
			ElseIf deklar.ha(4) = 1 Or ((Not optPojedyncze.Checked And deklar.ha(4) = 8)) Then 
				jest = jest + 2
			ElseIf deklar.ha(4) = 6 Then 
				jest = jest + 1
			End If
		ElseIf deklar.x(1) >= 30 And deklar.x(1) < 60 Then
			' When optPojedyncze is checked, ha(12) in sector 2 or 8 replaces ha(4), matching the
			' s(12) band test above.
			If (Not optPojedyncze.Checked And (deklar.ha(4) = 2 Or (deklar.ha(4) = 7))) Then 
				jest = jest + 2
			ElseIf optPojedyncze.Checked And deklar.ha(12) = 2 Then
				jest = jest + 2
			ElseIf (Not optPojedyncze.Checked) And deklar.ha(4) = 12 Then 
				jest = jest + 1
			ElseIf (Not optPojedyncze.Checked And (deklar.ha(4) = 8 Or (deklar.ha(4) = 1))) Then 
				jest = jest - 2
			ElseIf optPojedyncze.Checked And deklar.ha(12) = 8 Then
				jest = jest - 2
			ElseIf (Not optPojedyncze.Checked) And deklar.ha(4) = 6 Then 
				jest = jest - 1
			End If
			' optTradycyjne switches between ha(11) and ha(5). Sectors 8, 5, 2 and 11 correspond
			' to the bands 210, 120, 30 and 300.
			If (Not optTradycyjne.Checked And deklar.ha(11) = 8) Then 
				jest = jest - 2
			ElseIf optTradycyjne.Checked And deklar.ha(5) = 8 Then 
				jest = jest - 2
			ElseIf (Not optTradycyjne.Checked) And deklar.ha(11) = 5 Then 
				jest = jest - 1
			ElseIf optTradycyjne.Checked And deklar.ha(5) = 10 Then 
				jest = jest - 1
			ElseIf (Not optTradycyjne.Checked And deklar.ha(11) = 2) Then 
				jest = jest + 2
			ElseIf optTradycyjne.Checked And deklar.ha(5) = 2 Then 
				jest = jest + 2
			ElseIf (Not optTradycyjne.Checked And deklar.ha(11) = 11) Then 
				jest = jest + 1
			ElseIf optTradycyjne.Checked And deklar.ha(5) = 4 Then 
				jest = jest + 1
			End If
		ElseIf deklar.x(1) >= 60 And deklar.x(1) < 90 Then 
			' Sectors 3, 6, 11, 9, 12 and 5 correspond to the s(3) bands used in the 60 to 90 band
			' branch.
			If (deklar.ha(3) = 3) Or (Not optPojedyncze.Checked And deklar.ha(3) = 6) Then 
				jest = jest + 2
			ElseIf deklar.ha(3) = 11 Then 
				jest = jest + 1
			ElseIf (deklar.ha(3) = 9) Or (Not optPojedyncze.Checked And deklar.ha(3) = 12) Then 
				jest = jest - 2
			ElseIf deklar.ha(3) = 5 Then 
				jest = jest - 1
			End If
			' Sectors 12 and 6 count only with optTradycyjne checked, matching the 330+ and 150 to
			' 180 alternatives for s(7).
			If deklar.ha(7) = 9 Or (optTradycyjne.Checked And deklar.ha(7) = 12) Then 
				jest = jest - 2
			ElseIf deklar.ha(7) = 4 Then 
				jest = jest - 1
			ElseIf deklar.ha(7) = 3 Or (optTradycyjne.Checked And deklar.ha(7) = 6) Then 
				jest = jest + 2
			ElseIf deklar.ha(7) = 10 Then 
				jest = jest + 1
			End If
		ElseIf deklar.x(1) >= 90 And deklar.x(1) < 120 Then 
			' Sectors 4, 2, 10 and 8 correspond to the bands 90 to 120, 30 to 60, 270 to 300 and
			' 210 to 240 used for s(2).
			If deklar.ha(2) = 4 Then 
				jest = jest + 2
			ElseIf deklar.ha(2) = 2 Then 
				jest = jest + 1
			ElseIf deklar.ha(2) = 10 Then 
				jest = jest - 2
			ElseIf deklar.ha(2) = 8 Then 
				jest = jest - 1
			End If
			' Sectors 11 and 5 are the optTradycyjne alternatives, matching the bands 300 to 330
			' and 120 to 150.
			If deklar.ha(8) = 10 Or (optTradycyjne.Checked And deklar.ha(8) = 11) Then 
				jest = jest - 2
			ElseIf deklar.ha(8) = 7 Then 
				jest = jest - 1
			ElseIf deklar.ha(8) = 4 Or (optTradycyjne.Checked And deklar.ha(8) = 5) Then 
				jest = jest + 2
			ElseIf deklar.ha(8) = 1 Then 
				jest = jest + 1
			End If
		ElseIf deklar.x(1) >= 120 And deklar.x(1) < 150 Then 
			' Sectors 5, 1, 11 and 7 correspond to the s(1) bands 120, 0, 300 and 180.
			If deklar.ha(1) = 5 Then 
				jest = jest + 2
			ElseIf deklar.ha(1) = 1 Then 
				jest = jest + 1
			ElseIf deklar.ha(1) = 11 Then 
				jest = jest - 2
			ElseIf deklar.ha(1) = 7 Then 
				jest = jest - 1
			End If
			' optTradycyjne switches between ha(9) and ha(8), following the sector-number
			' counterparts of the band test above.
			If (Not optTradycyjne.Checked And deklar.ha(9) = 11) Then 
				jest = jest - 2
			ElseIf optTradycyjne.Checked And deklar.ha(8) = 11 Then 
				jest = jest - 2
			ElseIf (Not optTradycyjne.Checked And deklar.ha(9) = 8) Then 
				jest = jest - 1
			ElseIf optTradycyjne.Checked And deklar.ha(8) = 7 Then 
				jest = jest - 1
			ElseIf (Not optTradycyjne.Checked And deklar.ha(9) = 5) Then 
				jest = jest + 2
			ElseIf optTradycyjne.Checked And deklar.ha(8) = 5 Then 
				jest = jest + 2
			ElseIf (Not optTradycyjne.Checked And deklar.ha(9) = 2) Then 
				jest = jest + 1
			ElseIf optTradycyjne.Checked And deklar.ha(8) = 1 Then 
				jest = jest + 1
			End If
		ElseIf deklar.x(1) >= 150 And deklar.x(1) < 180 Then
			' When optPojedyncze is checked, ha(6) in sector 6 or 12 replaces ha(3) for the ±2
			' steps only.
			If (Not optPojedyncze.Checked And ((deklar.ha(3) = 3) Or (deklar.ha(3) = 6))) Then 
				jest = jest + 2
			ElseIf optPojedyncze.Checked And deklar.ha(6) = 6 Then 
				jest = jest + 2
			ElseIf (Not optPojedyncze.Checked And deklar.ha(3) = 11) Then 
				jest = jest + 1
			ElseIf (Not optPojedyncze.Checked And ((deklar.ha(3) = 9) Or (deklar.ha(3) = 12))) Then 
				jest = jest - 2
			ElseIf optPojedyncze.Checked And deklar.ha(6) = 12 Then 
				jest = jest - 2
			ElseIf (Not optPojedyncze.Checked And deklar.ha(3) = 5) Then 
				jest = jest - 1
			End If
			' Sectors 12, 4, 6 and 10 correspond to the bands 330+, 90, 150 and 270 used for
			' s(10)/s(7).
			If (Not optTradycyjne.Checked And deklar.ha(10) = 12) Then 
				jest = jest - 2
			ElseIf optTradycyjne.Checked And deklar.ha(7) = 12 Then 
				jest = jest - 2
			ElseIf (Not optTradycyjne.Checked And deklar.ha(10) = 4) Then 
				jest = jest - 1
			ElseIf optTradycyjne.Checked And deklar.ha(7) = 4 Then 
				jest = jest - 1
			ElseIf (Not optTradycyjne.Checked And deklar.ha(10) = 6) Then 
				jest = jest + 2
			ElseIf optTradycyjne.Checked And deklar.ha(7) = 6 Then 
				jest = jest + 2
			ElseIf (Not optTradycyjne.Checked And deklar.ha(10) = 10) Then 
				jest = jest + 1
			ElseIf optTradycyjne.Checked And deklar.ha(7) = 10 Then 
				jest = jest + 1
			End If
		ElseIf deklar.x(1) >= 180 And deklar.x(1) < 210 Then 
			' Not binds tighter than And, and And binds tighter than Or. So this reads as
			' (optPojedyncze unchecked And ha(4) = 2) Or ha(4) = 7, which mirrors the s(4) band
			' test.
			If (Not optPojedyncze.Checked And deklar.ha(4) = 2 Or (deklar.ha(4) = 7)) Then 
				jest = jest + 2
			ElseIf deklar.ha(4) = 12 Then 
				jest = jest + 1
			ElseIf deklar.ha(4) = 1 Or ((Not optPojedyncze.Checked And deklar.ha(4) = 8)) Then 
				jest = jest - 2
			ElseIf deklar.ha(4) = 6 Then 
				jest = jest - 1
			End If
			' This mirrors the sector chain of the 0 to 30 branch, with the signs negated.
			If (deklar.ha(5) = 1) Or (optTradycyjne.Checked And deklar.ha(5) = 8) Then 
				jest = jest - 2
			ElseIf deklar.ha(5) = 10 Then 
				jest = jest - 1
			ElseIf optTradycyjne.Checked And deklar.ha(5) = 2 Or (deklar.ha(5) = 7) Then 
				jest = jest + 2
			ElseIf deklar.ha(5) = 4 Then 
				jest = jest + 1
			End If
		ElseIf deklar.x(1) >= 210 And deklar.x(1) < 240 Then 
			' In this branch the optTradycyjne alternatives also accept sector 1, and sector 7 for
			' -2, which the matching band test for s(5) in this branch does not include.
			If (Not optTradycyjne.Checked And deklar.ha(11) = 8) Then 
				jest = jest + 2
			ElseIf optTradycyjne.Checked And ((deklar.ha(5) = 8) Or (deklar.ha(5) = 1)) Then 
				jest = jest + 2
			ElseIf (Not optTradycyjne.Checked And deklar.ha(11) = 5) Then 
				jest = jest + 1
			ElseIf optTradycyjne.Checked And deklar.ha(5) = 10 Then 
				jest = jest + 1
			ElseIf (Not optTradycyjne.Checked And deklar.ha(11) = 2) Then 
				jest = jest - 2
			ElseIf optTradycyjne.Checked And ((deklar.ha(5) = 2) Or (deklar.ha(5) = 7)) Then 
				jest = jest - 2
			ElseIf (Not optTradycyjne.Checked And deklar.ha(11) = 11) Then 
				jest = jest - 1
			ElseIf optTradycyjne.Checked And deklar.ha(5) = 4 Then 
				jest = jest - 1
			End If
			' This mirrors the 30 to 60 sector chain, with ha(12) replacing ha(4) when
			' optPojedyncze is checked.
			If (Not optPojedyncze.Checked And ((deklar.ha(4) = 2) Or (deklar.ha(4) = 7))) Then 
				jest = jest - 2
			ElseIf optPojedyncze.Checked And deklar.ha(12) = 2 Then 
				jest = jest - 2
			ElseIf (Not optPojedyncze.Checked) And deklar.ha(4) = 12 Then 
				jest = jest - 1
			ElseIf (Not optPojedyncze.Checked And ((deklar.ha(4) = 1) Or (deklar.ha(4) = 8))) Then 
				jest = jest + 2
			ElseIf optPojedyncze.Checked And deklar.ha(12) = 8 Then 
				jest = jest + 2
			ElseIf (Not optPojedyncze.Checked) And deklar.ha(4) = 6 Then 
				jest = jest + 1
			End If
		ElseIf deklar.x(1) >= 240 And deklar.x(1) < 270 Then 
			' This mirrors the 60 to 90 sector chain: ha(7) is scored positively and ha(3)
			' negatively.
			If deklar.ha(7) = 9 Or (optTradycyjne.Checked And deklar.ha(7) = 12) Then 
				jest = jest + 2
			ElseIf deklar.ha(7) = 4 Then 
				jest = jest + 1
			ElseIf deklar.ha(7) = 3 Or (optTradycyjne.Checked And deklar.ha(7) = 6) Then 
				jest = jest - 2
			ElseIf deklar.ha(7) = 10 Then 
				jest = jest - 1
			End If
			' Sector 6 and sector 12 count only while optPojedyncze is unchecked.
			If (deklar.ha(3) = 3) Or (Not optPojedyncze.Checked And deklar.ha(3) = 6) Then  
				jest = jest - 2
			ElseIf deklar.ha(3) = 11 Then 
				jest = jest - 1
			ElseIf (deklar.ha(3) = 9) Or (Not optPojedyncze.Checked And deklar.ha(3) = 12) Then 
				jest = jest + 2
			ElseIf deklar.ha(3) = 5 Then 
				jest = jest + 1
			End If
		ElseIf deklar.x(1) >= 270 And deklar.x(1) < 300 Then 
			' This mirrors the 90 to 120 sector chain, with ha(8) positive and ha(2) negative.
			If (deklar.ha(8) = 10) Or (optTradycyjne.Checked And deklar.ha(8) = 11) Then 
				jest = jest + 2
			ElseIf deklar.ha(8) = 7 Then 
				jest = jest + 1
			ElseIf deklar.ha(8) = 4 Or (optTradycyjne.Checked And deklar.ha(8) = 5) Then 
				jest = jest - 2
			ElseIf deklar.ha(8) = 1 Then 
				jest = jest - 1
			End If
			If deklar.ha(2) = 4 Then 
				jest = jest - 2
			ElseIf deklar.ha(2) = 2 Then 
				jest = jest - 1
			ElseIf deklar.ha(2) = 10 Then 
				jest = jest + 2
			ElseIf deklar.ha(2) = 8 Then 
				jest = jest + 1
			End If
		ElseIf deklar.x(1) >= 300 And deklar.x(1) < 330 Then 
			' optTradycyjne switches between ha(9) and ha(8). The positive and negative sectors
			' are the reverse of those in the 120 to 150 branch.
			If (Not optTradycyjne.Checked And deklar.ha(9) = 11) Then 
				jest = jest + 2
			ElseIf optTradycyjne.Checked And deklar.ha(8) = 11 Then 
				jest = jest + 2
			ElseIf (Not optTradycyjne.Checked And deklar.ha(9) = 8) Then 
				jest = jest + 1
			ElseIf optTradycyjne.Checked And deklar.ha(8) = 7 Then 
				jest = jest + 1
			ElseIf (Not optTradycyjne.Checked And deklar.ha(9) = 5) Then 
				jest = jest - 2
			ElseIf optTradycyjne.Checked And deklar.ha(8) = 5 Then 
				jest = jest - 2
			ElseIf (Not optTradycyjne.Checked And deklar.ha(9) = 2) Then 
				jest = jest - 1
			ElseIf optTradycyjne.Checked And deklar.ha(8) = 1 Then 
				jest = jest - 1
			End If
			' ha(1) has no option-dependent alternative, the same as s(1) in the band pass.
			If deklar.ha(1) = 5 Then 
				jest = jest - 2
			ElseIf deklar.ha(1) = 1 Then 
				jest = jest - 1
			ElseIf deklar.ha(1) = 11 Then 
				jest = jest + 2
			ElseIf deklar.ha(1) = 7 Then 
				jest = jest + 1
			End If
		ElseIf deklar.x(1) >= 330 Then 
			' This mirrors the 150 to 180 sector chain, with ha(10)/ha(7) positive and ha(3)/ha(6)
			' negative.
			If (Not optTradycyjne.Checked And deklar.ha(10) = 12) Then 
				jest = jest + 2
			ElseIf optTradycyjne.Checked And deklar.ha(7) = 12 Then 
				jest = jest + 2
			ElseIf (Not optTradycyjne.Checked And deklar.ha(10) = 4) Then 
				jest = jest + 1
			ElseIf optTradycyjne.Checked And deklar.ha(7) = 4 Then 
				jest = jest + 1
			ElseIf (Not optTradycyjne.Checked And deklar.ha(10) = 6) Then 
				jest = jest - 2
			ElseIf optTradycyjne.Checked And deklar.ha(7) = 6 Then 
				jest = jest - 2
			ElseIf (Not optTradycyjne.Checked And deklar.ha(10) = 10) Then 
				jest = jest - 1 
			ElseIf optTradycyjne.Checked And deklar.ha(7) = 10 Then 
				jest = jest - 1
			End If
			' This is the final step. After it, jest holds the combined band and sector score for
			' this band of deklar.x(1).
			If (Not optPojedyncze.Checked And ((deklar.ha(3) = 3) Or (deklar.ha(3) = 6))) Then 
				jest = jest - 2
			ElseIf optPojedyncze.Checked And deklar.ha(6) = 6 Then 
				jest = jest - 2
			ElseIf (Not optPojedyncze.Checked And deklar.ha(3) = 11) Then 
				jest = jest - 1
			ElseIf (Not optPojedyncze.Checked And ((deklar.ha(3) = 9) Or (deklar.ha(3) = 12))) Then 
				jest = jest + 2
			ElseIf optPojedyncze.Checked And deklar.ha(6) = 12 Then 
				jest = jest + 2
			ElseIf (Not optPojedyncze.Checked And deklar.ha(3) = 5) Then 
				jest = jest + 1
			End If
		End If
	End Sub
End Class

' Computes a planet's position into slot ipoz of shared arrays and picks a drawing colour.
' WczytWspPlanet calls wwp twice, the second time with elp = 1 and the time moved back by tau,
' then calls nutacja and epsylon and converts the shared results to degrees. With Deklar.helio it
' keeps heliocentric values; otherwise it adds corrected geocentric and equatorial coordinates.
Option Strict Off
Option Explicit On
Partial Module Proced
	
	Sub WczytWspPlanet(ByVal ipoz As Byte)
		Dim popr1 As Short
		Dim popr2 As Short
		Dim omega As Double
		Dim eps1 As Double
		Dim e As Double
		Dim kappa As Double
		Dim zet As Double
		Dim deltal As Double
		Dim deltab As Double
		Dim alfa1 As Double
		Dim delta1 As Double
        elp = 0
        v1 = jd - 2451545 - fal * (popr1 + j + popr2)
        wwp(ipoz)
        elp = 1
        ' tau grows with delta at 0.0057755183 per unit, and the second wwp pass runs at the time
        ' moved back by it; tau and v1 are then recomputed from delta after that pass.
        tau = 0.0057755183 * delta
        v1 = jd - 2451545 - tau
        wwp(ipoz)
        tau = 0.0057755183 * delta
        v1 = jd - 2451545 - tau
        ' tn counts Julian centuries from JD 2451545 and drives the polynomials below.
        tn = v1 / 36525
        nutacja()
        epsylon()
        z(ipoz) = lpl / q
        ' Dividing by q gives degrees, and this wraps them into 0 to 360, e.g. -10 becomes -10 -
        ' 360*(-1) = 350.
        z(ipoz) = z(ipoz) - 360 * Int(z(ipoz) / 360)
        qa(ipoz) = bpl / q
        R(ipoz) = rpl
        If Deklar.helio Then
            s(ipoz) = z(ipoz)
            Exit Sub
        Else
            ' Under Option Strict Off a True comparison becomes -1, so pi is added when x1 < 0: x1
            ' = -1, y1 = 1 gives -pi/4 + pi = 3pi/4.
            lambda = Math.Atan(y1 / x1) - pi * (x1 < 0)
            lambda = lambda - pi2 * (lambda < 0)
            beta = Math.Atan(z1 / Math.Sqrt(x1 * x1 + y1 * y1))
            e = 0.016708617 - 0.000042037 * tn - 0.0000001236 * Math.Pow(tn, 2) + 0.00000000004 * Math.Pow(tn, 3)
            omega = 102.937348 + 1.7195269 * tn + 0.00045962 * Math.Pow(tn, 2) + 0.000000499 * Math.Pow(tn, 3)
            kappa = 20.49552
            zet = lzet + pi
            ' Terms are in arcseconds; dividing by 3600 and multiplying by q turns them into
            ' radians before they are added.
            deltal = -kappa * Math.Cos(zet - lambda) + e * kappa * Math.Cos(omega * q - lambda)
            deltal = deltal / Math.Cos(beta) / 3600 * q
            deltab = -kappa * Math.Sin(beta) * (Math.Sin(zet - lambda) - e * Math.Sin(omega * q - lambda))
            deltab = deltab / 3600 * q
            lambda = lambda + deltal
            beta = beta + deltab
            ' A second small arcsecond shift depends on the angle eps1 taken from the longitude in
            ' z and on tn.
            eps1 = z(ipoz) - 1.397 * tn - 0.00031 * Math.Pow(tn, 2)
            deltal = -0.09033 + 0.03916 * (Math.Cos(eps1 * q) + Math.Sin(eps1 * q)) * Math.Tan(bpl)
            deltab = 0.03916 * (Math.Cos(eps1 * q) - Math.Sin(eps1 * q))
            deltal = deltal / 3600 * q
            deltab = deltab / 3600 * q
            lambda = lambda + deltal
            beta = beta + deltab
            lambda = lambda + dksi / 3600 * q
            s(ipoz) = lambda / q
            s(ipoz) = s(ipoz) - 360 * Int(s(ipoz) / 360)
            va(ipoz) = beta / q
            ' The tangent ratio gives right ascension, its quadrant fixed by the sign of
            ' cos(lambda) and then wrapped positive.
            alfa1 = Math.Atan((Math.Sin(lambda) * Math.Cos(eps) - Math.Tan(beta) * Math.Sin(eps)) / Math.Cos(lambda))
            alfa1 = alfa1 - pi * (Math.Cos(lambda) < 0)
            alfa1 = alfa1 - pi2 * (alfa1 < 0)
            delta1 = Math.Sin(beta) * Math.Cos(eps) + Math.Cos(beta) * Math.Sin(eps) * Math.Sin(lambda)
            ' Arcsine written as atan(x/sqrt(1-x*x)).
            delta1 = Math.Atan(delta1 / Math.Sqrt(1 - delta1 * delta1))
            rek(ipoz) = alfa1 / q
            ygrek(ipoz) = delta1 / q
        End If
	End Sub
	
	''' <summary>
	''' barwa is set only for listed pairs of dwed(par) and par, e.g. dwed(1) = 1 gives red, dwed(7)
	''' = 1 blue; other pairs leave it unchanged.
	''' </summary>
	Sub wedColor(ByVal par As Short)
		If dwed(par) = 1 Then
			If par = 1 Then
				barwa = System.Drawing.Color.Red
			ElseIf par = 7 Then 
				barwa = System.Drawing.Color.Blue
			End If
		ElseIf dwed(par) = 2 Then 
			If par = 2 Then
				barwa = System.Drawing.Color.Red
			End If
		ElseIf dwed(par) = 3 Then 
			If par = 8 Then
				barwa = System.Drawing.Color.Red
			ElseIf par = 9 Then 
				barwa = System.Drawing.Color.Blue
			End If
		ElseIf dwed(par) = 4 Then 
			If par = 6 Then
				barwa = System.Drawing.Color.Red
			ElseIf par = 5 Then 
				barwa = System.Drawing.Color.Blue
			End If
		ElseIf dwed(par) = 6 Then 
			If par = 3 Then
				barwa = System.Drawing.Color.Red
			ElseIf par = 4 Then 
				barwa = System.Drawing.Color.Blue
			End If
		ElseIf dwed(par) = 7 Then 
			If par = 7 Then
				barwa = System.Drawing.Color.Red
			ElseIf par = 1 Then 
				barwa = System.Drawing.Color.Blue
			End If
		ElseIf dwed(par) = 8 Then 
			If par = 2 Then
				barwa = System.Drawing.Color.Blue
			End If
		ElseIf dwed(par) = 9 Then 
			If par = 9 Then
				barwa = System.Drawing.Color.Red
			ElseIf par = 8 Then 
				barwa = System.Drawing.Color.Blue
			End If
		ElseIf dwed(par) = 10 Then 
			If par = 5 Then
				barwa = System.Drawing.Color.Red
			ElseIf par = 6 Then 
				barwa = System.Drawing.Color.Blue
			End If
		ElseIf dwed(par) = 12 Then 
			If par = 4 Then
				barwa = System.Drawing.Color.Red
			ElseIf par = 3 Then 
				barwa = System.Drawing.Color.Blue
			End If
		End If
	End Sub
End Module

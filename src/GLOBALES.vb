''' <summary>
''' Solves a simple circular curve: each A-numbered function takes two known elements among radius,
''' deflection angle, tangent length, curve length, chord and external distance and returns another.
''' Angles come in as D.MMSS numbers that PASAR turns into radians, and angle results go out through
''' radianess as D.MMSS strings. Where no closed form exists, A4, A9, A13 and A17 run Newton's
''' method with a 0.0001 residual tolerance and give -10000 after 200 steps. The third parameter of
''' each A function is overwritten before it is read, so only the first two arguments matter.
''' solo_numeros is a key filter for numeric text boxes.
''' </summary>
Module GLOBALES

    Dim segundos_por_grado As Integer = 3600
    Dim grados_en_pi As Integer = 180
    Dim segundos_por_minuto As Integer = 60
    ''' <summary>
    ''' pi comes from 4*atan(1), since atan(1) = pi/4; PASAR and radianess share it and the
    ''' conversion constants above.
    ''' </summary>
    Dim pi As Double = 4 * Math.Atan(1.0#)

    ''' <summary>
    ''' KeyPress filter: digits, control keys such as Backspace, and punctuation such as the decimal
    ''' point or a minus sign pass through; any other key is marked handled so the control drops it.
    ''' </summary>
    Public Sub solo_numeros(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False
        Else
            If Char.IsControl(e.KeyChar) Then
                e.Handled = False
            Else
                If Char.IsPunctuation(e.KeyChar) Then
                    e.Handled = False
                Else
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tangent length T = R*tan(Delta/2); R = 100 with DELTA 90.0000 gives 100.
    ''' </summary>
    Public Function A0(ByVal RADIO, ByVal DELTA, ByVal TANG)
        DELTA = PASAR(DELTA, DELTA)
        TANG = RADIO * Math.Tan(0.5 * DELTA)
        Return TANG
    End Function

    ''' <summary>
    ''' Curve length L = R*Delta with Delta in radians; R = 100 with 90.0000 gives about 157.08.
    ''' </summary>
    Public Function A1(ByVal RADIO, ByVal DELTA, ByVal LCUR)
        DELTA = PASAR(DELTA, DELTA)
        LCUR = DELTA * RADIO
        Return LCUR
    End Function

    ''' <summary>
    ''' Radius from angle and chord, inverting chord = 2R*sin(Delta/2).
    ''' </summary>
    Public Function A10(ByVal DELTA, ByVal LARC, ByVal RADIO)
        DELTA = PASAR(DELTA, DELTA)
        RADIO = LARC / (2 * Math.Sin(DELTA * 0.5))
        Return RADIO
    End Function

    ''' <summary>
    ''' atan(C/sqrt(4R^2-C^2)) is the arcsine of C/(2R), so a chord longer than the diameter makes
    ''' the square root NaN.
    ''' </summary>
    Public Function A11(ByVal RADIO, ByVal LARC, ByVal DELTA)
        Dim DELTA1 As Double
        Dim TEMP As Double
        TEMP = Math.Sqrt(4 * RADIO * RADIO - LARC * LARC)
        DELTA1 = 2 * Math.Atan(LARC / TEMP)
        DELTA1 = radianess(DELTA1, DELTA)
        Return DELTA1
    End Function

    ''' <summary>
    ''' Since chord/tangent = 2*cos(Delta/2), this arctangent equals the arccosine of C/(2T).
    ''' </summary>
    Public Function A12(ByVal TANG, ByVal LARC, ByVal DELTA)
        Dim TEMP As Double
        TEMP = Math.Sqrt(4 * TANG * TANG - LARC * LARC)
        DELTA = 2 * Math.Atan(TEMP / LARC)
        DELTA = radianess(DELTA, DELTA)
        Return DELTA
    End Function

    Public Function A13(ByVal LCUR, ByVal LARC, ByVal DELTA)
        Dim DELTAACTUAL As Double
        DELTAACTUAL = pi
        Dim FUNCTION1 As Double, DELTAAPROX As Double, FPRIMA As Double, TOLER As Double
        Dim icount As Double
        TOLER = 0.0001
        icount = 0
        ' Newton's method on Delta*chord - 2*L*sin(Delta/2) = 0, starting at pi.
        Do
            FUNCTION1 = DELTAACTUAL * LARC - 2 * LCUR * Math.Sin(0.5 * DELTAACTUAL)
            FPRIMA = LARC - LCUR * Math.Cos(0.5 * DELTAACTUAL)
            DELTAAPROX = DELTAACTUAL - FUNCTION1 / FPRIMA
            ' The loop test uses the residual from before this update, so the angle kept is one
            ' Newton step past the one that met the tolerance.
            DELTAACTUAL = DELTAAPROX
            icount = icount + 1
            ' After 200 steps the user is warned and -10000 is returned as a number instead of a
            ' D.MMSS string.
            If icount = 200 Then
                MsgBox("Revise los datos para calcular", MsgBoxStyle.Critical, "Error")
                DELTA = -10000
                Return DELTA
            End If
        Loop Until System.Math.Abs(FUNCTION1) <= TOLER
        DELTA = DELTAACTUAL
        DELTA = radianess(DELTA, DELTA)
        Return DELTA
    End Function

    ''' <summary>
    ''' Radius from external and angle, inverting E = R*(sec(Delta/2) - 1).
    ''' </summary>
    Public Function A14(ByVal EXT, ByVal DELTA, ByVal RADIO)
        DELTA = PASAR(DELTA, DELTA)
        Dim TEMP As Double
        TEMP = 1 / Math.Cos(0.5 * DELTA)
        RADIO = EXT / (TEMP - 1)
        Return RADIO
    End Function

    ''' <summary>
    ''' The vertex lies R + E from the center, so (R+E)^2 = R^2 + T^2; R = 100 and E = 5 give
    ''' sqrt(25 + 1000), about 32.02.
    ''' </summary>
    Public Function A15(ByVal RADIO, ByVal EXT, ByVal TANG)
        TANG = Math.Sqrt(EXT * EXT + 2 * EXT * RADIO)
        Return TANG
    End Function

    ''' <summary>
    ''' A15 solved for R; an external of zero divides by zero.
    ''' </summary>
    Public Function A16(ByVal TANG, ByVal EXT, ByVal RADIO)
        RADIO = (TANG * TANG - EXT * EXT) / (2 * EXT)
        Return RADIO
    End Function

    Public Function A17(ByVal EXT, ByVal LCUR, ByVal DELTA)
        Dim DELTAACTUAL As Double
        DELTAACTUAL = 2 * Math.Atan(1.0#)
        Dim T As Double, TOLER As Double, FUNCTION1 As Double, FPRIMA As Double, DELTAAPROX As Double
        Dim ICOUNT As Double, CVAR As Double

        ' Putting R = L/Delta into E = R*(sec(Delta/2) - 1) gives 1 + (E/L)*Delta - sec(Delta/2) =
        ' 0, solved from pi/2; FPRIMA is its derivative, using d/dx sec(x/2) =
        ' 0.5*sin(x/2)/cos^2(x/2).
        T = EXT / LCUR
        TOLER = 0.0001
        ICOUNT = 0
        Do

            CVAR = Math.Cos(0.5 * DELTAACTUAL)

            FUNCTION1 = 1 + T * DELTAACTUAL - 1 / CVAR
            FPRIMA = T - 0.5 * Math.Sin(0.5 * DELTAACTUAL) / (CVAR * CVAR)
            DELTAAPROX = DELTAACTUAL - FUNCTION1 / FPRIMA
            DELTAACTUAL = DELTAAPROX
            ICOUNT = ICOUNT + 1
            If ICOUNT = 200 Then
                DELTA = -10000
                MsgBox("Revise los datos para calcular", MsgBoxStyle.Critical, "Error")
                Return DELTA
            End If
        Loop Until System.Math.Abs(FUNCTION1) <= TOLER
        DELTA = DELTAACTUAL
        DELTA = radianess(DELTA, DELTA)
        Return DELTA
    End Function

    Public Function A18(ByVal TANG, ByVal LCUR, ByVal DELTA)
        Dim PI As Double, DELTAAP As Double, TOLER As Double, ICOUNT As Double
        Dim FUNCTION1 As Double, FPRIMA As Double, yi As Double, PI1 As Double
        Dim T As Double
        PI = 5 * Math.Atan(1.0#)
        PI1 = 4 * Math.Atan(1.0#)
        Pi = 0
        TOLER = 0.0001
        ICOUNT = 0
        T = Math.Tan(Pi * 0.5)
        FUNCTION1 = Pi - yi
        FPRIMA = 1 - 0.5 * (1 + yi * yi)
        DELTAAP = Pi - FUNCTION1 / FPRIMA
        Pi = DELTAAP
        ICOUNT += 1
        If ICOUNT = 200 Then
        End If
        DELTA = -10000
        Return DELTA
    End Function

    ''' <summary>
    ''' Chord = 2R*sin(Delta/2); R = 100 with 90.0000 gives about 141.42.
    ''' </summary>
    Public Function A2(ByVal RADIO, ByVal DELTA, ByVal LARC)
        DELTA = PASAR(DELTA, DELTA)
        LARC = 2 * RADIO * Math.Sin(0.5 * DELTA)
        Return LARC
    End Function

    ''' <summary>
    ''' External E = R*(sec(Delta/2) - 1).
    ''' </summary>
    Public Function A3(ByVal RADIO, ByVal DELTA, ByVal EXT)
        DELTA = PASAR(DELTA, DELTA)
        Dim temp As Double
        temp = Math.Cos(0.5 * DELTA)
        EXT = RADIO * (1 / temp - 1)
        Return EXT
    End Function

    Public Function A4(ByVal EXT, ByVal LARC, ByVal DELTA)
        Dim DELTAAPROX As Double, TOLER As Double
        Dim DELTAACTUAL As Double
        DELTAACTUAL = pi
        Dim FUNCTION1 As Double, FPRIMA As Double, ICOUNT As Double, T As Double
        TOLER = 0.0001
        ICOUNT = 0
        ' Eliminating R from E = R*(sec(Delta/2) - 1) and chord = 2R*sin(Delta/2) leaves
        ' (E/C)*sin(Delta) + cos(Delta/2) - 1 = 0, solved by Newton from pi; unlike A13 and A17,
        ' no message is shown at the 200-step limit.
        T = EXT / LARC
        Do
            FUNCTION1 = T * Math.Sin(DELTAACTUAL) + Math.Cos(0.5 * DELTAACTUAL) - 1
            FPRIMA = T * Math.Cos(DELTAACTUAL) - 0.5 * Math.Sin(0.5 * DELTAACTUAL)
            DELTAAPROX = DELTAACTUAL - FUNCTION1 / FPRIMA
            DELTAACTUAL = DELTAAPROX
            ICOUNT += 1
            If ICOUNT = 200 Then
                DELTA = -10000
                Return DELTA
            End If
        Loop Until System.Math.Abs(FUNCTION1) <= TOLER
        DELTA = DELTAACTUAL
        DELTA = radianess(DELTA, DELTA)
        Return DELTA
    End Function

    ''' <summary>
    ''' Radius R = T/tan(Delta/2).
    ''' </summary>
    Public Function A5(ByVal TANG, ByVal DELTA, ByVal RADIO)
        DELTA = PASAR(DELTA, DELTA)
        RADIO = TANG / Math.Tan(DELTA * 0.5)
        Return RADIO
    End Function

    ''' <summary>
    ''' Angle from radius and tangent; R = T gives 2*atan(1) = pi/2, a 90 degree curve.
    ''' </summary>
    Public Function A6(ByVal RADIO, ByVal TANG, ByVal DELTA)
        DELTA = 2 * Math.Atan(TANG / RADIO)
        DELTA = radianess(DELTA, DELTA)
        Return DELTA
    End Function

    ''' <summary>
    ''' Radius R = L/Delta; a zero angle divides by zero.
    ''' </summary>
    Public Function A7(ByVal DELTA, ByVal LCUR, ByVal RADIO)
        DELTA = PASAR(DELTA, DELTA)
        RADIO = LCUR / DELTA
        Return RADIO
    End Function

    ''' <summary>
    ''' Delta = L/R in radians, then formatted.
    ''' </summary>
    Public Function A8(ByVal RADIO, ByVal LCUR, ByVal DELTA)
        DELTA = LCUR / RADIO
        DELTA = radianess(DELTA, DELTA)
        Return DELTA
    End Function

    Public Function A9(ByVal TANG, ByVal LCUR, ByVal DELTA)
        Dim DELTAACTUAL As Double, DELTAAPROX As Double, TOLER As Double, FUNCTION1 As Double, FPRIMA As Double
        Dim ICOUNT As Double, W As Double
        DELTAACTUAL = 2 * Math.Atan(1.0#)
        TOLER = 0.0001
        ICOUNT = 0
        Do
            ' Removing R from T = R*tan(Delta/2) and L = R*Delta gives Delta*T - L*tan(Delta/2) =
            ' 0, solved from pi/2; FPRIMA uses d/dx tan(x/2) = (1 + tan^2(x/2))/2.
            W = Math.Tan(0.5 * DELTAACTUAL)
            FUNCTION1 = DELTAACTUAL * TANG - LCUR * W
            FPRIMA = TANG - 0.5 * LCUR * (1 + W * W)
            DELTAAPROX = DELTAACTUAL - FUNCTION1 / FPRIMA
            DELTAACTUAL = DELTAAPROX
            ICOUNT += 1
            If ICOUNT = 200 Then
                DELTA = -10000
                Return DELTA
            End If
        Loop Until System.Math.Abs(FUNCTION1) <= TOLER
        DELTA = DELTAACTUAL
        DELTA = radianess(DELTA, DELTA)
        Return DELTA
    End Function

    ''' <summary>
    ''' Parses a D.MMSS value into radians. It is first written with four decimals, so 30.153
    ''' becomes "30.1530": the last two characters are seconds, the two before them minutes, and
    ''' everything before the separator degrees. "30.1530" gives 30*3600 + 15*60 + 30 = 108930
    ''' arcseconds, which is 30.2583 degrees or 0.5281 rad. The FR value passed in is ignored.
    ''' </summary>
    Public Function PASAR(ByVal GRADOS As String, ByVal FR As Double)

        Dim GRADO As String
        Dim s1 As String, MINUTO As String
        Dim LON As Double, LON1 As Double, LON2 As Double
        ' Four fixed decimals make the offsets below hold: Left keeps all but the last five
        ' characters (separator plus MMSS), Mid starts at the fourth character from the end for
        ' minutes, and Right takes the seconds.
        s1 = Format(CDbl(GRADOS), "0.0000")
        LON = Len(s1)
        LON1 = LON - 5
        LON2 = LON - 3
        GRADO = Left(s1, LON1)
        MINUTO = Mid(s1, LON2, 2)
        Dim SEGUNDO As String
        SEGUNDO = Right(s1, 2)
        FR = segundos_por_grado * Val(GRADO) + segundos_por_minuto * Val(MINUTO) + Val(SEGUNDO)

        ' Dividing by 3600 gives decimal degrees, and pi/180 turns them into radians.
        FR = FR / segundos_por_grado
        FR = FR * (pi / grados_en_pi)
        Return FR
    End Function

    ''' <summary>
    ''' Turns radians into a D.MMSS string, the inverse of PASAR; drad only receives the result. For
    ''' 0.5281 rad, a is about 108928.44 arcseconds, c = 30, b is about 928.44, d = 15 and e is
    ''' about 28.44, giving "30.1528".
    ''' </summary>
    Public Function radianess(ByVal valor1, ByVal drad)

        Dim segundos_por_radian As Double
        ' 648000 is the arcseconds in 180 degrees, so this is about 206264.8 arcseconds per
        ' radian.
        segundos_por_radian = 648000 / pi
        Dim a, b, e As Double, c, d As Integer
        a = valor1 * segundos_por_radian
        Dim GRADO, MINUTO, SEGUNDO As String

        c = Int(a / segundos_por_grado)

        b = a - c * segundos_por_grado

        d = Int(b / segundos_por_minuto)

        e = b - d * segundos_por_minuto

        GRADO = Str(c)

        MINUTO = Str(d)

        ' Seconds are truncated, not rounded, so 28.44 becomes 28.
        e = Int(e)

        SEGUNDO = Str(e)

        ' Str puts a leading space before a non-negative number, which each Mid skips; values
        ' under 10 get a zero pad so minutes and seconds fill two characters.
        If c < 10 Then
            GRADO = "0" & Mid(GRADO, 2, 1)
        Else
            GRADO = Mid(GRADO, 2, Len(GRADO) - 1)
        End If

        If d < 10 Then
            MINUTO = "0" & Mid(MINUTO, 2, 1)
        Else
            MINUTO = Mid(MINUTO, 2, 2)
        End If
        If e < 10 Then
            SEGUNDO = "0" & Mid(SEGUNDO, 2, 1)
        Else
            SEGUNDO = Mid(SEGUNDO, 2, 2)
        End If

        drad = GRADO & "." & MINUTO & SEGUNDO
        Return drad
    End Function

End Module

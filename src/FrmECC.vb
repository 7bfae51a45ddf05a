''' <summary>
''' Fills six related values from any two the user types in. Each box's Validated handler parses its
''' text with Val and stores the first nonzero value in VAR1. On a later entry, the handler takes
''' the first other non-empty box, in ascending order, as its partner and calls A-numbered
''' functions. Those calls first settle TextBox1 and TextBox3, then fill the rest from that pair: A0
''' into TextBox2, A1 into TextBox4, A2 into TextBox5 and A3 into TextBox6. BLOQUEAR then locks
''' every box until Button1 runs limpiar, which clears and unlocks them and resets VAR1 and VAR2.
''' </summary>
Public Class FrmECC
    ''' <summary>
    ''' VAR1 keeps the first value entered and VAR2 the second. VAR1 = 0 means no value has been
    ''' taken yet.
    ''' </summary>
    Dim VAR1 As Double = 0
    Dim VAR2 As Double = 0
    ''' <summary>
    ''' Each of these six fields takes the Val of its own box when that box is validated. It is also
    ''' passed as the third argument of the call whose result is written into that same box, as with
    ''' A1(..., locurva) for TextBox4. limpiar does not reset them, so each keeps its last value
    ''' until its box is validated again.
    ''' </summary>
    Dim radio As Double
    Dim tang As Double
    ''' <summary>
    ''' delta is a String while its neighbours are Doubles, so the Double from Val is stored in its
    ''' text form and passed that way to the calls that fill TextBox3.
    ''' </summary>
    Dim delta As String
    Dim locurva As Double
    Dim locuerda As Double
    Dim external As Double

    Private Sub FrmECC_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Every way of closing the form passes through this prompt; answering Yes runs End, which
        ' stops the whole program rather than just this form.
        If MsgBox("Esta seguro que desea salir", MsgBoxStyle.YesNo, "Advertencia") = vbYes Then
            End
        Else
            ' Any answer other than Yes cancels the close, so the form and its entries stay as
            ' they were.
            e.Cancel = True
        End If
    End Sub
    Private Sub FrmECC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
    ''' <summary>
    ''' Returns the form to its start state. Button1 calls it, and so do the rejected pairs in the
    ''' TextBox4 and TextBox5 handlers, so afterwards the next validated entry is again treated as
    ''' the first value.
    ''' </summary>
    Sub limpiar()
        ' Setting Text from code raises no Validated event, so emptying the boxes here does not
        ' re-enter the handlers below.
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        ' Re-enabling undoes BLOQUEAR; without this the cleared boxes could not take focus or
        ' input again.
        TextBox1.Enabled = True
        TextBox2.Enabled = True
        TextBox3.Enabled = True
        TextBox4.Enabled = True
        TextBox5.Enabled = True
        TextBox6.Enabled = True
        ' Zero is the "no first value yet" marker tested by every Validated handler, so this reset
        ' is what makes the next entry become VAR1.
        VAR1 = 0
        VAR2 = 0
    End Sub

    ''' <summary>
    ''' All six boxes send their key events through the same solo_numeros call, so any filtering it
    ''' does applies equally to every input.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        solo_numeros(e)
    End Sub

    Private Sub TextBox2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        solo_numeros(e)
    End Sub

    Private Sub TextBox3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        solo_numeros(e)
    End Sub

    Private Sub TextBox4_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        solo_numeros(e)
    End Sub

    Private Sub TextBox5_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox5.KeyPress
        solo_numeros(e)
    End Sub

    Private Sub TextBox6_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox6.KeyPress
        solo_numeros(e)
    End Sub

    ''' <summary>
    ''' End stops the program at once from this button, with no question asked first.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        End
    End Sub

    ''' <summary>
    ''' The only path back to editable boxes once BLOQUEAR has run.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        limpiar()
    End Sub

    '///////////////
    'ECC VALIDAR 
    '//////////////
    Private Sub TextBox1_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.Validated
        ' Leaving the box empty changes nothing: radio, VAR1 and VAR2 keep their values.
        If TextBox1.Text = "" Then
            Exit Sub
        Else
            ' Val reads the leading number with a period as the decimal point and ignores what
            ' follows, so "12.5" gives 12.5 and "7x" gives 7.
            radio = Val(TextBox1.Text)
            ' Because 0 is the marker, a typed 0 never becomes VAR1. For example, entering 0 here
            ' and then 5 in TextBox2 makes 5 the first value. A third entry then pairs with this
            ' box, since its text "0" is not empty.
            If VAR1 = 0 Then
                VAR1 = radio
            Else
                ' This branch also runs when the user returns to this same box after it was the
                ' first entry; all other boxes are then empty and the chain below exits with
                ' nothing filled.
                VAR2 = radio
                ' The partner is chosen in the fixed order TextBox2, TextBox3, TextBox4, TextBox5,
                ' TextBox6. After BLOQUEAR only a fresh or cleared form reaches here, so normally
                ' exactly one of them holds text.
                If TextBox2.Text = "" Then
                    If TextBox3.Text = "" Then
                        If TextBox4.Text = "" Then
                            If TextBox5.Text = "" Then
                                If TextBox6.Text = "" Then
                                    Exit Sub
                                Else
                                    ' TextBox2 is filled first and then read back by the next
                                    ' call, so its three-decimal rounding carries into TextBox3.
                                    ' For example, 12.34567 formats as "12.346" and Val then reads
                                    ' 12.346.
                                    TextBox2.Text = Format(A15(Val(TextBox1.Text), Val(TextBox6.Text), tang), "###0.000")
                                    ' Unlike the other boxes, TextBox3 receives the returned value
                                    ' directly, without the "###0.000" Format.
                                    TextBox3.Text = A6(Val(TextBox1.Text), Val(TextBox2.Text), delta)
                                    TextBox4.Text = Format(A1(Val(TextBox1.Text), Val(TextBox3.Text), locurva), "###0.000")
                                    TextBox5.Text = Format(A2(Val(TextBox1.Text), Val(TextBox3.Text), locuerda), "###0.000")
                                    ' All six boxes are now filled, so they are locked to keep
                                    ' this result until limpiar.
                                    BLOQUEAR()
                                End If
                            Else
                                ' With TextBox5 as partner, TextBox3 comes from A11 on TextBox1
                                ' and TextBox5, and the other three follow from TextBox1 and
                                ' TextBox3.
                                TextBox3.Text = A11(Val(TextBox1.Text), Val(TextBox5.Text), delta)
                                TextBox2.Text = Format(A0(Val(TextBox1.Text), Val(TextBox3.Text), tang), "###0.000")
                                TextBox4.Text = Format(A1(Val(TextBox1.Text), Val(TextBox3.Text), locurva), "###0.000")
                                TextBox6.Text = Format(A3(Val(TextBox1.Text), Val(TextBox3.Text), external), "###0.000")
                                BLOQUEAR()
                            End If
                        Else
                            ' With TextBox4 as partner, TextBox3 comes from A8; TextBox4 keeps the
                            ' typed value and is not recomputed.
                            TextBox3.Text = A8(Val(TextBox1.Text), Val(TextBox4.Text), delta)
                            TextBox2.Text = Format(A0(Val(TextBox1.Text), Val(TextBox3.Text), tang), "###0.000")
                            TextBox5.Text = Format(A2(Val(TextBox1.Text), Val(TextBox3.Text), locuerda), "###0.000")
                            TextBox6.Text = Format(A3(Val(TextBox1.Text), Val(TextBox3.Text), external), "###0.000")
                            BLOQUEAR()
                        End If
                    Else
                        ' TextBox1 and TextBox3 are both typed, so no intermediate call is needed
                        ' and the four remaining boxes come straight from them.
                        TextBox2.Text = Format(A0(Val(TextBox1.Text), Val(TextBox3.Text), tang), "###0.000")
                        TextBox4.Text = Format(A1(Val(TextBox1.Text), Val(TextBox3.Text), locurva), "###0.000")
                        TextBox5.Text = Format(A2(Val(TextBox1.Text), Val(TextBox3.Text), locuerda), "###0.000")
                        TextBox6.Text = Format(A3(Val(TextBox1.Text), Val(TextBox3.Text), external), "###0.000")
                        BLOQUEAR()
                    End If
                Else

                    ' With TextBox2 as partner, TextBox3 comes from A6; this is the same call the
                    ' TextBox6 routes use after they have produced TextBox2 or TextBox1.
                    TextBox3.Text = A6(Val(TextBox1.Text), Val(TextBox2.Text), delta)
                    TextBox4.Text = Format(A1(Val(TextBox1.Text), Val(TextBox3.Text), locurva), "###0.000")
                    TextBox5.Text = Format(A2(Val(TextBox1.Text), Val(TextBox3.Text), locuerda), "###0.000")
                    TextBox6.Text = Format(A3(Val(TextBox1.Text), Val(TextBox3.Text), external), "###0.000")
                    BLOQUEAR()
                End If
            End If
        End If
    End Sub

    Private Sub TextBox2_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.Validated
        ' Same two-step entry scheme as TextBox1: an empty box is ignored, the first nonzero value
        ' becomes VAR1, and a later one triggers the fill.
        If TextBox2.Text = "" Then
            Exit Sub
        Else
            tang = Val(TextBox2.Text)
            If VAR1 = 0 Then
                VAR1 = tang
            Else
                VAR2 = tang
                ' Partner search order here is TextBox1, TextBox3, TextBox4, TextBox5, TextBox6.
                If TextBox1.Text = "" Then
                    If TextBox3.Text = "" Then
                        If TextBox4.Text = "" Then
                            If TextBox5.Text = "" Then
                                If TextBox6.Text = "" Then
                                    Exit Sub
                                Else
                                    ' TextBox1 comes from A16 on TextBox2 and TextBox6, then
                                    ' TextBox3 from A6, matching the TextBox6 handler's route for
                                    ' the same pair.
                                    TextBox1.Text = Format(A16(Val(TextBox2.Text), Val(TextBox6.Text), radio), "###0.000")
                                    TextBox3.Text = A6(Val(TextBox1.Text), Val(TextBox2.Text), delta)
                                    TextBox4.Text = Format(A1(Val(TextBox1.Text), Val(TextBox3.Text), locurva), "###0.000")
                                    TextBox5.Text = Format(A2(Val(TextBox1.Text), Val(TextBox3.Text), locuerda), "###0.000")
                                    BLOQUEAR()
                                End If
                            Else
                                ' TextBox3 comes from A12 and TextBox1 from A5; the TextBox5
                                ' handler takes the same two calls for this pair.
                                TextBox3.Text = A12(Val(TextBox2.Text), Val(TextBox5.Text), delta)
                                TextBox1.Text = Format(A5(Val(TextBox2.Text), Val(TextBox3.Text), radio), "###0.000")
                                TextBox4.Text = Format(A1(Val(TextBox1.Text), Val(TextBox3.Text), locurva), "###0.000")
                                TextBox6.Text = Format(A3(Val(TextBox1.Text), Val(TextBox3.Text), external), "###0.000")
                                BLOQUEAR()
                            End If
                        Else
                            TextBox3.Text = A9(Val(TextBox2.Text), Val(TextBox4.Text), delta)
                            ' For the TextBox2/TextBox4 pair, this handler derives TextBox1 with
                            ' A5 from TextBox2, whereas the TextBox4 handler uses A7 from
                            ' TextBox4.
                            TextBox1.Text = Format(A5(Val(TextBox2.Text), Val(TextBox3.Text), radio), "###0.000")
                            TextBox5.Text = Format(A2(Val(TextBox1.Text), Val(TextBox3.Text), locuerda), "###0.000")
                            TextBox6.Text = Format(A3(Val(TextBox1.Text), Val(TextBox3.Text), external), "###0.000")
                            BLOQUEAR()
                        End If
                    Else
                        ' TextBox3 is typed here, so TextBox1 comes directly from A5 on TextBox2
                        ' and TextBox3.
                        TextBox1.Text = Format(A5(Val(TextBox2.Text), Val(TextBox3.Text), radio), "###0.000")
                        TextBox4.Text = Format(A1(Val(TextBox1.Text), Val(TextBox3.Text), locurva), "###0.000")
                        TextBox5.Text = Format(A2(Val(TextBox1.Text), Val(TextBox3.Text), locuerda), "###0.000")
                        TextBox6.Text = Format(A3(Val(TextBox1.Text), Val(TextBox3.Text), external), "###0.000")
                        BLOQUEAR()
                    End If
                Else

                    ' TextBox2 is never rewritten on this route; TextBox3 is derived from the
                    ' typed TextBox1 and TextBox2.
                    TextBox3.Text = A6(Val(TextBox1.Text), Val(TextBox2.Text), delta)
                    TextBox4.Text = Format(A1(Val(TextBox1.Text), Val(TextBox3.Text), locurva), "###0.000")
                    TextBox5.Text = Format(A2(Val(TextBox1.Text), Val(TextBox3.Text), locuerda), "###0.000")
                    TextBox6.Text = Format(A3(Val(TextBox1.Text), Val(TextBox3.Text), external), "###0.000")
                    BLOQUEAR()
                End If
            End If
        End If
    End Sub

    Private Sub TextBox3_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.Validated
        ' Same entry scheme as the other boxes; TextBox3 itself is never rewritten by this
        ' handler, so it keeps the user's text rather than a formatted value.
        If TextBox3.Text = "" Then
            Exit Sub
        Else
            ' Val yields a Double that is stored as text in the String field delta.
            delta = Val(TextBox3.Text)
            If VAR1 = 0 Then
                VAR1 = delta
            Else
                VAR2 = delta
                ' Partner search order here is TextBox1, TextBox2, TextBox4, TextBox5, TextBox6.
                If TextBox1.Text = "" Then
                    If TextBox2.Text = "" Then
                        If TextBox4.Text = "" Then
                            If TextBox5.Text = "" Then
                                If TextBox6.Text = "" Then
                                    Exit Sub
                                Else
                                    ' With TextBox6 as partner, TextBox1 comes from A14 with
                                    ' TextBox6 as its first argument, the same call the TextBox5
                                    ' and TextBox6 handlers use.
                                    TextBox1.Text = Format(A14(Val(TextBox6.Text), Val(TextBox3.Text), radio), "###0.000")
                                    TextBox2.Text = Format(A0(Val(TextBox1.Text), Val(TextBox3.Text), tang), "###0.000")
                                    TextBox4.Text = Format(A1(Val(TextBox1.Text), Val(TextBox3.Text), locurva), "###0.000")
                                    TextBox5.Text = Format(A2(Val(TextBox1.Text), Val(TextBox3.Text), locuerda), "###0.000")
                                    BLOQUEAR()
                                End If
                            Else
                                ' With TextBox5 as partner, TextBox1 comes from A10 on TextBox3
                                ' and TextBox5, the same route as in the TextBox5 handler.
                                TextBox1.Text = Format(A10(Val(TextBox3.Text), Val(TextBox5.Text), radio), "###0.000")
                                TextBox2.Text = Format(A0(Val(TextBox1.Text), Val(TextBox3.Text), tang), "###0.000")
                                TextBox4.Text = Format(A1(Val(TextBox1.Text), Val(TextBox3.Text), locurva), "###0.000")
                                TextBox6.Text = Format(A3(Val(TextBox1.Text), Val(TextBox3.Text), external), "###0.000")
                                BLOQUEAR()
                            End If
                        Else
                            ' With TextBox4 as partner, TextBox1 comes from A7, the same call the
                            ' TextBox4 handler uses after it has TextBox3.
                            TextBox1.Text = Format(A7(Val(TextBox3.Text), Val(TextBox4.Text), radio), "###0.000")
                            TextBox2.Text = Format(A0(Val(TextBox1.Text), Val(TextBox3.Text), tang), "###0.000")
                            TextBox5.Text = Format(A2(Val(TextBox1.Text), Val(TextBox3.Text), locuerda), "###0.000")
                            TextBox6.Text = Format(A3(Val(TextBox1.Text), Val(TextBox3.Text), external), "###0.000")
                            BLOQUEAR()
                        End If
                    Else

                        ' With TextBox2 as partner, TextBox1 comes from A5 before the remaining
                        ' three are filled from TextBox1 and TextBox3.
                        TextBox1.Text = Format(A5(Val(TextBox2.Text), Val(TextBox3.Text), radio), "###0.000")
                        TextBox4.Text = Format(A1(Val(TextBox1.Text), Val(TextBox3.Text), locurva), "###0.000")
                        TextBox5.Text = Format(A2(Val(TextBox1.Text), Val(TextBox3.Text), locuerda), "###0.000")
                        TextBox6.Text = Format(A3(Val(TextBox1.Text), Val(TextBox3.Text), external), "###0.000")
                        BLOQUEAR()
                    End If
                Else
                    ' TextBox1 is already present, so only TextBox2, TextBox4, TextBox5 and
                    ' TextBox6 are computed.
                    TextBox2.Text = Format(A0(Val(TextBox1.Text), Val(TextBox3.Text), tang), "###0.000")
                    TextBox4.Text = Format(A1(Val(TextBox1.Text), Val(TextBox3.Text), locurva), "###0.000")
                    TextBox5.Text = Format(A2(Val(TextBox1.Text), Val(TextBox3.Text), locuerda), "###0.000")
                    TextBox6.Text = Format(A3(Val(TextBox1.Text), Val(TextBox3.Text), external), "###0.000")
                    BLOQUEAR()
                End If
            End If
        End If
    End Sub

    Private Sub TextBox4_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.Validated
        ' Same entry scheme; the first nonzero value typed into any box is the one compared
        ' against in the TextBox5 partner check below.
        If TextBox4.Text = "" Then
            Exit Sub
        Else
            locurva = Val(TextBox4.Text)
            If VAR1 = 0 Then
                VAR1 = locurva

            Else
                VAR2 = locurva
                ' Partner search order here is TextBox1, TextBox2, TextBox3, TextBox5, TextBox6.
                If TextBox1.Text = "" Then
                    If TextBox2.Text = "" Then
                        If TextBox3.Text = "" Then
                            If TextBox5.Text = "" Then
                                If TextBox6.Text = "" Then
                                    Exit Sub
                                Else

                                    ' TextBox3 comes from A17 on TextBox6 and TextBox4, then
                                    ' TextBox1 from A7; the TextBox6 handler takes TextBox1 from
                                    ' A14 for this same pair.
                                    TextBox3.Text = A17(Val(TextBox6.Text), Val(TextBox4.Text), delta)
                                    TextBox1.Text = Format(A7(Val(TextBox3.Text), Val(TextBox4.Text), radio), "###0.000")
                                    TextBox2.Text = Format(A0(Val(TextBox1.Text), Val(TextBox3.Text), tang), "###0.000")
                                    TextBox5.Text = Format(A2(Val(TextBox1.Text), Val(TextBox3.Text), locuerda), "###0.000")
                                    BLOQUEAR()
                                End If
                            Else
                                ' Arc length and chord alone: VAR1 holds the chord entered first
                                ' and VAR2 the arc. An arc shorter than its chord is rejected and
                                ' the form is cleared. Equal values pass.
                                If VAR2 < VAR1 Then
                                    MsgBox("Revise los datos", MsgBoxStyle.Critical, "Error")
                                    limpiar()
                                    Exit Sub
                                Else
                                    ' Accepted pair, for example 10 in TextBox5 first and then 12
                                    ' here: VAR2 = 12 is not below VAR1 = 10, so TextBox3 is
                                    ' computed from A13.
                                    TextBox3.Text = A13(Val(TextBox4.Text), Val(TextBox5.Text), delta)
                                    TextBox1.Text = Format(A7(Val(TextBox3.Text), Val(TextBox4.Text), radio), "###0.000")
                                    TextBox2.Text = Format(A0(Val(TextBox1.Text), Val(TextBox3.Text), tang), "###0.000")
                                    TextBox6.Text = Format(A3(Val(TextBox1.Text), Val(TextBox3.Text), external), "###0.000")
                                    BLOQUEAR()
                                End If
                            End If
                        Else
                            ' TextBox3 is already typed, so TextBox1 comes straight from A7 on
                            ' TextBox3 and TextBox4.
                            TextBox1.Text = Format(A7(Val(TextBox3.Text), Val(TextBox4.Text), radio), "###0.000")
                            TextBox2.Text = Format(A0(Val(TextBox1.Text), Val(TextBox3.Text), tang), "###0.000")
                            TextBox5.Text = Format(A2(Val(TextBox1.Text), Val(TextBox3.Text), locuerda), "###0.000")
                            TextBox6.Text = Format(A3(Val(TextBox1.Text), Val(TextBox3.Text), external), "###0.000")
                            BLOQUEAR()
                        End If
                    Else
                        ' TextBox3 comes from A9 on TextBox2 and TextBox4, as in the TextBox2
                        ' handler, but TextBox1 then comes from A7 rather than A5.
                        TextBox3.Text = A9(Val(TextBox2.Text), Val(TextBox4.Text), delta)
                        TextBox1.Text = Format(A7(Val(TextBox3.Text), Val(TextBox4.Text), radio), "###0.000")
                        TextBox5.Text = Format(A2(Val(TextBox1.Text), Val(TextBox3.Text), locuerda), "###0.000")
                        TextBox6.Text = Format(A3(Val(TextBox1.Text), Val(TextBox3.Text), external), "###0.000")
                        BLOQUEAR()
                    End If
                Else
                    ' TextBox3 comes from A8, the same call the TextBox1 handler makes for this
                    ' pair.
                    TextBox3.Text = A8(Val(TextBox1.Text), Val(TextBox4.Text), delta)
                    TextBox2.Text = Format(A0(Val(TextBox1.Text), Val(TextBox3.Text), tang), "###0.000")
                    TextBox5.Text = Format(A2(Val(TextBox1.Text), Val(TextBox3.Text), locuerda), "###0.000")
                    TextBox6.Text = Format(A3(Val(TextBox1.Text), Val(TextBox3.Text), external), "###0.000")
                    BLOQUEAR()
                End If
            End If
        End If
    End Sub


    Private Sub TextBox5_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.Validated
        ' Same entry scheme; the value stored in VAR1 or VAR2 here feeds the TextBox4 partner
        ' check below.
        If TextBox5.Text = "" Then
            Exit Sub
        Else
            locuerda = Val(TextBox5.Text)
            If VAR1 = 0 Then
                VAR1 = locuerda
            Else
                VAR2 = locuerda
                ' Partner search order here is TextBox1, TextBox2, TextBox3, TextBox4, TextBox6.
                If TextBox1.Text = "" Then
                    If TextBox2.Text = "" Then
                        If TextBox3.Text = "" Then
                            If TextBox4.Text = "" Then
                                If TextBox6.Text = "" Then
                                    Exit Sub
                                Else
                                    ' TextBox3 comes from A4 on TextBox6 and TextBox5, then
                                    ' TextBox1 from A14, the same two calls as the TextBox6
                                    ' handler.
                                    TextBox3.Text = A4(Val(TextBox6.Text), Val(TextBox5.Text), delta)
                                    TextBox1.Text = Format(A14(Val(TextBox6.Text), Val(TextBox3.Text), radio), "###0.000")
                                    TextBox2.Text = Format(A0(Val(TextBox1.Text), Val(TextBox3.Text), tang), "###0.000")
                                    TextBox4.Text = Format(A1(Val(TextBox1.Text), Val(TextBox3.Text), locurva), "###0.000")
                                    BLOQUEAR()
                                End If
                            Else
                                ' Mirror of the arc-and-chord check: VAR1 holds the arc entered
                                ' first and VAR2 the chord. A chord longer than the arc is
                                ' rejected.
                                If (VAR1 < VAR2) Then
                                    MsgBox("Revise los datos", MsgBoxStyle.Critical, "Error")
                                    limpiar()
                                    Exit Sub
                                Else
                                    ' Worked cases: 12 in TextBox4 first and then 10 here gives
                                    ' VAR1 = 12 and VAR2 = 10, which passes; 15 here instead is
                                    ' rejected and the form is cleared.
                                    TextBox3.Text = A13(Val(TextBox4.Text), Val(TextBox5.Text), delta)
                                    TextBox1.Text = Format(A7(Val(TextBox3.Text), Val(TextBox4.Text), radio), "###0.000")
                                    TextBox2.Text = Format(A0(Val(TextBox1.Text), Val(TextBox3.Text), tang), "###0.000")
                                    TextBox6.Text = Format(A3(Val(TextBox1.Text), Val(TextBox3.Text), external), "###0.000")
                                    BLOQUEAR()
                                End If
                            End If
                        Else
                            ' TextBox3 is typed, so TextBox1 comes from A10 on TextBox3 and
                            ' TextBox5, as in the TextBox3 handler.
                            TextBox1.Text = Format(A10(Val(TextBox3.Text), Val(TextBox5.Text), radio), "###0.000")
                            TextBox2.Text = Format(A0(Val(TextBox1.Text), Val(TextBox3.Text), tang), "###0.000")
                            TextBox4.Text = Format(A1(Val(TextBox1.Text), Val(TextBox3.Text), locurva), "###0.000")
                            TextBox6.Text = Format(A3(Val(TextBox1.Text), Val(TextBox3.Text), external), "###0.000")
                            BLOQUEAR()
                        End If
                    Else
                        ' TextBox3 comes from A12 and TextBox1 from A5, the same route as the
                        ' TextBox2 handler.
                        TextBox3.Text = A12(Val(TextBox2.Text), Val(TextBox5.Text), delta)
                        TextBox1.Text = Format(A5(Val(TextBox2.Text), Val(TextBox3.Text), radio), "###0.000")
                        TextBox4.Text = Format(A1(Val(TextBox1.Text), Val(TextBox3.Text), locurva), "###0.000")
                        TextBox6.Text = Format(A3(Val(TextBox1.Text), Val(TextBox3.Text), external), "###0.000")
                        BLOQUEAR()
                    End If
                Else
                    ' TextBox3 comes from A11 on TextBox1 and TextBox5, matching the TextBox1
                    ' handler.
                    TextBox3.Text = A11(Val(TextBox1.Text), Val(TextBox5.Text), delta)
                    TextBox2.Text = Format(A0(Val(TextBox1.Text), Val(TextBox3.Text), tang), "###0.000")
                    TextBox4.Text = Format(A1(Val(TextBox1.Text), Val(TextBox3.Text), locurva), "###0.000")
                    TextBox6.Text = Format(A3(Val(TextBox1.Text), Val(TextBox3.Text), external), "###0.000")
                    BLOQUEAR()
                End If
            End If
        End If
    End Sub

    Private Sub TextBox6_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox6.Validated
        ' Same entry scheme; TextBox6 is the only box that is never a partner-check target, since
        ' no handler compares it with VAR1.
        If TextBox6.Text = "" Then
            Exit Sub
        Else
            external = Val(TextBox6.Text)
            If VAR1 = 0 Then
                VAR1 = external
            Else
                VAR2 = external
                ' Partner search order here is TextBox1, TextBox2, TextBox3, TextBox4, TextBox5.
                If TextBox1.Text = "" Then
                    If TextBox2.Text = "" Then
                        If TextBox3.Text = "" Then


                            If TextBox4.Text = "" Then
                                If TextBox5.Text = "" Then
                                    Exit Sub
                                Else
                                    ' TextBox3 comes from A4 and TextBox1 from A14; no
                                    ' arc-and-chord style check is applied to this pair.
                                    TextBox3.Text = A4(Val(TextBox6.Text), Val(TextBox5.Text), delta)
                                    TextBox1.Text = Format(A14(Val(TextBox6.Text), Val(TextBox3.Text), radio), "###0.000")
                                    TextBox2.Text = Format(A0(Val(TextBox1.Text), Val(TextBox3.Text), tang), "###0.000")
                                    TextBox4.Text = Format(A1(Val(TextBox1.Text), Val(TextBox3.Text), locurva), "###0.000")
                                    BLOQUEAR()
                                End If
                            Else
                                ' TextBox3 comes from A17 as in the TextBox4 handler, but TextBox1
                                ' then comes from A14 on TextBox6 and TextBox3 instead of from A7.
                                TextBox3.Text = A17(Val(TextBox6.Text), Val(TextBox4.Text), delta)
                                TextBox1.Text = Format(A14(Val(TextBox6.Text), Val(TextBox3.Text), radio), "###0.000")
                                TextBox2.Text = Format(A0(Val(TextBox1.Text), Val(TextBox3.Text), tang), "###0.000")
                                TextBox5.Text = Format(A2(Val(TextBox1.Text), Val(TextBox3.Text), locuerda), "###0.000")
                                BLOQUEAR()
                            End If
                        Else
                            ' TextBox3 is typed, so TextBox1 comes directly from A14 on TextBox6
                            ' and TextBox3.
                            TextBox1.Text = Format(A14(Val(TextBox6.Text), Val(TextBox3.Text), radio), "###0.000")
                            TextBox2.Text = Format(A0(Val(TextBox1.Text), Val(TextBox3.Text), tang), "###0.000")
                            TextBox4.Text = Format(A1(Val(TextBox1.Text), Val(TextBox3.Text), locurva), "###0.000")
                            TextBox5.Text = Format(A2(Val(TextBox1.Text), Val(TextBox3.Text), locuerda), "###0.000")
                            BLOQUEAR()
                        End If
                    Else
                        ' TextBox1 is derived first with A16 so that A6 can then produce TextBox3
                        ' from TextBox1 and TextBox2.
                        TextBox1.Text = Format(A16(Val(TextBox2.Text), Val(TextBox6.Text), radio), "###0.000")
                        TextBox3.Text = A6(Val(TextBox1.Text), Val(TextBox2.Text), delta)
                        TextBox4.Text = Format(A1(Val(TextBox1.Text), Val(TextBox3.Text), locurva), "###0.000")
                        TextBox5.Text = Format(A2(Val(TextBox1.Text), Val(TextBox3.Text), locuerda), "###0.000")
                        BLOQUEAR()
                    End If
                Else
                    ' TextBox2 is derived first with A15 so that A6 can then produce TextBox3 from
                    ' TextBox1 and TextBox2.
                    TextBox2.Text = Format(A15(Val(TextBox1.Text), Val(TextBox6.Text), tang), "###0.000")
                    TextBox3.Text = A6(Val(TextBox1.Text), Val(TextBox2.Text), delta)
                    TextBox4.Text = Format(A1(Val(TextBox1.Text), Val(TextBox3.Text), locurva), "###0.000")
                    TextBox5.Text = Format(A2(Val(TextBox1.Text), Val(TextBox3.Text), locuerda), "###0.000")
                    BLOQUEAR()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Disabled boxes cannot take focus, so no Validated handler runs again until limpiar
    ''' re-enables them. Only the buttons and the close prompt stay usable after a fill.
    ''' </summary>
    Sub BLOQUEAR()
        TextBox1.Enabled = False
        TextBox2.Enabled = False
        TextBox3.Enabled = False
        TextBox4.Enabled = False
        TextBox5.Enabled = False
        TextBox6.Enabled = False
    End Sub
End Class

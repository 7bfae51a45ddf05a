''' <summary>
''' Drives FrmECC as the program does: its fields' events reach the handlers that the form wires
''' (Handles). No test may reach a MsgBox, which would wait forever.
''' </summary>
Public Class FrmECCTests
    ''' <summary>
    ''' xUnit builds a new test class instance for each test, so every test starts from a fresh,
    ''' empty form.
    ''' </summary>
    Private ReadOnly form As New FrmECC()

    Private Shared Sub Raise(ByVal control As Control, ByVal method As String, ByVal e As EventArgs)
        ' Calls the protected On... method by name through reflection, so the control raises its
        ' event and the form's handlers run as they would for a user.
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {e})
    End Sub

    Private Function Field(ByVal number As Integer) As TextBox
        ' The six fields are looked up by name among the form's direct controls, TextBox1 to
        ' TextBox6.
        Return CType(form.Controls("TextBox" & number), TextBox)
    End Function

    ''' <summary>Types the value into a field and leaves it.</summary>
    Private Sub Leave(ByVal number As Integer, ByVal value As String)
        Field(number).Text = value
        ' Only Validated is raised here, not Enter, Leave or Validating.
        Raise(Field(number), "OnValidated", EventArgs.Empty)
    End Sub

    Private Function Fields() As String()
        Return Enumerable.Range(1, 6).Select(Function(n) Field(n).Text).ToArray()
    End Function

    <Fact>
    Public Sub StartMakesFrmECCTheMainFormWithItsImageAndIcon()
        Dim appType = GetType(FrmECC).Assembly.GetType("Elementos_de_Curva_Circular.My.MyApplication")
        Dim app = Activator.CreateInstance(appType, True)
        ' The main form is created through the application's own startup method and is never
        ' shown.
        appType.GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
        Dim main = CType(appType.GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app), Form)
        Assert.IsType(Of FrmECC)(main)
        Assert.Equal("GARMETOR - ECC - CALCULO DE VARIABLES", main.Text)
        Assert.NotNull(main.BackgroundImage)
        Assert.NotNull(main.Icon)
    End Sub

    <Fact>
    Public Sub RadioThenDeltaGiveTheOtherFourAndLockTheFields()
        Leave(1, "100")
        Leave(3, "45.1234")
        ' Two entries are enough to fill the other four fields, with lengths shown to three
        ' decimals.
        Assert.Equal({"100", "41.636", "45.1234", "78.905", "76.874", "8.321"}, Fields())
        Assert.All(Enumerable.Range(1, 6), Sub(n) Assert.False(Field(n).Enabled))
    End Sub

    <Fact>
    Public Sub ArcThenChordAreSolvedByNewton()
        Leave(4, "78.905")
        Leave(5, "76.874")
        ' The result is a little off radius 100 and delta 45.1234 because arc and chord were typed
        ' rounded to three decimals.
        Assert.Equal("100.001", Field(1).Text)
        Assert.Equal("45.1231", Field(3).Text)
    End Sub

    <Fact>
    Public Sub KeyFilterTakesDigitsControlKeysAndPunctuationOnly()
        For Each key In {"a"c, "7"c, ChrW(8), "."c}
            Dim e As New KeyPressEventArgs(key)
            Raise(Field(1), "OnKeyPress", e)
            ' Backspace, ChrW(8), must pass, so control keys are accepted.
            Assert.Equal(key = "a"c, e.Handled)
        Next
    End Sub

    <Fact>
    Public Sub LimpiarEmptiesAndUnlocksAndTheNextTwoEntriesComputeAgain()
        Leave(1, "100")
        Leave(3, "45.1234")
        Raise(CType(form.Controls("Button1"), Button), "OnClick", EventArgs.Empty)
        Assert.All(Enumerable.Range(1, 6), Sub(n) Assert.True(Field(n).Enabled AndAlso Field(n).Text = ""))
        Leave(1, "100")
        ' One entry after clearing computes nothing, so clearing also resets the count of entries.
        Assert.Equal("", Field(2).Text)
        Leave(3, "45.1234")
        Assert.Equal("41.636", Field(2).Text)
    End Sub

    <Fact>
    Public Sub AnEmptyFieldLeftIsNotAnInput()
        Leave(1, "100")
        Leave(2, "")
        ' The empty entry is not counted as a second input, so nothing is computed.
        Assert.Equal("", Field(3).Text)
        Assert.True(Field(3).Enabled)
    End Sub

    <Fact>
    Public Sub DeltaIsReadAsDegreesMinutesSecondsWhateverItsTrailingZeros()
        Leave(1, "100")
        Leave(3, "30.1530")
        ' The tangent 27.037 follows from reading delta as 15 minutes and 30 seconds, so the
        ' trailing zero matters.
        Assert.Equal({"100", "27.037", "30.1530", "52.811", "52.199", "3.590"}, Fields())
    End Sub

    <Fact>
    Public Sub DeltaFoundKeepsWholeSecondsAndNeverSixtyMinutes()
        Leave(1, "100")
        Leave(4, "80.285")
        ' Arc 80.285 at radius 100 is about 45.99992 degrees, or 45°59'59.7"; rounding the seconds
        ' would give 60, so 59 is kept.
        Assert.Equal("45.5959", Field(3).Text)
    End Sub

    <Fact>
    Public Sub DeltaThenRadioLocksTheFields()
        Leave(3, "45.1234")
        Leave(1, "100")
        Assert.Equal("41.636", Field(2).Text)
        Assert.All(Enumerable.Range(1, 6), Sub(n) Assert.False(Field(n).Enabled))
    End Sub

    <Fact>
    Public Sub AFirstValueUnderOneHalfCounts()
        Leave(6, "0.4")
        Leave(1, "500")
        ' Delta is written with a leading zero as 04.3455.
        Assert.Equal({"500", "20.004", "04.3455", "39.985", "39.974", "0.4"}, Fields())
    End Sub
End Class

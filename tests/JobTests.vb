<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>One test for each thing a user does with Numero, through CalculatorForm as Main creates it.</summary>
Public Class JobTests

    ''' <summary>
    ''' Load gives these three buttons their text with Convert.ToChar, so matching the same three
    ''' characters shows that Load ran. The test expects the fade to end at full opacity.
    ''' </summary>
    <Fact>
    Public Sub StartOpensTheNumeroWindowAndFadesIn()
        Dim f = StartCalculator()
        Assert.Equal("Numero", f.Text)
        Assert.NotNull(f.Icon)
        Assert.Equal(New String() {"&Options", "&View", "&About"}, f.Menu.MenuItems.Cast(Of MenuItem).Select(Function(m) m.Text).ToArray())
        Assert.Equal(ChrW(960), f.PiButton.Text)
        Assert.Equal(ChrW(8730), f.SquareRootButton.Text)
        Assert.Equal(ChrW(8211), f.SubtractButton.Text)
        WaitForFade()
        ' The check uses two decimal places because FadeInTimer_Tick raises Opacity in steps of X
        ' / 100.
        Assert.Equal(1.0, f.Opacity, 2)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub ArithmeticKeepsPrecedence()
        Dim f = StartCalculator()
        Click(f, "4 + 2 * 3 =")
        Assert.Equal("4+2*3=10", f.AnswerTextBox.Text)
        Assert.Equal("4+2*3=10", f.ExpressionTextBox.Text)
        Click(f, "2 ^ 3 ^ 2 = 1 0 – 2 – 3 = 1 / 0 =")
        ' Each answer is followed by a blank line, so Lines alternates between results and empty
        ' strings. Exponents and subtraction group left to right: (2^3)^2 = 8^2 = 64 and (10–2)–3
        ' = 5. Division by zero gives the Double value Infinity instead of failing.
        Assert.Equal(New String() {"4+2*3=10", "", "2^3^2=64", "", "10–2–3=5", "", "1/0=Infinity"}, f.AnswerTextBox.Lines)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub NumberEntryTakesPointsSignsAndConstants()
        Dim f = StartCalculator()
        ' The expected lines show that a leading sign is applied after the power, so -2^2 = -4. A
        ' 5 typed after π is not added. An operator after a lone point or after "-." is dropped,
        ' and Equals on ". +" adds no answer line.
        Click(f, "- 2 ^ 2 = 1 . 5 * - 2 = π 5 = . + = 5 = - . * 2 =")
        Assert.Equal(New String() {"-2^2=-4", "", "1.5*-2=-3", "", ChrW(960) & "=" & CStr(Math.PI), "", ".5=0.5", "", "-.2=-0.2"},
                     f.AnswerTextBox.Lines)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub EEMultipliesByTenToThePower()
        Dim f = StartCalculator()
        ' EE is shown as E+ and scales by ten: 6E+2 = 6 × 10^2 = 600.
        Click(f, "6 EE 2 =")
        Assert.Equal("6E+2=600", f.AnswerTextBox.Text)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub ParenthesesGroupFirst()
        Dim f = StartCalculator()
        ' A right parenthesis typed after only a sign or a point is dropped. Only the one after
        ' the 5 closes the group, which gives (-.5).
        Click(f, "( 2 + 3 ) * 4 = - ( 1 + ( 2 * 3 ) ) = ( - ) . ) 5 ) =")
        Assert.Equal(New String() {"(2+3)*4=20", "", "-(1+(2*3))=-7", "", "(-.5)=-0.5"}, f.AnswerTextBox.Lines)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub FunctionsFollowInverseAndAngleMode()
        Dim f = StartCalculator()
        ' Each function opens its own parenthesis, so the script closes it with ")". In the
        ' starting degree mode sin(30) = 0.5 and inverse sin(.5) = 30. After switching to radians,
        ' cos(π) = -1.
        Click(f, "sin 3 0 ) = " & ChrW(8730) & " 9 ) = ln e ) =")
        f.InverseCheckBox.Checked = True
        Click(f, "sin . 5 ) =")
        f.InverseCheckBox.Checked = False
        f.RadiansMenuItem.PerformClick()
        Click(f, "cos π ) =")
        Assert.Equal(New String() {"sin(30)=0.5", "", ChrW(8730) & "(9)=3", "", "ln(e)=1", "",
                                   "sin" & ChrW(8254) & ChrW(185) & "(.5)=30", "", "cos(π)=-1"}, f.AnswerTextBox.Lines)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub AnsStartsFromTheLastAnswer()
        Dim f = StartCalculator()
        ' An operator pressed right after an answer starts the next expression from Ans, so 12*2 =
        ' 24.
        Click(f, "3 * 4 = * 2 =")
        Assert.Equal("Ans*2=24", f.AnswerTextBox.Lines.Last())
        ' Backspace removes the operator but keeps Ans, which gives Ans=24. A second Backspace
        ' removes Ans as well, so the next entry starts fresh.
        Click(f, "* Backspace = + Backspace Backspace 5 =")
        Assert.Equal(New String() {"3*4=12", "", "Ans*2=24", "", "Ans=24", "", "5=5"}, f.AnswerTextBox.Lines)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub BackspaceRemovesTheLastEntry()
        Dim f = StartCalculator()
        ' Backspace removes one entry at a time: first 3, then +. A function entry such as sin
        ' goes in a single step.
        Click(f, "1 2 + 3 Backspace Backspace * sin Backspace 4 =")
        Assert.Equal("12*4=48", f.AnswerTextBox.Text)
        Click(f, "- 5 Backspace + 5 = - π Backspace * 2 = . Backspace + 3 =")
        ' Once π is removed, the * that follows the lone sign is dropped, giving -2. Removing the
        ' lone point leaves an empty expression, so + starts from Ans: -2+3 = 1.
        Assert.Equal(New String() {"12*4=48", "", "-5=-5", "", "-2=-2", "", "Ans+3=1"}, f.AnswerTextBox.Lines)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheExpression()
        Dim f = StartCalculator()
        ' Clear is pressed while a parenthesis is still open. The next expression evaluating
        ' normally shows that the parenthesis state was reset too.
        Click(f, "( 1 2 + Clear")
        Assert.Equal("", f.ExpressionTextBox.Text)
        Click(f, "3 =")
        Assert.Equal("3=3", f.AnswerTextBox.Text)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub ClearLastAnswerAndClearAllAnswers()
        Dim f = StartCalculator()
        Click(f, "1 = 2 = 3 =")
        ' Removing the last answer also removes the blank line that went before it.
        f.ClearLastAnswerMenuItem.PerformClick()
        Assert.Equal(New String() {"1=1", "", "2=2"}, f.AnswerTextBox.Lines)
        f.ClearAnswersMenuItem.PerformClick()
        Assert.Equal("", f.AnswerTextBox.Text)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub KeyboardTypesTheExpression()
        Dim f = StartCalculator()
        ' In the KeyPress handler a space enters a negative sign and "-" subtracts, shown as an en
        ' dash. Backspace removes the 9, so 5*16/8 = 10 and 10–(-1) = 11.
        Type(f, "(2+3)*4^2/8- 19" & ControlChars.Back)
        f.AcceptButton.PerformClick()
        Assert.Equal("(2+3)*4^2/8–-1=11", f.AnswerTextBox.Text)
        ' The "c" clears the 7, so only 1 is evaluated.
        Type(f, "7c1")
        f.AcceptButton.PerformClick()
        Assert.Equal("1=1", f.AnswerTextBox.Lines.Last())
        f.Dispose()
    End Sub

    <Fact>
    Public Sub OpacityDialogSetsTheOpacity()
        Dim f = StartCalculator()
        WaitForFade()
        Dim shown As String = Nothing
        WhenDialogOpens(Sub(d)
                            Dim o = CType(d, OpacityForm)
                            shown = o.OpacityNumericUpDown.Text
                            o.OpacityNumericUpDown.Text = "60"
                            o.OKButton.PerformClick()
                        End Sub)
        f.OpacityMenuItem.PerformClick()
        ' The dialog opened showing 100 after the fade, and entering 60 gives an Opacity of 0.6.
        Assert.Equal("100", shown)
        Assert.Equal(0.6, f.Opacity, 2)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub ColourDialogColoursTheBackground()
        Dim f = StartCalculator()
        WhenDialogOpens(Sub(d)
                            ' The dialog's Color is set directly before OK is pressed, and the
                            ' handler copies that value to BackColor.
                            f.CalculatorColorDialog.Color = Color.Red
                            FindButton(d, "OK").PerformClick()
                        End Sub)
        f.ChangeBackgroundMenuItem.PerformClick()
        Assert.Equal(Color.Red.ToArgb(), f.BackColor.ToArgb())
        f.Dispose()
    End Sub

    <Fact>
    Public Sub AlwaysOnTopTogglesWithItsCheckMark()
        Dim f = StartCalculator()
        f.TopMenuItem.PerformClick()
        Assert.True(f.TopMenuItem.Checked And f.TopMost)
        f.TopMenuItem.PerformClick()
        Assert.False(f.TopMenuItem.Checked Or f.TopMost)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub FadeOutOnCloseAndInOnStart()
        Try
            Dim f = StartCalculator()
            WaitForFade()
            ' Once fading is on, Closing saves the settings and steps Opacity down to zero before
            ' FormClosed is raised.
            f.FadeMenuItem.PerformClick()
            Dim closedAt As Double = -1
            AddHandler f.FormClosed, Sub() closedAt = f.Opacity
            f.Close()
            Assert.Equal(0.0, closedAt, 2)
            Dim g = StartCalculator()
            Assert.True(g.FadeMenuItem.Checked)
            WaitForFade()
            Assert.Equal(1.0, g.Opacity, 2)
            g.Dispose()
        Finally
            ' settings.dat is deleted so that the saved fade setting does not carry over into
            ' later tests.
            File.Delete(SettingsFile)
        End Try
    End Sub

    <Fact>
    Public Sub AboutDialogShowsNameAndLogo()
        Dim f = StartCalculator()
        Dim a As AboutForm = Nothing, name As String = Nothing, logo As Image = Nothing
        WhenDialogOpens(Sub(d)
                            a = CType(d, AboutForm)
                            name = a.ProgramNameLabel.Text
                            logo = a.ProgramLogoPictureBox.Image
                            a.OKButton.PerformClick()
                        End Sub)
        f.AboutMenuItem.PerformClick()
        Assert.Equal("Numero Version 1.1", name)
        Assert.NotNull(logo)
        Assert.False(a.Visible)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub SettingsComeBackAfterARestart()
        Try
            Dim f = StartCalculator()
            WaitForFade()
            ' After the restart, Load checks Radians because the saved Degrees value is False, and
            ' it sets TopMost again from the saved check mark. With fading off, Opacity is
            ' restored directly as 60 / 100.
            f.RadiansMenuItem.PerformClick()
            f.TopMenuItem.PerformClick()
            WhenDialogOpens(Sub(d)
                                f.CalculatorColorDialog.Color = Color.Blue
                                FindButton(d, "OK").PerformClick()
                            End Sub)
            f.ChangeAnswerBoxMenuItem.PerformClick()
            WhenDialogOpens(Sub(d)
                                CType(d, OpacityForm).OpacityNumericUpDown.Text = "60"
                                CType(d, OpacityForm).OKButton.PerformClick()
                            End Sub)
            f.OpacityMenuItem.PerformClick()
            f.Close()
            Dim g = StartCalculator()
            Assert.True(g.RadiansMenuItem.Checked And Not g.DegreesMenuItem.Checked)
            Assert.True(g.TopMost)
            Assert.Equal(Color.Blue.ToArgb(), g.AnswerTextBox.BackColor.ToArgb())
            Assert.Equal(0.6, g.Opacity, 2)
            g.Dispose()
        Finally
            File.Delete(SettingsFile)
        End Try
    End Sub

End Class

''' <summary>The rules and error paths that the tests in JobTests rest on.</summary>
Public Class RuleTests

    <Fact>
    Public Sub UnfinishedEntriesAreRefused()
        Dim f = StartCalculator()
        ' The second and third decimal points are ignored, so the entry reads as 1.23.
        Click(f, "1 . 2 . 3 =")
        Assert.Equal("1.23=1.23", f.AnswerTextBox.Text)
        ' The bracket is never closed, so equals is refused and the expression stays as typed.
        Click(f, "( 2 + 3 =")
        Assert.Equal("(2+3", f.ExpressionTextBox.Text)
        ' A lone operator is also refused, and the answer box still holds the earlier entry.
        Click(f, "Clear - =")
        Assert.Equal("-", f.ExpressionTextBox.Text)
        Assert.Equal("1.23=1.23", f.AnswerTextBox.Text)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub AnsIsRefusedAfterUndefinedAndError()
        Dim f = StartCalculator()
        ' tan(90) gives Undefined, and the following operator is refused, so no Ans*... expression
        ' begins.
        Click(f, "tan 9 0 ) = *")
        Assert.Equal("tan(90)=Undefined", f.ExpressionTextBox.Text)
        Click(f, "3 = *")
        ' Clearing the answers removes the value that Ans would refer to.
        f.ClearAnswersMenuItem.PerformClick()
        Dim message As String = Nothing
        ' This must be armed before the click, because the dialog is modal and blocks until
        ' closed; d.Text holds the dialog's caption.
        WhenDialogOpens(Sub(d)
                            message = d.Text
                            d.Close()
                        End Sub)
        Click(f, "2 =")
        Assert.Equal("Numero", message)
        Assert.Equal("Ans*2=Error", f.AnswerTextBox.Text)
        ' After an Error, the operator is refused just as it is after Undefined.
        Click(f, "*")
        Assert.Equal("Ans*2=Error", f.ExpressionTextBox.Text)
        Click(f, "4 = *")
        f.ClearLastAnswerMenuItem.PerformClick()
        WhenDialogOpens(Sub(d) d.Close())
        Click(f, "2 =")
        ' An empty line separates entries, and clearing only the last answer still leaves Ans
        ' without a value.
        Assert.Equal(New String() {"Ans*2=Error", "", "Ans*2=Error"}, f.AnswerTextBox.Lines)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub ClearLastAnswerOfOneEntryEmptiesTheBox()
        Dim f = StartCalculator()
        Click(f, "5 =")
        ' Clearing the only entry empties the box, so the next entry shows without a separator
        ' line.
        f.ClearLastAnswerButton.PerformClick()
        Click(f, "6 =")
        Assert.Equal("6=6", f.AnswerTextBox.Text)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub OpacityDialogRaisesLowValuesAndCancelKeepsTheOpacity()
        Dim f = StartCalculator()
        ' Waiting for the fade-in means Cancel is compared against a settled 1.0.
        WaitForFade()
        For Each button As String In {"Cancel", "OK"}
            WhenDialogOpens(Sub(d)
                                Dim o = CType(d, OpacityForm)
                                ' 5 is below the dialog's range, so OK raises it to 0.1.
                                o.OpacityNumericUpDown.Text = "5"
                                If button = "OK" Then o.OKButton.PerformClick() Else o.CancelButton.PerformClick()
                            End Sub)
            f.OpacityMenuItem.PerformClick()
            Assert.Equal(If(button = "OK", 0.1, 1.0), f.Opacity, 2)
        Next
        f.Dispose()
    End Sub

    <Fact>
    Public Sub DefaultColourItemsRestoreTheOriginalColours()
        Dim f = StartCalculator()
        ' Colours are compared as ARGB integers, so they match by value rather than by name.
        Dim colours = Function() {f.BackColor, f.EqualsButton.BackColor, f.OneButton.BackColor, f.ExpressionTextBox.BackColor,
                                   f.AnswerTextBox.BackColor, f.ForeColor, f.AnswerTextBox.ForeColor}.Select(Function(c) c.ToArgb()).ToArray()
        Dim original = colours()
        For Each item In {f.ChangeBackgroundMenuItem, f.ChangeButtonMenuItem, f.ChangeExpressionBoxMenuItem, f.ChangeAnswerBoxMenuItem, f.ChangeTextMenuItem}
            WhenDialogOpens(Sub(d)
                                f.CalculatorColorDialog.Color = Color.Purple
                                FindButton(d, "OK").PerformClick()
                            End Sub)
            item.PerformClick()
        Next
        Assert.DoesNotContain(original, Function(c) colours().Contains(c))
        For Each item In {f.DefaultBackgroundMenuItem, f.DefaultButtonMenuItem, f.DefaultExpressionBoxMenuItem, f.DefaultAnswerBoxMenuItem, f.DefaultTextMenuItem}
            item.PerformClick()
        Next
        Assert.Equal(original, colours())
        f.Dispose()
    End Sub

End Class

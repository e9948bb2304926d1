Partial Public Class CalculatorForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' State is kept per plane, one for each parenthesis group, and per slot, one for each number
    ''' in that plane. mstrInput holds the text of the number being typed until an operator, E or
    ''' ")" converts it into mdblInput.
    ''' </summary>
    Private Sub Number_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles OneButton.Click, TwoButton.Click, ThreeButton.Click, FourButton.Click, FiveButton.Click, SixButton.Click, _
    SevenButton.Click, EightButton.Click, NineButton.Click, ZeroButton.Click, PointButton.Click, NegativeButton.Click, _
    EButton.Click, PiButton.Click

        'This is the main subroutine code for all of Numero's number buttons (including pi and e and ignoring the E button itself).

        If ActiveControl.Text = "-" AndAlso mblnBeginningOfNumber = False Then EqualsButton.Focus() : Exit Sub
        If ActiveControl.Text = "." AndAlso mblnPointAdded(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) Then EqualsButton.Focus() : Exit Sub
        If mblnJustClickedRParen Then EqualsButton.Focus() : Exit Sub
        ' Pi and e may only start a number or follow its minus sign. Otherwise "2π" would run the
        ' digits together.
        If ActiveControl Is PiButton OrElse ActiveControl Is EButton Then If mblnBeginningOfNumber = False AndAlso mstrInput.EndsWith("-") = False Then EqualsButton.Focus() : Exit Sub
        ' mstrInput already holds every digit of pi or e, so any further digit would change the
        ' constant's value.
        If mblnPiOrEAdded(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) Then EqualsButton.Focus() : Exit Sub

            If mblnJustCalculated Then 'Clears the expression text box after calculations.
                ExpressionTextBox.Text = ""
                mblnJustCalculated = False
            End If

        ' The "+" is shown only in the expression and never enters mstrInput. It is skipped when
        ' the exponent starts with a minus or right after "(".
        If mblnEEAdded(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) AndAlso mblnBeginningOfNumber AndAlso ActiveControl IsNot NegativeButton _
        AndAlso ExpressionTextBox.Text.EndsWith("(") = False Then ExpressionTextBox.Text = ExpressionTextBox.Text & "+"
        ' The expression shows the button text, while mstrInput receives the numeric value below.
        ' For pi and e the two differ.
        ExpressionTextBox.Text = ExpressionTextBox.Text & ActiveControl.Text 'Adds the button pressed to the expression.
        ExpressionTextBox.SelectionStart = ExpressionTextBox.Text.Length
        If ActiveControl Is PiButton Then
            ' The constant enters as its decimal digits. If a minus was typed first, the result is
            ' "-3.14…".
            mstrInput = mstrInput & Math.PI 'Adds the value of pi.
            mblnPiOrEAdded(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = True
        ElseIf ActiveControl Is EButton Then
            mstrInput = mstrInput & Math.E 'Adds the value of e.
            mblnPiOrEAdded(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = True
        Else : mstrInput = mstrInput & ActiveControl.Text 'Adds a number.
        End If
        If ActiveControl.Text = "." Then 'Specifies that the point is added.
            mblnPointAdded(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = True
        End If

        ' While this is set, operators, E, ")" and "=" are refused, so a lone "-" is never converted
        ' to a number.
        If ActiveControl.Text = "-" Then 'Specifies that the negative sign is added.
            mblnJustClickedNegative = True
        Else
            mblnJustClickedNegative = False
        End If

        mblnBeginningOfNumber = False

        EqualsButton.Focus() 'Allows the user to press Enter to calculate.

    End Sub 'Code for all of the numeric buttons.

    Private Sub EEButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles EEButton.Click

        'I still have no idea why someone would ever use the EE button. It's essentially the same function as the caret, only less accurate.

        If mshrSubscript(mshrParenthesesSub) >= 29 Then 'Puts up a message if the program is too full.
            ' The message only informs the user. The "< 29" test below is what blocks the action,
            ' because E advances the slot twice: from slot 28 it ends at slot 30.
            If mshrParenthesesSub = 0 Then
                MessageBox.Show("The program is too full to perform this operation.", _
                "Numero", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else : MessageBox.Show("The current set of parentheses is too full to perform this operation.", _
            "Numero", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

        ' E needs a finished mantissa. It is refused for a second E in the same number, right
        ' after "(" or an operator, after a lone minus and after a trailing point. It also needs
        ' two free slots.
        If mblnEEAdded(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = False AndAlso _
        mblnBeginningOfNumber = False AndAlso mblnJustClickedNegative = False AndAlso _
        mstrInput.EndsWith(".") = False AndAlso mshrSubscript(mshrParenthesesSub) < 29 Then
            'Specifies that the previous number has to be added to the array before any operations can be done.

            If mblnJustClickedRParen = False Then 'Special case.
                ' After ")" mstrInput was emptied when the ")" was handled, so there is no typed
                ' number to convert.
                mdblInput(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = _
                System.Convert.ToDouble(mstrInput) 'Brings the number over from user input.
                mstrInput = "" 'Resets user input.
            End If

            ExpressionTextBox.Text = ExpressionTextBox.Text & "E"
            ExpressionTextBox.SelectionStart = ExpressionTextBox.Text.Length
            ' Example of the slot layout for 6 E 5: slot k holds 6 with "*", slot k+1 holds 10
            ' with "^", and slot k+2 receives the 5 typed next.
            mchaOperationUsed(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = "*"
            'The Shorts are the constants to make things easier to understand. The function of the E button is to enter a number in the
            'times 10 to the power of form. For example, E 5 is the same as 5 times 10 to the fifth power. Due to the way Numero handled
            'user input, I had to make the E button actually do two powers at once. So say the user enters 6, presses the E button, and
            'then presses 5 finally, that would act like this: (6*(10^5)), and adds all of those numbers to the array.
            mshrSubscript(mshrParenthesesSub) += 1
            mdblInput(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = 10
            mchaOperationUsed(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = "^"
            mshrSubscript(mshrParenthesesSub) += 1
            ' These flags go on the new exponent slot, not the mantissa's slot. They block a
            ' second E and make the number keys show "+" in front of the exponent.
            mblnEEAdded(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = True 'Specifies that "E" is added only once.
            mblnPiOrEAdded(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = False
            mblnJustClickedRParen = False
            mblnBeginningOfNumber = True

        End If

        EqualsButton.Focus() 'Allows the user to press Enter to calculate.

    End Sub 'Code for the EE button.

    Private Sub MathFunctions(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles SquareRootButton.Click, LnButton.Click, SinButton.Click, CosButton.Click, _
    TanButton.Click, CscButton.Click, SecButton.Click, CotButton.Click

        'Code for handling inputted math functions.

        If mshrTotalParenthesesSub = 10 AndAlso mblnBeginningOfNumber = True AndAlso mblnEEAdded(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = False Then
            If mshrTotalParenthesesSub = 10 Then 'Puts up a message if the program can't handle any more sets of parentheses.
                MessageBox.Show("There are too many sets of parentheses to perform this operation.", _
                "Numero", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

        ' A function may only start a number or follow a minus sign. "2sin" is refused because
        ' there is no implied multiplication.
        If mblnBeginningOfNumber = False AndAlso ExpressionTextBox.Text.EndsWith("-") = False Then EqualsButton.Focus() : Exit Sub 'Prevents neumeric problems.
        ' Functions are also refused inside an E exponent.
        If mblnEEAdded(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = True OrElse mshrTotalParenthesesSub >= 10 Then EqualsButton.Focus() : Exit Sub

        If mblnJustCalculated Then ExpressionTextBox.Text = "" 'Clears expression text box after use.

        Dim blnMinus As Boolean
        ' A trailing "-" here is the negative sign, since the subtract key is matched by a
        ' different character during backspace. The sign moves into the function name, for example
        ' "-sin", so mstrInput is emptied.
        If ExpressionTextBox.Text.EndsWith("-") Then
            mstrInput = ""
            mblnBeginningOfNumber = True
            blnMinus = True
        End If

        ExpressionTextBox.Text = ExpressionTextBox.Text & ActiveControl.Text 'Adds the function to the expression.
        ExpressionTextBox.SelectionStart = ExpressionTextBox.Text.Length

        If InverseCheckBox.Checked AndAlso Not ActiveControl.Name = "SquareRootButton" AndAlso Not ActiveControl.Name = "LnButton" _
        Then 'I decided not to use an inverse for the square root and ln as they don't make sense for those functions.
            ' Backspace removes these two characters together with a three-letter name as one
            ' 5-character block. Keep the lengths in step.
            ExpressionTextBox.Text = ExpressionTextBox.Text & System.Convert.ToChar(8254) & System.Convert.ToChar(185)
            ExpressionTextBox.SelectionStart = ExpressionTextBox.Text.Length
        End If

        'Depending on the button clicked, the program adds a different function. The inverse CheckBox decides which
        'function to add, since a number of functions share a button with their inverse.
        Select Case ActiveControl.Name
            Case "SquareRootButton" : mstrMathFunction(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = "sqrt"
            Case "LnButton" : mstrMathFunction(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = "ln"
            Case "SinButton"
                If InverseCheckBox.Checked = False Then : mstrMathFunction(mshrParenthesesSub, _
                mshrSubscript(mshrParenthesesSub)) = "sin"
                Else : mstrMathFunction(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = "asin"
                End If
            Case "CosButton"
                If InverseCheckBox.Checked = False Then : mstrMathFunction(mshrParenthesesSub, _
                mshrSubscript(mshrParenthesesSub)) = "cos"
                Else : mstrMathFunction(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = "acos"
                End If
            Case "TanButton"
                If InverseCheckBox.Checked = False Then : mstrMathFunction(mshrParenthesesSub, _
                mshrSubscript(mshrParenthesesSub)) = "tan"
                Else : mstrMathFunction(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = "atan"
                End If
            Case "CscButton"
                If InverseCheckBox.Checked = False Then : mstrMathFunction(mshrParenthesesSub, _
                mshrSubscript(mshrParenthesesSub)) = "csc"
                Else : mstrMathFunction(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = "acsc"
                End If
            Case "SecButton"
                If InverseCheckBox.Checked = False Then : mstrMathFunction(mshrParenthesesSub, _
                mshrSubscript(mshrParenthesesSub)) = "sec"
                Else : mstrMathFunction(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = "asec"
                End If
            Case "CotButton"
                If InverseCheckBox.Checked = False Then : mstrMathFunction(mshrParenthesesSub, _
                mshrSubscript(mshrParenthesesSub)) = "cot"
                Else : mstrMathFunction(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = "acot"
                End If
        End Select

        If blnMinus Then mstrMathFunction(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = _
        mstrMathFunction(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)).Insert(0, "-")

        ' A function always opens a group. Its name is stored on the outer plane's slot, and its
        ' argument goes into the new plane.
        ExpressionTextBox.Text = ExpressionTextBox.Text & "(" 'Specifies that math functions need to be followed by a left parenthesis.
        ExpressionTextBox.SelectionStart = ExpressionTextBox.Text.Length

        mshrTotalParenthesesSub += 1 'Acts like a LParen button was clicked.
        mshrParenthesesHere(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = _
        mshrTotalParenthesesSub
        mshrParenthesesSub = mshrTotalParenthesesSub
        mblnJustCalculated = False

        EqualsButton.Focus()

    End Sub 'Code for the math functions, including sqrt, ln, sin, cos, tan, csc, sec, and ctc.

    Private Sub Operation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles AddButton.Click, SubtractButton.Click, MultiplyButton.Click, DivideButton.Click, ExponentButton.Click

        'Numero's operation code.

        If mshrSubscript(mshrParenthesesSub) = 30 AndAlso mblnBeginningOfNumber = False AndAlso mblnJustClickedNegative = False Then
            If mshrParenthesesSub = 0 Then
                MessageBox.Show("The program cannot hold any more numbers.", "Numero", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else : MessageBox.Show("The current set of parentheses cannot hold any more numbers.", "Numero", _
            MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

        ' The previous answer may start the new expression, unless it ends in Error, Undefined or
        ' Infinity. Slot 0 of plane 0 is kept for it, and the user's next number goes to slot 1.
        If mblnJustCalculated OrElse ExpressionTextBox.Text = "" Then 'Allows for "Ans" to be a part of the expression.
            'The code for ans requires that only one operation be done at the beginning of the array before ans is added.
            If AnswerTextBox.Text <> "" AndAlso AnswerTextBox.Text.EndsWith("Error") = False AndAlso _
            AnswerTextBox.Text.EndsWith("Undefined") = False AndAlso AnswerTextBox.Text.EndsWith("Infinity") = False Then

                mchaOperationUsed(0, 0) = ActiveControl.Text
                mshrSubscript(0) = 1
                ExpressionTextBox.Text = "Ans" & ActiveControl.Text
                mblnJustCalculated = False
                mblnUsedAnsFunction = True
            End If
        End If

        'Code for a single operation.
        If mblnJustCalculated = False AndAlso mblnBeginningOfNumber = False AndAlso mblnJustClickedNegative = False AndAlso _
        mstrInput <> "." AndAlso mstrInput <> "-." AndAlso mshrSubscript(mshrParenthesesSub) < 30 Then

            ' Slot k holds a number together with the operator that follows it. "2+3" gives slot 0
            ' = 2 with "+" and slot 1 = 3.
            mchaOperationUsed(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = ActiveControl.Text 'Adds the operation.
            ' After ")" the slot's value is the closed group. mstrInput was emptied when the ")"
            ' was handled, so there is nothing typed to convert.
            If mblnJustClickedRParen = False Then 'Special case for a right parenthesis being clicked before the operation.
                mdblInput(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = _
                System.Convert.ToDouble(mstrInput) 'Brings the number over from user input.
            End If
            mstrInput = "" 'Resets user input.
            mshrSubscript(mshrParenthesesSub) += 1
            ExpressionTextBox.Text = ExpressionTextBox.Text & ActiveControl.Text 'Adds operation to expression.
            ExpressionTextBox.SelectionStart = ExpressionTextBox.Text.Length
            mblnBeginningOfNumber = True
            ' These flags belong to each slot, so the new slot starts clear.
            mblnPointAdded(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = False
            mblnPiOrEAdded(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = False
            mblnEEAdded(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = False
            mblnJustClickedRParen = False
        End If

        EqualsButton.Focus() 'Allows the user to press Enter to calculate.

    End Sub 'Code for the operation buttons, including +, -, *, /, and ^.

    Private Sub LeftParenthesisButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles LeftParenthesisButton.Click

        'The code for the left parenthesis.

        If mblnJustCalculated Then
            ExpressionTextBox.Text = ""
            mblnJustCalculated = False
        End If

        If mshrTotalParenthesesSub = 10 AndAlso mblnBeginningOfNumber = True Then
            'Puts up a message if the program can't handle any more sets of parentheses.
            MessageBox.Show("The program cannot hold any more sets of parentheses.", "Numero", _
            MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' The same rule applies to "(": "2(" is refused.
        If mblnBeginningOfNumber = False AndAlso ExpressionTextBox.Text.EndsWith("-") = False Then EqualsButton.Focus() : Exit Sub 'Prevents numeric problems.

        If mshrTotalParenthesesSub >= 10 Then EqualsButton.Focus() : Exit Sub

        ' A minus before a group is recorded as a flag on the outer slot instead of staying in
        ' mstrInput.
        If ExpressionTextBox.Text.EndsWith("-") Then 'Allows for the negative sign to be put before a set of parentheses.
            mblnBeginningOfNumber = True
            mstrInput = ""
            mblnNegBeforeParen(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = True
        End If

        ExpressionTextBox.Text = ExpressionTextBox.Text & "(" 'Adds the left parenthesis to the expression.
        ExpressionTextBox.SelectionStart = ExpressionTextBox.Text.Length

        ' Plane numbers follow the order the groups were opened, not their depth, and ")" never
        ' lowers this count. "(1)+(2)" uses planes 1 and 2, so the limit of 10 counts every group
        ' opened in the expression, including the groups that functions open.
        mshrTotalParenthesesSub += 1

        'The numbers for the operations within different sets of parentheses are stored in different planes within the 3D array.
        'Total parentheses subscript dictates which plane(mshrParenthesesSub) the program is on is on right now.
        'For example, when 2+3 is in the LParen, the array stores up those values in mshrParentheses(1,2).
        'When 4+5 is in the first set of parentheses, the array stores up those values in mshrParentheses(0,2).
        'This makes it so that the program can pick out the expressions nested inside different sets of parentheses.

        mshrParenthesesHere(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = _
        mshrTotalParenthesesSub
        mshrParenthesesSub = mshrTotalParenthesesSub

        EqualsButton.Focus()

    End Sub 'Code for the left parenthesis.

    Private Sub RightParenthesisButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles RightParenthesisButton.Click

        'The code for the right parenthesis.

        If mshrRParentheses < mshrTotalParenthesesSub AndAlso mblnBeginningOfNumber = False AndAlso mblnJustClickedNegative = False AndAlso _
        mstrInput <> "." AndAlso mstrInput <> "-." Then

            'I have no idea why but it decided not to fucking work unless I did it this way. Don't mess with it.
            ExpressionTextBox.Text = ExpressionTextBox.Text & ")" 'Adds the right parenthesis to the expression.
            ExpressionTextBox.SelectionStart = ExpressionTextBox.Text.Length

            ' With "))" the second ")" has nothing typed, because the inner group's result is the
            ' value.
            If mblnJustClickedRParen = False Then
                mdblInput(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = _
                System.Convert.ToDouble(mstrInput) 'Brings the number over from user input if there is one.
                mstrInput = "" 'Resets user input.
            End If

            Dim shrClosedParenthesesSub As Short = mshrParenthesesSub
            'The main idea is that when you press a right parenthesis, the program goes backwards from the current set of parentheses 
            'until it finds a left parenthesis, where it stops and resets the current parentheses by the difference of the right 
            'parentheses subscript minus the left parentheses subscript.

            Do
                ' Walks down the plane numbers to the nearest plane still open, skipping planes
                ' already closed (nonzero entries). For "(1+(2)+(3", closing plane 3 steps to
                ' plane 2, which is closed, and then to plane 1, which is open. Plane 0 is never
                ' closed, so the walk stops there at the latest.
                mshrParenthesesSub = mshrParenthesesSub - 1 'Acts like the program is going backwards from the first parentheses sub to the last.
            Loop Until mshrRParenClicked(mshrParenthesesSub) = 0

            'mshrRParenClicked acts as a subscript in itself, and when the user presses LParen+1 right parens, that value gets stored in the
            'position held by mshrRParenClicked held by how many open parentheses are open at that moment.
            mshrRParenClicked(shrClosedParenthesesSub) = mshrParenthesesSub + 1

            ' This blocks digits right after ")" and tells the operator and E handlers not to
            ' convert mstrInput.
            mblnJustClickedRParen = True
            mshrRParentheses += 1

        End If

        EqualsButton.Focus()

    End Sub 'Code for the right parenthesis.

    Private Sub InverseCheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles InverseCheckBox.Click

        'Code for the inverse CheckBox.
        EqualsButton.Focus()

    End Sub

    Private Sub Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearButton.Click, ClearMenuItem.Click

        ExpressionTextBox.Text = ""
        Clear() 'Subroutine that clears everything.
        EqualsButton.Focus()

    End Sub 'Code for clearing all.

    Private Sub ClearAnswers(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ClearAnswersMenuItem.Click, ClearAnswerButton.Click

        AnswerTextBox.Text = "" 'Clears the answer history.
        mblnFirstAnswer = True 'Used to tell the CalculatorForm to insert the answer after next calculation with nothing else above it.
        EqualsButton.Focus()

    End Sub 'Code for clearing all historical answers.

    Private Sub ClearLastAnswer(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ClearLastAnswerButton.Click, ClearLastAnswerMenuItem.Click

        ' A single line would give a negative array size below, so that case clears everything
        ' instead.
        If AnswerTextBox.Lines.Length > 1 Then 'Makes sure that there is a multi-lined string before it does this.
            'Because VB.NET has no idea what a Visual 6 is, this is the method of deleting the last entry into a TextBox. All of the other
            'entrys (besides the last two) are copied into a string array and put into a copy of the answer TextBox's array.
            Dim strTemp(AnswerTextBox.Lines.Length - 2 - 1) As String
            ' Keeps all lines except the last two. Five lines leave three, and two lines leave
            ' none.
            Array.Copy(AnswerTextBox.Lines, strTemp, AnswerTextBox.Lines.Length - 2)
            AnswerTextBox.Lines = strTemp 'Replaces AnswerTextBox's array with the copied array.
            AnswerTextBox.SelectionStart = AnswerTextBox.Text.Length 'Selects the newly ended text.
            AnswerTextBox.ScrollToCaret()

        Else 'Else clears everything instead of attempting to use the above code on a single line string.
            AnswerTextBox.Text = ""
            mblnFirstAnswer = True
        End If

        EqualsButton.Focus()

    End Sub 'Code for clearing the last answer.

    Private Sub BackspaceButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackspaceButton.Click

        If ExpressionTextBox.Text = "" Then EqualsButton.Focus() : Exit Sub
        ' Right after a result, backspace only clears the shown expression.
        If mblnJustCalculated Then
            ExpressionTextBox.Text = ""
            mblnJustCalculated = False 'This prevents crashes.
            EqualsButton.Focus()
            Exit Sub
        End If

        'Relevaent code for the back button.
        Select Case True
            Case ExpressionTextBox.Text.EndsWith("E")
                ExpressionTextBox.Text = ExpressionTextBox.Text.Remove(ExpressionTextBox.Text.Length - 1, 1)
                ExpressionTextBox.SelectionStart = ExpressionTextBox.Text.Length
                ' This flag lives on the exponent slot, so it has to be cleared before the
                ' subscript steps back.
                mblnEEAdded(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = False
                ' Undoing E reverses both slot advances and returns to the mantissa's slot.
                mshrSubscript(mshrParenthesesSub) -= 1
                mchaOperationUsed(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = Nothing
                mshrSubscript(mshrParenthesesSub) -= 1
                mchaOperationUsed(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = Nothing
                mblnBeginningOfNumber = False
                ' Restores the flags of the mantissa's slot from the character in front of the
                ' removed E.
                If ExpressionTextBox.Text.EndsWith(System.Convert.ToChar(960)) OrElse ExpressionTextBox.Text.EndsWith("e") Then
                    mblnPiOrEAdded(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = True
                ElseIf ExpressionTextBox.Text.EndsWith(")") Then
                    mblnJustClickedRParen = True
                End If
                ' Reloads the mantissa so that editing continues on it as typed digits.
                mstrInput = mdblInput(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub))

            Case ExpressionTextBox.Text.EndsWith(System.Convert.ToChar(960)) 'Pi.
                ExpressionTextBox.Text = ExpressionTextBox.Text.Remove(ExpressionTextBox.Text.Length - 1, 1)
                ExpressionTextBox.SelectionStart = ExpressionTextBox.Text.Length
                ' A minus in front keeps its place in mstrInput, and the number counts as started,
                ' just as after typing the minus.
                If ExpressionTextBox.Text.EndsWith("-") Then
                    mstrInput = "-"
                Else : mstrInput = ""
                End If
                mblnPiOrEAdded(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = False
                If ExpressionTextBox.Text.EndsWith("-") = False Then mblnBeginningOfNumber = True

            Case ExpressionTextBox.Text.EndsWith("e") 'E.
                ExpressionTextBox.Text = ExpressionTextBox.Text.Remove(ExpressionTextBox.Text.Length - 1, 1)
                ExpressionTextBox.SelectionStart = ExpressionTextBox.Text.Length
                If ExpressionTextBox.Text.EndsWith("-") Then
                    mstrInput = "-"
                Else : mstrInput = ""
                End If
                mblnPiOrEAdded(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = False
                If ExpressionTextBox.Text.EndsWith("-") = False Then mblnBeginningOfNumber = True

            Case ExpressionTextBox.Text.EndsWith("+"), ExpressionTextBox.Text.EndsWith(System.Convert.ToChar(8211)), ExpressionTextBox.Text.EndsWith("*"), _
            ExpressionTextBox.Text.EndsWith("/"), ExpressionTextBox.Text.EndsWith("^") 'Operation.
                ExpressionTextBox.Text = ExpressionTextBox.Text.Remove(ExpressionTextBox.Text.Length - 1, 1)
                ExpressionTextBox.SelectionStart = ExpressionTextBox.Text.Length
                ' Steps back to the number in front of the operator and reloads it into mstrInput,
                ' so "12+" goes back to editing "12".
                mshrSubscript(mshrParenthesesSub) -= 1
                mstrInput = mdblInput(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub))
                mchaOperationUsed(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = Nothing
                mblnBeginningOfNumber = False
                ' Ans gets its value only when Equals reads the answer box, like a closed group.
                If ExpressionTextBox.Text = "Ans" Then mblnJustClickedRParen = True

            Case ExpressionTextBox.Text.EndsWith(")") 'RParen.
                ExpressionTextBox.Text = ExpressionTextBox.Text.Remove(ExpressionTextBox.Text.Length - 1, 1)
                ExpressionTextBox.SelectionStart = ExpressionTextBox.Text.Length
                mshrRParentheses -= 1
                mblnJustClickedRParen = False 'This can easily make the program crash before calculating after backspace is used.

                Dim shrParensThere As Short = mshrParenthesesSub
                For i As Integer = 0 To 10 'If the way that RParen is handled is somehow messed up, this figures out the problem.
                    ' Finds the plane that was closed into the current plane. If several match,
                    ' the last one wins, which is the highest-numbered of them.
                    If mshrRParenClicked(i) = shrParensThere + 1 Then mshrParenthesesSub = i
                Next

                ' Zero marks the plane as open again, so the backward walk in the ")" handler
                ' stops at it.
                mshrRParenClicked(mshrParenthesesSub) = 0
                mstrInput = mdblInput(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub))

            Case ExpressionTextBox.Text.EndsWith("(") 'LParen.

                ExpressionTextBox.Text = ExpressionTextBox.Text.Remove(ExpressionTextBox.Text.Length - 1, 1)
                ExpressionTextBox.SelectionStart = ExpressionTextBox.Text.Length
                ' The "(" being removed opened the current plane, so this steps back to the
                ' nearest open plane below it, the same way ")" does. The removed plane is always
                ' the highest number, so lowering the total frees it.
                Do
                    mshrParenthesesSub -= 1
                Loop Until mshrRParenClicked(mshrParenthesesSub) = 0 'Picks out the way to go backwards with the order of parentheses pairs. 
                'This is messy code but works.

                mshrParenthesesHere(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = Nothing
                mshrTotalParenthesesSub -= 1

                Select Case True
                    ' Strips the function name in front of the removed "(". The lengths are 1 for
                    ' the root sign, 2 for "ln", 3 for trigonometric names and 5 for an inverse
                    ' name with its suffix.
                    Case ExpressionTextBox.Text.EndsWith(System.Convert.ToChar(8730))
                        ExpressionTextBox.Text = ExpressionTextBox.Text.Remove(ExpressionTextBox.Text.Length - 1, 1)
                        ExpressionTextBox.SelectionStart = ExpressionTextBox.Text.Length
                    Case ExpressionTextBox.Text.EndsWith("ln")
                        ExpressionTextBox.Text = ExpressionTextBox.Text.Remove(ExpressionTextBox.Text.Length - 2, 2)
                        ExpressionTextBox.SelectionStart = ExpressionTextBox.Text.Length
                    Case ExpressionTextBox.Text.EndsWith("sin") OrElse ExpressionTextBox.Text.EndsWith("cos") OrElse ExpressionTextBox.Text.EndsWith("tan") OrElse _
                    ExpressionTextBox.Text.EndsWith("sec") OrElse ExpressionTextBox.Text.EndsWith("csc") OrElse ExpressionTextBox.Text.EndsWith("cot")
                        ExpressionTextBox.Text = ExpressionTextBox.Text.Remove(ExpressionTextBox.Text.Length - 3, 3)
                        ExpressionTextBox.SelectionStart = ExpressionTextBox.Text.Length
                    Case ExpressionTextBox.Text.EndsWith(System.Convert.ToChar(8254) & System.Convert.ToChar(185))
                        ExpressionTextBox.Text = ExpressionTextBox.Text.Remove(ExpressionTextBox.Text.Length - 5, 5)
                        ExpressionTextBox.SelectionStart = ExpressionTextBox.Text.Length
                End Select

                ' Restores the state that follows typing a minus sign.
                If ExpressionTextBox.Text.EndsWith("-") Then 'Allows for negatives before parentheses.
                    mblnBeginningOfNumber = False
                    mstrInput = "-"
                    mblnNegBeforeParen(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = False
                End If

            Case ExpressionTextBox.Text.EndsWith(".") 'Point.
                ExpressionTextBox.Text = ExpressionTextBox.Text.Remove(ExpressionTextBox.Text.Length - 1, 1)
                ExpressionTextBox.SelectionStart = ExpressionTextBox.Text.Length
                mblnPointAdded(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = False
                ' mstrInput mirrors the typed characters, so the last character is removed from
                ' both.
                mstrInput = mstrInput.Remove(mstrInput.Length - 1, 1)
                If mstrInput = "" Then mblnBeginningOfNumber = True
                ' As after a digit, the display-only "+" in front of the exponent goes too.
                If ExpressionTextBox.Text.EndsWith("E+") Then
                    ExpressionTextBox.Text = ExpressionTextBox.Text.Remove(ExpressionTextBox.Text.Length - 1, 1)
                    ExpressionTextBox.SelectionStart = ExpressionTextBox.Text.Length
                End If

            Case ExpressionTextBox.Text.EndsWith("-")
                ExpressionTextBox.Text = ExpressionTextBox.Text.Remove(ExpressionTextBox.Text.Length - 1, 1)
                ExpressionTextBox.SelectionStart = ExpressionTextBox.Text.Length
                mblnBeginningOfNumber = True
                mstrInput = mstrInput.Remove(mstrInput.Length - 1, 1)

            Case ExpressionTextBox.Text.EndsWith("Ans") 'Ans.
                ExpressionTextBox.Text = ""
                Clear()
                ExpressionTextBox.SelectionStart = ExpressionTextBox.Text.Length

            Case Else 'A number.
                ExpressionTextBox.Text = ExpressionTextBox.Text.Remove(ExpressionTextBox.Text.Length - 1, 1)

                ExpressionTextBox.SelectionStart = ExpressionTextBox.Text.Length
                mstrInput = mstrInput.Remove(mstrInput.Length - 1, 1)
                ' An empty mstrInput means the next key starts a new number.
                If mstrInput = "" Then mblnBeginningOfNumber = True

                ' Once the exponent digits are gone, the display-only "+" goes too. The text is
                ' left ending in "E", so the next backspace undoes E.
                If ExpressionTextBox.Text.EndsWith("E+") Then
                    ExpressionTextBox.Text = ExpressionTextBox.Text.Remove(ExpressionTextBox.Text.Length - 1, 1)
                    ExpressionTextBox.SelectionStart = ExpressionTextBox.Text.Length
                    mblnBeginningOfNumber = True
                End If

        End Select
        ' A lone minus left in front of the number is refused again, as right after typing it.
        mblnJustClickedNegative = (mstrInput = "-")

        EqualsButton.Focus()

    End Sub 'Code for the backspace button.

End Class

' Evaluates the expression that the keypad handlers have stored in form-level arrays, then writes
' the result to the expression box and the answer history; it also handles the angle-mode and
' opacity menus. Each parenthesis level has its own row of number slots in mdblInput. For each
' slot, mchaOperationUsed holds the operator that follows it, mshrParenthesesHere the level that
' fills it, and mstrMathFunction the function written before that parenthesis. EqualsButton_Click
' works from the highest level down to level 0. It folds each row by precedence, applies the
' pending function to the row's result and copies that value into the lower-level slot that opened
' the parenthesis. The trig branches read DegreesMenuItem.Checked, and the two angle-mode handlers
' keep it mutually exclusive with RadiansMenuItem.
Imports System.Math
Imports Microsoft.Win32
Imports System.Security.Permissions


Partial Public Class CalculatorForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Nothing is evaluated unless the entry is complete: the last number must be finished and
    ''' every opened parenthesis closed, otherwise the click does nothing. The main loop lowers
    ''' mshrTotalParenthesesSub once per level and leaves it below zero. The final value ends in the
    ''' last slot of level 0, mdblInput(0, mshrSubscript(0)). Clear runs after every evaluation that
    ''' passes the guard, and also after a failed answer recall.
    ''' </summary>
    Private Sub EqualsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EqualsButton.Click
        'Calculates all of the numbers and functions.

        Dim intPositions As Integer
        ' blnFoldedIntoLaterSlot(level, slot) becomes True once a slot's value has been consumed
        ' by an operator and the result stored further right, so later passes skip that slot when
        ' they look for a right-hand operand.
        Dim blnFoldedIntoLaterSlot As Boolean(,), intY As Integer
        Dim strMath As String
        Dim intA, intB As Integer
        Dim blnFound As Boolean

        'If answer button was used before in the expression, it checks the answer textbox right before the equals button is clicked
        ' for answers to put into the expression before it is calculated.
        If mblnUsedAnsFunction Then
            ' An empty history, or one whose last entry ended in Error or Undefined, has no number
            ' to recall, so the expression is closed with "=Error" and recorded in the history
            ' instead.
            If AnswerTextBox.Text = "" OrElse AnswerTextBox.Text.EndsWith("Error") OrElse AnswerTextBox.Text.EndsWith("Undefined") Then
                MessageBox.Show("There are no answers in the answer box.", "Numero", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ExpressionTextBox.Text &= "=Error"
                ' The last answer may be Error or Undefined, so the history is kept.
                If Not mblnFirstAnswer Then AnswerTextBox.Text &= vbCrLf & vbCrLf
                AnswerTextBox.Text &= ExpressionTextBox.Text
                Clear()
                ' Setting mblnJustCalculated here means the output block near the end skips
                ' appending a second result if the guard below still passes.
                mblnJustCalculated = True : mblnFirstAnswer = False
            Else
                Dim intLast As Integer
                ' The last "=" in the history comes just before the most recent answer; for
                ' "2+3=5" the index is 3 and the selected text is "5".
                intLast = AnswerTextBox.Text.LastIndexOf("=")
                AnswerTextBox.Select(intLast + 1, AnswerTextBox.Text.Length) 'Selects the numbers behind the equals sign in the answer box.
                ' The recalled answer always goes into the first slot of level 0, so it becomes
                ' the first operand of the outermost expression.
                mdblInput(0, 0) = Convert.ToDouble(AnswerTextBox.SelectedText)
            End If
        End If

        'Checks to see if the expression can be calculated.
        If Not mblnBeginningOfNumber AndAlso Not mblnJustClickedNegative AndAlso mstrInput <> "." AndAlso mstrInput <> "-." AndAlso _
        mshrRParentheses = mshrTotalParenthesesSub Then
            ' Fresh flags for every calculation. The bounds allow levels 0 to 10 and slots 0 to
            ' 30; the passes below read intA+1 up to 30.
            ReDim blnFoldedIntoLaterSlot(10, 30)
            'Puts the last number in the parentheses subscript of the mdblInput into the array.
            If Not mblnJustClickedRParen Then
                ' After a closing parenthesis, the slot is filled later from the inner level's
                ' result, so a typed number is parsed here only when the entry did not end with
                ' ")".
                mdblInput(mshrParenthesesSub, mshrSubscript(mshrParenthesesSub)) = Convert.ToDouble(mstrInput)
            End If
            'Calculates the exponents.
            Do
                ' Slots run from 0 to 30, and each operator at slot intA joins that slot with a
                ' later one, so intA stops at 29. Exponents fold left to right into the next slot:
                ' for 2^3^2 in slots 0 to 2, slot 1 becomes 8 and then slot 2 becomes 8^2 = 64.
                For intA = 0 To 29
                    If mchaOperationUsed(mshrTotalParenthesesSub, intA) = "^" Then
                        mdblInput(mshrTotalParenthesesSub, intA + 1) = mdblInput(mshrTotalParenthesesSub, intA) ^ mdblInput(mshrTotalParenthesesSub, intA + 1)
                        blnFoldedIntoLaterSlot(mshrTotalParenthesesSub, intA) = True

                        ' When the base is negative and is not a parenthesis result
                        ' (mshrParenthesesHere is 0), a positive result is negated. So -2^2 gives
                        ' -4, while (-2)^2 keeps 4, and -2^3 stays -8 because its result is not
                        ' positive.
                        If mdblInput(mshrTotalParenthesesSub, intA) < 0 AndAlso mshrParenthesesHere(mshrTotalParenthesesSub, intA) = 0 AndAlso mdblInput(mshrTotalParenthesesSub, intA + 1) > 0 Then
                            mdblInput(mshrTotalParenthesesSub, intA + 1) = mdblInput(mshrTotalParenthesesSub, intA + 1) * -1
                        End If
                    End If
                Next

                'Calculates the multiplication and the divisions.
                For intA = 0 To 29
                    ' The right operand is the first slot after intA that no exponent has folded.
                    ' In 2*3^2 the pass skips slot 1 and multiplies 2 by the 9 now in slot 2. The
                    ' pass runs left to right, so 8/2*2 gives 4 in slot 1 and then 8 in slot 2.
                    If mchaOperationUsed(mshrTotalParenthesesSub, intA) = "*" OrElse mchaOperationUsed(mshrTotalParenthesesSub, intA) = "/" Then
                        If mchaOperationUsed(mshrTotalParenthesesSub, intA) = "*" Then
                            intB = 1 : blnFound = False
                            Do
                                If Not blnFoldedIntoLaterSlot(mshrTotalParenthesesSub, intA + intB) Then
                                    mdblInput(mshrTotalParenthesesSub, intA + intB) = mdblInput(mshrTotalParenthesesSub, intA) * mdblInput(mshrTotalParenthesesSub, intA + intB)
                                    ' This mark lets the addition pass skip the consumed slot: in
                                    ' 1+2*3, slot 1 is marked, so the 1 is added to the 6 in slot
                                    ' 2 and the result is 7.
                                    blnFoldedIntoLaterSlot(mshrTotalParenthesesSub, intA) = True
                                    blnFound = True
                                End If
                                intB += 1
                            Loop Until blnFound = True
                        End If
                        If mchaOperationUsed(mshrTotalParenthesesSub, intA) = "/" Then
                            intB = 1 : blnFound = False
                            Do
                                If Not blnFoldedIntoLaterSlot(mshrTotalParenthesesSub, intA + intB) Then
                                    ' Dividing doubles by zero gives an infinity or NaN instead of
                                    ' raising an error; only NaN is reported as "Undefined"
                                    ' further down.
                                    mdblInput(mshrTotalParenthesesSub, intA + intB) = mdblInput(mshrTotalParenthesesSub, intA) / mdblInput(mshrTotalParenthesesSub, intA + intB)
                                    blnFoldedIntoLaterSlot(mshrTotalParenthesesSub, intA) = True
                                    blnFound = True
                                End If
                                intB += 1
                            Loop Until blnFound = True
                        End If
                    End If
                Next

                'Calculates the addition and the subtraction.
                For intA = 0 To 29
                    ' Subtraction is matched by the character ChrW(8211), not by "-".
                    If mchaOperationUsed(mshrTotalParenthesesSub, intA) = "+" OrElse mchaOperationUsed(mshrTotalParenthesesSub, intA) = ChrW(8211) Then
                        If mchaOperationUsed(mshrTotalParenthesesSub, intA) = "+" Then
                            intB = 1 : blnFound = False
                            Do
                                ' The addition and subtraction passes set no fold flags. Each
                                ' result moves one slot to the right, where the next operator
                                ' picks it up: 10, 3 and 2 joined by subtract and add give 7 in
                                ' slot 1, then 9 in slot 2, the row's last slot.
                                If Not blnFoldedIntoLaterSlot(mshrTotalParenthesesSub, intA + intB) Then
                                    mdblInput(mshrTotalParenthesesSub, intA + intB) = mdblInput(mshrTotalParenthesesSub, intA) + mdblInput(mshrTotalParenthesesSub, intA + intB)
                                    blnFound = True
                                End If
                                intB += 1
                            Loop Until blnFound = True
                        End If
                        If mchaOperationUsed(mshrTotalParenthesesSub, intA) = ChrW(8211) Then
                            intB = 1 : blnFound = False
                            Do
                                If Not blnFoldedIntoLaterSlot(mshrTotalParenthesesSub, intA + intB) Then
                                    mdblInput(mshrTotalParenthesesSub, intA + intB) = mdblInput(mshrTotalParenthesesSub, intA) - mdblInput(mshrTotalParenthesesSub, intA + intB)
                                    blnFound = True
                                End If
                                intB += 1
                            Loop Until blnFound = True
                        End If
                    End If
                Next

                'The parentheses calculations and function calculations.  Places the answer of the parentheses calculation back
                ' into the main equation.
                intY = 1
                ' Level 0 is the outermost expression and has no parent slot, so the function and
                ' copy-down step runs only for inner levels.
                If mshrTotalParenthesesSub > 0 Then
                    blnFound = False
                    Do
                        'Finds where a parentheses calculation in the next parentheses is.
                        For intPositions = 0 To 30
                            ' The slot this level fills may sit in any lower-numbered level, not
                            ' only the one just below. The search walks down one level per intY
                            ' until it finds a slot whose mshrParenthesesHere equals this level's
                            ' number.
                            If mshrParenthesesHere(mshrTotalParenthesesSub - intY, intPositions) = mshrTotalParenthesesSub Then
                                'Calculates the functions.
                                strMath = mstrMathFunction(mshrTotalParenthesesSub - intY, intPositions)
                                ' Each branch rewrites the row's result in place. A name with a
                                ' leading "-" applies the function and then negates it, so "-sqrt"
                                ' of 9 gives -3.
                                If strMath = "sqrt" OrElse strMath = "-sqrt" Then
                                    mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) = Sqrt(mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)))
                                    If mstrMathFunction(mshrTotalParenthesesSub - intY, intPositions).StartsWith("-") Then
                                        mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) *= -1
                                    End If
                                ElseIf strMath = "ln" OrElse strMath = "-ln" Then
                                    mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) = Log(mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)))
                                    If mstrMathFunction(mshrTotalParenthesesSub - intY, intPositions).StartsWith("-") Then
                                        mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) *= -1
                                    End If
                                ElseIf strMath = "sin" OrElse strMath = "-sin" Then
                                    ' In degree mode the argument is first converted to radians,
                                    ' so 90 becomes π/2 before Sin.
                                    If DegreesMenuItem.Checked Then
                                        mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) = Math.PI * mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) / 180
                                    End If
                                    mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) = Sin(mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)))
                                    ' Results within 9e-10 of zero are set to 0, so floating-point
                                    ' residue such as Sin(π) ≈ 1.2e-16 from 180 degrees shows as
                                    ' 0.
                                    If Abs(mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub))) <= 0.0000000009 Then
                                        mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) = 0
                                    End If
                                    If mstrMathFunction(mshrTotalParenthesesSub - intY, intPositions).StartsWith("-") Then
                                        mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) *= -1
                                    End If
                                ElseIf strMath = "cos" OrElse strMath = "-cos" Then
                                    If DegreesMenuItem.Checked Then
                                        mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) = Math.PI * mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) / 180
                                    End If
                                    mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) = Cos(mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)))
                                    If Abs(mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub))) <= 0.0000000009 Then
                                        mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) = 0
                                    End If
                                    If mstrMathFunction(mshrTotalParenthesesSub - intY, intPositions).StartsWith("-") Then
                                        mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) *= -1
                                    End If
                                ElseIf strMath = "tan" OrElse strMath = "-tan" Then
                                    If DegreesMenuItem.Checked Then
                                        mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) = Math.PI * mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) / 180
                                    End If
                                    mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) = Tan(mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)))
                                    If Abs(mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub))) <= 0.0000000009 Then
                                        mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) = 0
                                    End If
                                    ' Tan at 90 degrees returns a huge finite number (about
                                    ' 1.6e16) rather than an infinity, so any magnitude of 1e9 or
                                    ' more is turned into NaN and later shown as "Undefined".
                                    If Abs(mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub))) >= 1000000000 Then
                                        mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) = Double.NaN
                                    End If
                                    If mstrMathFunction(mshrTotalParenthesesSub - intY, intPositions).StartsWith("-") Then
                                        mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) *= -1
                                    End If
                                ElseIf strMath = "csc" OrElse strMath = "-csc" Then
                                    If DegreesMenuItem.Checked Then
                                        mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) = Math.PI * mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) / 180
                                    End If
                                    ' csc has no snap to zero: the reciprocal of a near-zero sine,
                                    ' such as at 180 degrees, exceeds 1e9 and becomes NaN.
                                    mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) = 1 / Sin(mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)))
                                    If Abs(mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub))) >= 1000000000 Then
                                        mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) = Double.NaN
                                    End If
                                    If mstrMathFunction(mshrTotalParenthesesSub - intY, intPositions).StartsWith("-") Then
                                        mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) *= -1
                                    End If
                                ElseIf strMath = "sec" OrElse strMath = "-sec" Then
                                    If DegreesMenuItem.Checked Then
                                        mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) = Math.PI * mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) / 180
                                    End If
                                    ' sec at 90 degrees divides by a cosine of about 6e-17, so the
                                    ' result passes 1e9 and becomes NaN.
                                    mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) = 1 / Cos(mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)))
                                    If Abs(mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub))) >= 1000000000 Then
                                        mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) = Double.NaN
                                    End If
                                    If mstrMathFunction(mshrTotalParenthesesSub - intY, intPositions).StartsWith("-") Then
                                        mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) *= -1
                                    End If
                                ElseIf strMath = "cot" OrElse strMath = "-cot" Then
                                    If DegreesMenuItem.Checked Then
                                        mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) = Math.PI * mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) / 180
                                    End If
                                    ' The zero snap makes cot at 90 degrees show 0 instead of
                                    ' about 6e-17; the later check turns cot at 0 or 180 degrees
                                    ' into NaN.
                                    mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) = 1 / Tan(mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)))
                                    If Abs(mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub))) <= 0.0000000009 Then
                                        mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) = 0
                                    End If
                                    If Abs(mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub))) >= 1000000000 Then
                                        mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) = Double.NaN
                                    End If

                                    If mstrMathFunction(mshrTotalParenthesesSub - intY, intPositions).StartsWith("-") Then
                                        mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) *= -1
                                    End If
                                ElseIf strMath = "asin" OrElse strMath = "-asin" Then
                                    ' Inverse functions convert their radian result to degrees
                                    ' afterward, so asin(1) gives 90 in degree mode. Asin and Acos
                                    ' return NaN for inputs outside -1 to 1, which displays as
                                    ' "Undefined".
                                    mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) = Asin(mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)))
                                    If DegreesMenuItem.Checked Then
                                        mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) = 180 * mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) / Math.PI
                                    End If
                                    If mstrMathFunction(mshrTotalParenthesesSub - intY, intPositions).StartsWith("-") Then
                                        mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) *= -1
                                    End If
                                ElseIf strMath = "acos" OrElse strMath = "-acos" Then
                                    mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) = Acos(mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)))
                                    If DegreesMenuItem.Checked Then
                                        mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) = 180 * mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) / Math.PI
                                    End If
                                    If mstrMathFunction(mshrTotalParenthesesSub - intY, intPositions).StartsWith("-") Then
                                        mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) *= -1
                                    End If
                                ElseIf strMath = "atan" OrElse strMath = "-atan" Then
                                    mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) = Atan(mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)))
                                    If DegreesMenuItem.Checked Then
                                        mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) = 180 * mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) / Math.PI
                                    End If
                                    If mstrMathFunction(mshrTotalParenthesesSub - intY, intPositions).StartsWith("-") Then
                                        mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) *= -1
                                    End If
                                ElseIf strMath = "acsc" OrElse strMath = "-acsc" Then
                                    ' acsc uses the reciprocal identity asin(1/x): acsc(2) =
                                    ' asin(0.5), which gives 30 in degree mode. asec and acot
                                    ' below use Acos and Atan the same way.
                                    mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) = 1 / mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub))
                                    mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) = Asin(mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)))
                                    If DegreesMenuItem.Checked Then
                                        mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) = 180 * mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) / Math.PI
                                    End If
                                    If mstrMathFunction(mshrTotalParenthesesSub - intY, intPositions).StartsWith("-") Then
                                        mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) *= -1
                                    End If
                                ElseIf strMath = "asec" OrElse strMath = "-asec" Then
                                    mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) = 1 / mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub))
                                    mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) = Acos(mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)))
                                    If DegreesMenuItem.Checked Then
                                        mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) = 180 * mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) / Math.PI
                                    End If
                                    If mstrMathFunction(mshrTotalParenthesesSub - intY, intPositions).StartsWith("-") Then
                                        mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) *= -1
                                    End If
                                ElseIf strMath = "acot" OrElse strMath = "-acot" Then
                                    mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) = 1 / mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub))
                                    mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) = Atan(mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)))
                                    If DegreesMenuItem.Checked Then
                                        mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) = 180 * mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) / Math.PI
                                    End If
                                    If mstrMathFunction(mshrTotalParenthesesSub - intY, intPositions).StartsWith("-") Then
                                        mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub)) *= -1
                                    End If
                                End If

                                ' The row's result replaces the value in the parent slot. The
                                ' negation flag for that slot is applied after the function, so a
                                ' minus typed before a parenthesis flips the whole bracketed
                                ' value.
                                mdblInput(mshrTotalParenthesesSub - intY, intPositions) = mdblInput(mshrTotalParenthesesSub, mshrSubscript(mshrTotalParenthesesSub))
                                ' A match ends the Do after this For finishes. If no slot at this
                                ' lower level matched, intY grows and the next level down is
                                ' searched.
                                blnFound = True 'Perfroms the Do statment for the calculations inside of the parentheses.
                                If mblnNegBeforeParen(mshrTotalParenthesesSub - intY, intPositions) Then
                                    mdblInput(mshrTotalParenthesesSub - intY, intPositions) = mdblInput(mshrTotalParenthesesSub - intY, intPositions) * -1
                                End If
                            End If
                        Next
                        intY += 1 'changes y to the next parentheses.
                    Loop Until blnFound = True
                End If
                'Changes the parentheses back to the original.
                mshrTotalParenthesesSub -= 1S
            Loop While mshrTotalParenthesesSub >= 0S ' changes the total parentheses to see if that series of parentheses has 
            'been calculated.
            If ExpressionTextBox.Text <> "" Then
                If Not mblnJustCalculated Then
                    ' Only NaN is written as "Undefined"; every other value, including an infinity
                    ' from division by zero, is formatted by CStr.
                    If Double.IsNaN(mdblInput(0, mshrSubscript(0))) Then
                        ExpressionTextBox.Text &= "=Undefined"
                    Else
                        ExpressionTextBox.Text &= "=" & CStr(mdblInput(0, mshrSubscript(0)))
                    End If
                    ' Putting the caret at the end keeps the appended result in view.
                    ExpressionTextBox.SelectionStart = ExpressionTextBox.Text.Length
                    ' Every history entry after the first is separated by a blank line, and
                    ' mblnFirstAnswer is cleared once the first entry has been written.
                    If Not mblnFirstAnswer Then AnswerTextBox.Text &= vbCrLf & vbCrLf
                    AnswerTextBox.Text &= ExpressionTextBox.Text
                    AnswerTextBox.SelectionStart = AnswerTextBox.Text.Length
                    AnswerTextBox.ScrollToCaret()
                    mblnFirstAnswer = False
                End If
            End If
            Clear() 'Clears the expression textbox.
            mblnJustCalculated = True
        End If
    End Sub

    ''' <summary>
    ''' The evaluator reads only DegreesMenuItem.Checked, so this check decides whether trig
    ''' arguments and inverse-trig results are converted. Unchecking radians keeps the two menu
    ''' items from both showing as selected.
    ''' </summary>
    Private Sub DegreesMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DegreesMenuItem.Click
        'Makes the Degree menu item checked. 
        DegreesMenuItem.Checked = True
        RadiansMenuItem.Checked = False
    End Sub

    ''' <summary>
    ''' Clearing the degrees check sends all trig input and inverse-trig output through the
    ''' evaluator unconverted, as radians.
    ''' </summary>
    Private Sub RadiansMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadiansMenuItem.Click
        'Makes the Radians menu item checked.
        RadiansMenuItem.Checked = True
        DegreesMenuItem.Checked = False
    End Sub

    ''' <summary>
    ''' Shows the opacity dialog modally and, on OK, moves the form's Opacity one percent at a time
    ''' from its current value to the chosen one. Cancel leaves the opacity unchanged.
    ''' </summary>
    Private Sub OpacityMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpacityMenuItem.Click
        Dim dblTarget As Double, intNum As Integer

        'Shows the opacity form.
        Dim OpacityForm As New OpacityForm(Me)
        ' ShowDialog blocks until the dialog closes, so the value and DialogResult read below are
        ' final.
        OpacityForm.ShowDialog()

        'Checks that the ok button was clicked.
        If OpacityForm.DialogResult = DialogResult.OK Then
            ' The dialog gives a whole percent, so 75 becomes an Opacity of 0.75 on the next line.
            mshrOpacity = Val(OpacityForm.OpacityNumericUpDown.Text)
            ' VB's / operator returns a Double even for whole-number operands, so 75 gives 0.75
            ' with no truncation.
            dblTarget = mshrOpacity / 100

            'Fades away the Calculator application based on the original opacity and the end opacity.
            If Opacity > dblTarget Then
                ' CInt rounds to the nearest whole number, which absorbs floating-point drift in
                ' Opacity*100; for example, 0.29*100 is 28.999999999999996 and rounds to 29.
                ' Fading from 1.0 to 0.5 sets 100, 99 and so on down to 50, which is 51
                ' assignments with no pause between them.
                For intNum = CInt(Opacity * 100) To CInt(dblTarget * 100) Step -1
                    Opacity = intNum / 100
                Next
            Else
                ' When the target equals the current opacity, this branch runs and its loop
                ' executes once, setting the same value again.
                For intNum = CInt(Opacity * 100) To CInt(dblTarget * 100) Step 1
                    Opacity = intNum / 100
                Next
            End If
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' after its value has been read.
        OpacityForm.Dispose()
    End Sub
End Class

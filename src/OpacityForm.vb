'Allows user to change the opacity of the calculator.
Public Class OpacityForm
    Inherits System.Windows.Forms.Form

    Dim CalculatorForm As CalculatorForm

    Public Sub New(ByVal CalculatorFormVar As CalculatorForm)

        ' Load reads this form's Opacity, so the argument must not be Nothing.
        CalculatorForm = CalculatorFormVar
        InitializeComponent()
    End Sub

    '---------------------------------------------------------------------------------------------------
    '-----------------------------------Class Variables-------------------------------------------------
    '---------------------------------------------------------------------------------------------------

    Private mblnUsedKeyboard As Boolean

    '---------------------------------------------------------------------------------------------------
    '-----------------------------------Class Event Handlers--------------------------------------------
    '---------------------------------------------------------------------------------------------------

    'Prevents user from entering . in the control.
    Private Sub OpacityNumericUpDown_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles OpacityNumericUpDown.KeyPress

        ' Blocking the decimal point keeps the value a whole percentage.
        If e.KeyChar = "."c Then e.Handled = True

        mblnUsedKeyboard = True 'Set so that highlighting text doesn´t start over when user is doing stuff with keyboard.
    End Sub

    'Highlights the text when the text changes.
    Private Sub OpacityNumericUpDown_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpacityNumericUpDown.TextChanged

        If Not mblnUsedKeyboard Then    'If we used the keyboard, don´t start highlighting over.
            HighlightText()
        End If

        ' KeyPress runs before TextChanged, so the flag skips re-highlighting only for the
        ' change caused by one keystroke; changes from the spin buttons or arrow keys still
        ' re-highlight.
        mblnUsedKeyboard = False    'Reset back to false.
    End Sub

    'Highlights the text when the control gets focus.
    Private Sub OpacityNumericUpDown_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpacityNumericUpDown.GotFocus
        HighlightText()
    End Sub

    'Makes sure the number is within the valid range and closes the form
    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' Typed text can fall outside the control's 10 to 100 range until the control
        ' validates it, so the text is clamped here before the caller reads it.
        If OpacityNumericUpDown.Text < 10 Then      'Make sure opacity is above or equal to 10
            OpacityNumericUpDown.Text = 10
        ElseIf OpacityNumericUpDown.Text > 100 Then 'Make sure opacity is within 100 or below
            OpacityNumericUpDown.Text = 100
        End If

        ' The caller checks DialogResult to decide whether to apply the value.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    'Closes the form.
    Private Sub CancelButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    'Sets the value of the control to the current opacity.
    Private Sub OpacityForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        OpacityNumericUpDown.Text = CalculatorForm.Opacity * 100    'Opacity is a fraction such as .8, so .8 * 100 is 80% opacity
        HighlightText()
    End Sub

    '---------------------------------------------------------------------------------------------------
    '-----------------------------------Private Subs----------------------------------------------------
    '---------------------------------------------------------------------------------------------------

    Private Sub HighlightText()

        ' Selecting all the text lets the next typed digit replace the whole value.
        OpacityNumericUpDown.Select(0, OpacityNumericUpDown.Text.Length)
    End Sub
End Class

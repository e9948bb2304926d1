' Lets the user set the colors of the form, its buttons and its two text boxes, along with the
' always-on-top and fade options, from menu items, and maps keyboard keys to the calculator's
' buttons. All choices are written to settings.dat next to the executable when the form closes and
' read back in the same order when it loads. EqualsButton's back color is the only button color
' that is saved, so every button-color path keeps all the buttons matched to EqualsButton. The
' opacity percentage in mshrOpacity drives both the fade-in timer and the fade-out on close. Clear
' resets the arrays and flags used while an expression is being built.
Imports System.IO

Partial Public Class CalculatorForm
    Inherits System.Windows.Forms.Form

#Region " Styling and Settings "
    ''' <summary>
    ''' Before the background dialog opens, every button is set to EqualsButton's current color,
    ''' keeping the buttons matched to the one color that Closing saves. The dialog is then seeded
    ''' with the form's own back color. The ShowDialog result is not checked, so whatever Color
    ''' holds afterward becomes the form's back color.
    ''' </summary>
    Private Sub ChangeBackgroundMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeBackgroundMenuItem.Click
        'Changes the background color of the program
        'Change all button colors to the new background color so that the claculate does not look strange
        CalculatorColorDialog.Color = EqualsButton.BackColor
        OneButton.BackColor = CalculatorColorDialog.Color
        TwoButton.BackColor = CalculatorColorDialog.Color
        ThreeButton.BackColor = CalculatorColorDialog.Color
        FourButton.BackColor = CalculatorColorDialog.Color
        FiveButton.BackColor = CalculatorColorDialog.Color
        SixButton.BackColor = CalculatorColorDialog.Color
        SevenButton.BackColor = CalculatorColorDialog.Color
        EightButton.BackColor = CalculatorColorDialog.Color
        NineButton.BackColor = CalculatorColorDialog.Color
        ZeroButton.BackColor = CalculatorColorDialog.Color
        PointButton.BackColor = CalculatorColorDialog.Color
        NegativeButton.BackColor = CalculatorColorDialog.Color
        AddButton.BackColor = CalculatorColorDialog.Color
        SubtractButton.BackColor = CalculatorColorDialog.Color
        MultiplyButton.BackColor = CalculatorColorDialog.Color
        DivideButton.BackColor = CalculatorColorDialog.Color
        ExponentButton.BackColor = CalculatorColorDialog.Color
        LeftParenthesisButton.BackColor = CalculatorColorDialog.Color
        RightParenthesisButton.BackColor = CalculatorColorDialog.Color
        PiButton.BackColor = CalculatorColorDialog.Color
        EEButton.BackColor = CalculatorColorDialog.Color
        SquareRootButton.BackColor = CalculatorColorDialog.Color
        EButton.BackColor = CalculatorColorDialog.Color
        LnButton.BackColor = CalculatorColorDialog.Color
        SinButton.BackColor = CalculatorColorDialog.Color
        CosButton.BackColor = CalculatorColorDialog.Color
        TanButton.BackColor = CalculatorColorDialog.Color
        CscButton.BackColor = CalculatorColorDialog.Color
        SecButton.BackColor = CalculatorColorDialog.Color
        CotButton.BackColor = CalculatorColorDialog.Color
        EqualsButton.BackColor = CalculatorColorDialog.Color
        ClearButton.BackColor = CalculatorColorDialog.Color
        BackspaceButton.BackColor = CalculatorColorDialog.Color
        ClearAnswerButton.BackColor = CalculatorColorDialog.Color
        ClearLastAnswerButton.BackColor = CalculatorColorDialog.Color
        'Changes the background color
        CalculatorColorDialog.Color = Me.BackColor
        ' Reuses the same CalculatorColorDialog that the button step just used, so Color must be
        ' reset to Me.BackColor first or the dialog would open showing the button color.
        CalculatorColorDialog.ShowDialog()
        Me.BackColor = CalculatorColorDialog.Color
    End Sub

    ''' <summary>
    ''' SystemColors.Control is a system color, so it follows the current Windows theme rather than
    ''' a fixed ARGB value.
    ''' </summary>
    Private Sub DefaultBackgroundMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultBackgroundMenuItem.Click
        'Returns the background color of the program to its original color
        Me.BackColor = SystemColors.Control
    End Sub

    ''' <summary>
    ''' The dialog is seeded with EqualsButton's color because that is the one button color
    ''' persisted, and Load copies it to every other button. The result of ShowDialog is not
    ''' checked, so the color left in the dialog is applied to every listed button.
    ''' </summary>
    Private Sub ChangeButtonMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeButtonMenuItem.Click
        'Changes the color of all the number buttons
        CalculatorColorDialog.Color = EqualsButton.BackColor
        CalculatorColorDialog.ShowDialog()
        OneButton.BackColor = CalculatorColorDialog.Color
        TwoButton.BackColor = CalculatorColorDialog.Color
        ThreeButton.BackColor = CalculatorColorDialog.Color
        FourButton.BackColor = CalculatorColorDialog.Color
        FiveButton.BackColor = CalculatorColorDialog.Color
        SixButton.BackColor = CalculatorColorDialog.Color
        SevenButton.BackColor = CalculatorColorDialog.Color
        EightButton.BackColor = CalculatorColorDialog.Color
        NineButton.BackColor = CalculatorColorDialog.Color
        ZeroButton.BackColor = CalculatorColorDialog.Color
        PointButton.BackColor = CalculatorColorDialog.Color
        NegativeButton.BackColor = CalculatorColorDialog.Color
        AddButton.BackColor = CalculatorColorDialog.Color
        SubtractButton.BackColor = CalculatorColorDialog.Color
        MultiplyButton.BackColor = CalculatorColorDialog.Color
        DivideButton.BackColor = CalculatorColorDialog.Color
        ExponentButton.BackColor = CalculatorColorDialog.Color
        LeftParenthesisButton.BackColor = CalculatorColorDialog.Color
        RightParenthesisButton.BackColor = CalculatorColorDialog.Color
        PiButton.BackColor = CalculatorColorDialog.Color
        EEButton.BackColor = CalculatorColorDialog.Color
        SquareRootButton.BackColor = CalculatorColorDialog.Color
        EButton.BackColor = CalculatorColorDialog.Color
        LnButton.BackColor = CalculatorColorDialog.Color
        SinButton.BackColor = CalculatorColorDialog.Color
        CosButton.BackColor = CalculatorColorDialog.Color
        TanButton.BackColor = CalculatorColorDialog.Color
        CscButton.BackColor = CalculatorColorDialog.Color
        SecButton.BackColor = CalculatorColorDialog.Color
        CotButton.BackColor = CalculatorColorDialog.Color
        ' EqualsButton must get the new color too: it is the one button color Closing writes, and
        ' Load spreads it back to all the others.
        EqualsButton.BackColor = CalculatorColorDialog.Color
        ClearButton.BackColor = CalculatorColorDialog.Color
        BackspaceButton.BackColor = CalculatorColorDialog.Color
        ClearAnswerButton.BackColor = CalculatorColorDialog.Color
        ClearLastAnswerButton.BackColor = CalculatorColorDialog.Color
    End Sub

    ''' <summary>
    ''' Resets the same set of buttons that ChangeButtonMenuItem_Click colors, EqualsButton
    ''' included, so the saved EqualsButton color also returns to the system default on the next
    ''' close.
    ''' </summary>
    Private Sub DefaultButtonMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultButtonMenuItem.Click
        'Returns the color of the number buttons to their original colors
        OneButton.BackColor = SystemColors.Control
        TwoButton.BackColor = SystemColors.Control
        ThreeButton.BackColor = SystemColors.Control
        FourButton.BackColor = SystemColors.Control
        FiveButton.BackColor = SystemColors.Control
        SixButton.BackColor = SystemColors.Control
        SevenButton.BackColor = SystemColors.Control
        EightButton.BackColor = SystemColors.Control
        NineButton.BackColor = SystemColors.Control
        ZeroButton.BackColor = SystemColors.Control
        PointButton.BackColor = SystemColors.Control
        NegativeButton.BackColor = SystemColors.Control
        AddButton.BackColor = SystemColors.Control
        SubtractButton.BackColor = SystemColors.Control
        MultiplyButton.BackColor = SystemColors.Control
        DivideButton.BackColor = SystemColors.Control
        ExponentButton.BackColor = SystemColors.Control
        LeftParenthesisButton.BackColor = SystemColors.Control
        RightParenthesisButton.BackColor = SystemColors.Control
        PiButton.BackColor = SystemColors.Control
        EEButton.BackColor = SystemColors.Control
        SquareRootButton.BackColor = SystemColors.Control
        EButton.BackColor = SystemColors.Control
        LnButton.BackColor = SystemColors.Control
        SinButton.BackColor = SystemColors.Control
        CosButton.BackColor = SystemColors.Control
        TanButton.BackColor = SystemColors.Control
        CscButton.BackColor = SystemColors.Control
        SecButton.BackColor = SystemColors.Control
        CotButton.BackColor = SystemColors.Control
        EqualsButton.BackColor = SystemColors.Control
        ClearButton.BackColor = SystemColors.Control
        BackspaceButton.BackColor = SystemColors.Control
        ClearAnswerButton.BackColor = SystemColors.Control
        ClearLastAnswerButton.BackColor = SystemColors.Control
    End Sub

    ''' <summary>
    ''' Seeds the dialog with the expression box's current color so the user starts from what is
    ''' shown; the dialog's result is not checked before it is applied.
    ''' </summary>
    Private Sub ChangeExpressionBoxMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeExpressionBoxMenuItem.Click
        'Changes the background color of the expression box
        CalculatorColorDialog.Color = ExpressionTextBox.BackColor
        CalculatorColorDialog.ShowDialog()
        ExpressionTextBox.BackColor = CalculatorColorDialog.Color
    End Sub

    ''' <summary>
    ''' The expression box's default is SystemColors.Window, not Control, which is the usual
    ''' text-box background.
    ''' </summary>
    Private Sub DefaultExpressionBoxMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultExpressionBoxMenuItem.Click
        'Returns the background color of the expression box to its original color
        ExpressionTextBox.BackColor = SystemColors.Window
    End Sub

    ''' <summary>
    ''' Same pattern as the expression box: seed the dialog with the answer box's current color,
    ''' show it, then apply whatever Color holds.
    ''' </summary>
    Private Sub ChangeAnswerBoxMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeAnswerBoxMenuItem.Click
        'Changes the background color of the answer box
        CalculatorColorDialog.Color = AnswerTextBox.BackColor
        CalculatorColorDialog.ShowDialog()
        AnswerTextBox.BackColor = CalculatorColorDialog.Color
    End Sub

    ''' <summary>
    ''' The answer box's default is the fixed color YellowGreen rather than a system color.
    ''' </summary>
    Private Sub DefaultAnswerBoxMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultAnswerBoxMenuItem.Click
        'Returns the answer box to its original backgound color
        AnswerTextBox.BackColor = Color.YellowGreen

    End Sub

    ''' <summary>
    ''' Only Me.ForeColor is saved by Closing; the two text boxes are given the same color here and
    ''' again in Load, which copies the form's ForeColor into them.
    ''' </summary>
    Private Sub ChangeTextMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeTextMenuItem.Click
        'Changes the text color of the calculator and its text boxes
        CalculatorColorDialog.Color = Me.ForeColor
        CalculatorColorDialog.ShowDialog()
        Me.ForeColor = CalculatorColorDialog.Color
        ExpressionTextBox.ForeColor = CalculatorColorDialog.Color
        AnswerTextBox.ForeColor = CalculatorColorDialog.Color
    End Sub

    ''' <summary>
    ''' All three text colors go back to SystemColors.ControlText, matching how Load derives the
    ''' text boxes' colors from the form's.
    ''' </summary>
    Private Sub DefaultTextMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultTextMenuItem.Click
        'Returns the text colors to their original colors
        Me.ForeColor = SystemColors.ControlText
        ExpressionTextBox.ForeColor = SystemColors.ControlText
        AnswerTextBox.ForeColor = SystemColors.ControlText
    End Sub

    ''' <summary>
    ''' The menu check mark and Me.TopMost are flipped together so the check always shows the
    ''' current TopMost state, and Closing saves the check to restore TopMost at the next load.
    ''' </summary>
    Private Sub TopMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TopMenuItem.Click
        'Makes the calculater stay on top of other programs
        If TopMenuItem.Checked = False Then
            TopMenuItem.Checked = True
            Me.TopMost = True
        Else
            TopMenuItem.Checked = False
            Me.TopMost = False
        End If
    End Sub

    ''' <summary>
    ''' Only the check mark changes here; the fade itself happens in Load, Closing and
    ''' FadeInTimer_Tick, which read FadeMenuItem.Checked.
    ''' </summary>
    Private Sub FadeMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FadeMenuItem.Click
        'Makes the calculator fade when it is opened
        If FadeMenuItem.Checked = False Then
            FadeMenuItem.Checked = True
        Else
            FadeMenuItem.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' A new AboutForm is made on each click and shown modally. It copies TopMost from the
    ''' calculator so it is not hidden behind a calculator that stays on top.
    ''' </summary>
    Private Sub AboutMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutMenuItem.Click
        'Displays the About Calculator message box
        Dim AboutForm As New AboutForm
        If Me.TopMost = True Then
            AboutForm.TopMost = True
        End If
        AboutForm.ShowDialog()
    End Sub
#End Region

#Region " Focus "
    ''' <summary>
    ''' Each recognized character gives focus to its button, then calls that button's handler
    ''' directly with the button as sender, so the handler can tell which button was pressed just as
    ''' it would on a mouse click. Characters not listed fall through the Select Case and do
    ''' nothing.
    ''' </summary>
    Private Sub CalculatorForm_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        'Determines what specific key the user pressed and its equivalent button
        Select Case e.KeyChar
            Case "1"
                OneButton.Focus()
                Number_Click(OneButton, System.EventArgs.Empty)
            Case "2"
                TwoButton.Focus()
                Number_Click(TwoButton, System.EventArgs.Empty)
            Case "3"
                ThreeButton.Focus()
                Number_Click(ThreeButton, System.EventArgs.Empty)
            Case "4"
                FourButton.Focus()
                Number_Click(FourButton, System.EventArgs.Empty)
            Case "5"
                FiveButton.Focus()
                Number_Click(FiveButton, System.EventArgs.Empty)
            Case "6"
                SixButton.Focus()
                Number_Click(SixButton, System.EventArgs.Empty)
            Case "7"
                SevenButton.Focus()
                Number_Click(SevenButton, System.EventArgs.Empty)
            Case "8"
                EightButton.Focus()
                Number_Click(EightButton, System.EventArgs.Empty)
            Case "9"
                NineButton.Focus()
                Number_Click(NineButton, System.EventArgs.Empty)
            Case "0"
                ZeroButton.Focus()
                Number_Click(ZeroButton, System.EventArgs.Empty)
            Case "."
                PointButton.Focus()
                Number_Click(PointButton, System.EventArgs.Empty)
            ' The space bar is the key for NegativeButton, and it goes through Number_Click like
            ' the digits and the point rather than through Operation_Click.
            Case " "
                NegativeButton.Focus()
                Number_Click(NegativeButton, System.EventArgs.Empty)
            ' The minus key always means subtraction; typing a negative sign from the keyboard
            ' uses the space bar instead.
            Case "-"
                SubtractButton.Focus()
                Operation_Click(SubtractButton, System.EventArgs.Empty)
            Case "+"
                AddButton.Focus()
                Operation_Click(AddButton, System.EventArgs.Empty)
            Case "*"
                MultiplyButton.Focus()
                Operation_Click(MultiplyButton, System.EventArgs.Empty)
            Case "/"
                DivideButton.Focus()
                Operation_Click(DivideButton, System.EventArgs.Empty)
            Case "^"
                ExponentButton.Focus()
                Operation_Click(ExponentButton, System.EventArgs.Empty)
            Case "("
                LeftParenthesisButton.Focus()
                LeftParenthesisButton_Click(LeftParenthesisButton, System.EventArgs.Empty)
            Case ")"
                RightParenthesisButton.Focus()
                RightParenthesisButton_Click(RightParenthesisButton, System.EventArgs.Empty)
            ' ControlChars.Back is the character KeyPress reports for the Backspace key.
            Case ControlChars.Back
                BackspaceButton.Focus()
                BackspaceButton_Click(BackspaceButton, System.EventArgs.Empty)
            ' Both cases of the letter clear the expression through Clear_Click.
            Case "c", "C"
                ClearButton.Focus()
                Clear_Click(ClearButton, System.EventArgs.Empty)
        End Select
    End Sub

    ''' <summary>
    ''' Runs when the mouse leaves any of the listed buttons, which are all the buttons except
    ''' EqualsButton. Putting focus back on EqualsButton means the Enter key presses equals after a
    ''' mouse click on another button.
    ''' </summary>
    Private Sub ReturnFocusToEquals(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                Handles BackspaceButton.MouseLeave, ClearAnswerButton.MouseLeave, ClearButton.MouseLeave, ClearLastAnswerButton.MouseLeave, EightButton.MouseLeave, FiveButton.MouseLeave, FourButton.MouseLeave, NegativeButton.MouseLeave, NineButton.MouseLeave, OneButton.MouseLeave, PointButton.MouseLeave, SevenButton.MouseLeave, SixButton.MouseLeave, ThreeButton.MouseLeave, TwoButton.MouseLeave, ZeroButton.MouseLeave, AddButton.MouseLeave, DivideButton.MouseLeave, ExponentButton.MouseLeave, LeftParenthesisButton.MouseLeave, MultiplyButton.MouseLeave, RightParenthesisButton.MouseLeave, SubtractButton.MouseLeave, CosButton.MouseLeave, CotButton.MouseLeave, CscButton.MouseLeave, EButton.MouseLeave, EEButton.MouseLeave, LnButton.MouseLeave, PiButton.MouseLeave, SecButton.MouseLeave, SinButton.MouseLeave, SquareRootButton.MouseLeave, TanButton.MouseLeave
        'Makes the equals button the main focus so the user may press Enter
        'instead of clicking on the equals button
        EqualsButton.Focus()
    End Sub
#End Region

    ''' <summary>
    ''' The timer is turned off first, so the fade runs only once per start. The loop then raises
    ''' Opacity in steps of one percent up to mshrOpacity, which holds a percentage; for mshrOpacity
    ''' = 85 it makes 86 assignments from 0.00 to 0.85, with no wait between steps.
    ''' </summary>
    Private Sub FadeInTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FadeInTimer.Tick
        'Fades the program in
        Dim X As Integer
        FadeInTimer.Enabled = False
        For X = 0 To mshrOpacity
            Me.Opacity = X / 100
        Next
    End Sub

    ''' <summary>
    ''' With no settings file, nothing is read, and the form keeps its designer colors and the
    ''' starting value of mshrOpacity. Otherwise nine lines are read in a fixed order that must
    ''' match what CalculatorForm_Closing writes: form back color, EqualsButton color, expression
    ''' box color, answer box color, text color as ARGB integers, then the degrees flag, the opacity
    ''' percentage, the top-most flag and the fade flag. Each line must convert with CInt, CShort or
    ''' CBool.
    ''' </summary>
    Private Sub CalculatorForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Loads the user's set preferences
        'Sets the text of the square root, pi, and subtraction buttons
        PiButton.Text = Convert.ToChar(960)
        SquareRootButton.Text = Convert.ToChar(8730)
        SubtractButton.Text = Convert.ToChar(8211)
        If System.IO.File.Exists(Application.StartupPath & "\settings.dat") Then
            Dim rdrReader As StreamReader
            rdrReader = File.OpenText(Application.StartupPath & "\settings.dat")
            'Reads information from the settings.dat file and displays it in the calculator
            Me.BackColor = Color.FromArgb(CInt(rdrReader.ReadLine))
            ' EqualsButton's color stands for all the buttons; it is copied to each of them
            ' further down.
            EqualsButton.BackColor = Color.FromArgb(CInt(rdrReader.ReadLine))
            'Colors do not register correctly sometimes, so the computer default colors must be specifically stated
            If EqualsButton.BackColor.ToArgb() = -2830136 Then
                EqualsButton.BackColor = SystemColors.Control
            End If
            ExpressionTextBox.BackColor = Color.FromArgb(CInt(rdrReader.ReadLine))
            AnswerTextBox.BackColor = Color.FromArgb(CInt(rdrReader.ReadLine))
            Me.ForeColor = Color.FromArgb(CInt(rdrReader.ReadLine))
            ' WriteLine of a Boolean in Closing writes True or False, which CBool reads back here.
            DegreesMenuItem.Checked = CBool(rdrReader.ReadLine)
            ' mshrOpacity is a percentage; it is divided by 100 wherever it is turned into the
            ' form's Opacity.
            mshrOpacity = CShort(rdrReader.ReadLine)
            TopMenuItem.Checked = CBool(rdrReader.ReadLine)
            FadeMenuItem.Checked = CBool(rdrReader.ReadLine)
            ' The file is closed before any of the values read are applied, so nothing below
            ' depends on the reader.
            rdrReader.Close()
            ' With fading off, the timer is stopped before it can tick and the saved opacity is
            ' applied at once, for example 85 gives Opacity 0.85. With fading on, the timer is
            ' left as it is, and FadeInTimer_Tick raises the opacity.
            If FadeMenuItem.Checked = False Then
                FadeInTimer.Enabled = False
                Me.Opacity = mshrOpacity / 100
            End If
            'Sets the back color of all the buttons to that of EqualsButton's
            OneButton.BackColor = EqualsButton.BackColor
            TwoButton.BackColor = EqualsButton.BackColor
            ThreeButton.BackColor = EqualsButton.BackColor
            FourButton.BackColor = EqualsButton.BackColor
            FiveButton.BackColor = EqualsButton.BackColor
            SixButton.BackColor = EqualsButton.BackColor
            SevenButton.BackColor = EqualsButton.BackColor
            EightButton.BackColor = EqualsButton.BackColor
            NineButton.BackColor = EqualsButton.BackColor
            ZeroButton.BackColor = EqualsButton.BackColor
            PointButton.BackColor = EqualsButton.BackColor
            NegativeButton.BackColor = EqualsButton.BackColor
            AddButton.BackColor = EqualsButton.BackColor
            SubtractButton.BackColor = EqualsButton.BackColor
            MultiplyButton.BackColor = EqualsButton.BackColor
            DivideButton.BackColor = EqualsButton.BackColor
            ExponentButton.BackColor = EqualsButton.BackColor
            LeftParenthesisButton.BackColor = EqualsButton.BackColor
            RightParenthesisButton.BackColor = EqualsButton.BackColor
            PiButton.BackColor = EqualsButton.BackColor
            EEButton.BackColor = EqualsButton.BackColor
            SquareRootButton.BackColor = EqualsButton.BackColor
            EButton.BackColor = EqualsButton.BackColor
            LnButton.BackColor = EqualsButton.BackColor
            SinButton.BackColor = EqualsButton.BackColor
            CosButton.BackColor = EqualsButton.BackColor
            TanButton.BackColor = EqualsButton.BackColor
            CscButton.BackColor = EqualsButton.BackColor
            SecButton.BackColor = EqualsButton.BackColor
            CotButton.BackColor = EqualsButton.BackColor
            ClearButton.BackColor = EqualsButton.BackColor
            BackspaceButton.BackColor = EqualsButton.BackColor
            ClearAnswerButton.BackColor = EqualsButton.BackColor
            ClearLastAnswerButton.BackColor = EqualsButton.BackColor
            'Sets the foreground color of the calculator
            ExpressionTextBox.ForeColor = Me.ForeColor
            AnswerTextBox.ForeColor = Me.ForeColor
            'Checks to make sure an angle mode is selected
            If DegreesMenuItem.Checked = False Then
                RadiansMenuItem.Checked = True
            End If
            ' TopMost is only turned on here; when the flag is False the form keeps its designer
            ' value.
            If TopMenuItem.Checked = True Then
                Me.TopMost = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The settings are written before the fade-out, in the same nine-line order Load reads them.
    ''' File.CreateText replaces any earlier settings.dat. mshrOpacity is saved rather than the
    ''' current Opacity, so a fade in progress does not change the stored percentage.
    ''' </summary>
    Private Sub CalculatorForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        'Writes changes to settings.dat file regarding the program settings
        Dim X As Integer
        Dim wtrWriter As StreamWriter
        wtrWriter = File.CreateText(Application.StartupPath & "\settings.dat")
        wtrWriter.WriteLine(Me.BackColor.ToArgb().ToString())
        ' Only EqualsButton's color is written for the buttons; Load spreads it to the rest.
        wtrWriter.WriteLine(EqualsButton.BackColor.ToArgb().ToString())
        wtrWriter.WriteLine(ExpressionTextBox.BackColor.ToArgb().ToString())
        wtrWriter.WriteLine(AnswerTextBox.BackColor.ToArgb().ToString())
        wtrWriter.WriteLine(Me.ForeColor.ToArgb().ToString())
        wtrWriter.WriteLine(DegreesMenuItem.Checked)
        wtrWriter.WriteLine(mshrOpacity)
        wtrWriter.WriteLine(TopMenuItem.Checked)
        wtrWriter.WriteLine(FadeMenuItem.Checked)
        wtrWriter.Close()
        ' Fade-out lowers Opacity one percent at a time from its current value to zero; at Opacity
        ' 0.85, X runs from 85 down to 0, 86 assignments, with no wait between them.
        If FadeMenuItem.Checked = True Then
            For X = CInt(Me.Opacity * 100) To 0 Step -1
                Me.Opacity = X / 100
            Next
        End If
    End Sub

    ''' <summary>
    ''' Resets every per-expression array and flag to its starting state. The first index runs 0 to
    ''' 10 in each array, and the second runs 0 to 30, except in mchaOperationUsed, where it runs 0
    ''' to 29. These loop bounds must be kept in step with the arrays' declared sizes if those
    ''' change.
    ''' </summary>
    Private Sub Clear()
        'Resets all the variables used to evaluate an expression
        Dim X As Integer
        Dim Y As Integer
        For X = 0 To 10
            For Y = 0 To 30
                ' Every mstrMathFunction slot becomes an empty string rather than Nothing.
                mstrMathFunction(X, Y) = ""
            Next
        Next
        For X = 0 To 10
            For Y = 0 To 29
                ' Nothing sets each mchaOperationUsed entry to the default value of its element
                ' type.
                mchaOperationUsed(X, Y) = Nothing
            Next
        Next
        For X = 0 To 10
            mshrSubscript(X) = 0
        Next
        For X = 0 To 10
            For Y = 0 To 30
                mshrParenthesesHere(X, Y) = 0
            Next
        Next
        ' The input text and the parenthesis counters go back to zero or empty, so a new
        ' expression starts at the outer level.
        mstrInput = ""
        mshrParenthesesSub = 0
        mshrTotalParenthesesSub = 0
        mshrRParentheses = 0
        ' True here means the next digit typed starts a new number.
        mblnBeginningOfNumber = True
        ' The per-level counts of right parentheses clicked are reset for all levels 0 to 10.
        For X = 0 To 10
            mshrRParenClicked(X) = 0
        Next
        For X = 0 To 10
            For Y = 0 To 30
                mblnPointAdded(X, Y) = False
            Next
        Next
        For X = 0 To 10
            For Y = 0 To 30
                mblnPiOrEAdded(X, Y) = False
            Next
        Next
        For X = 0 To 10
            For Y = 0 To 30
                mblnEEAdded(X, Y) = False
            Next
        Next
        For X = 0 To 10
            For Y = 0 To 30
                mblnNegBeforeParen(X, Y) = False
            Next
        Next
        ' The flags tied to the last key pressed are cleared, so a new expression does not carry
        ' over the negative sign, right parenthesis or answer-function state from the last one.
        mblnJustClickedNegative = False
        mblnJustClickedRParen = False
        mblnUsedAnsFunction = False
    End Sub

End Class

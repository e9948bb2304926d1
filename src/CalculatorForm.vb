' Defines the CalculatorForm window together with the program entry point that opens it. The
' constructor builds the controls through InitializeComponent, and Dispose frees the designer's
' component container before deferring to the base form. The WithEvents fields hold the buttons,
' text boxes, menu items, color dialog, timer and check box, so handlers declared with Handles
' clauses can attach to their events. Below them is the form's working state: parallel arrays that
' share an 11-row first dimension, per-row counters, and flags whose starting values set up the
' first entry.
Partial Public Class CalculatorForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment thread for its message loop and common
    ''' dialogs. Application.Run shows the form and blocks until it closes.
    ''' </summary>
    <STAThread()> Public Shared Sub Main()
        Application.Run(New CalculatorForm())
    End Sub

    ''' <summary>
    ''' The WithEvents fields stay Nothing until InitializeComponent has run, so any setup that
    ''' touches controls must come after that call.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when disposing is True. When the call comes from
        ' the finalizer, those objects may already have been finalized.
        If disposing Then
            ' The Nothing check keeps Dispose from failing if no component container was ever
            ' created.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs whatever disposing is, so the form's own window and child controls
        ' are always released.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Holds the designer-created components that Dispose releases as a group.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are declared WithEvents, assigning a new control to one moves its
    ''' Handles-bound handlers to that control.
    ''' </summary>
    Friend WithEvents OneButton As System.Windows.Forms.Button
    Friend WithEvents ThreeButton As System.Windows.Forms.Button
    Friend WithEvents TwoButton As System.Windows.Forms.Button
    Friend WithEvents FourButton As System.Windows.Forms.Button
    Friend WithEvents FiveButton As System.Windows.Forms.Button
    Friend WithEvents SixButton As System.Windows.Forms.Button
    Friend WithEvents SevenButton As System.Windows.Forms.Button
    Friend WithEvents EightButton As System.Windows.Forms.Button
    Friend WithEvents NineButton As System.Windows.Forms.Button
    Friend WithEvents ZeroButton As System.Windows.Forms.Button
    Friend WithEvents PointButton As System.Windows.Forms.Button
    Friend WithEvents NegativeButton As System.Windows.Forms.Button
    Friend WithEvents EqualsButton As System.Windows.Forms.Button
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents SubtractButton As System.Windows.Forms.Button
    Friend WithEvents MultiplyButton As System.Windows.Forms.Button
    Friend WithEvents DivideButton As System.Windows.Forms.Button
    Friend WithEvents ClearButton As System.Windows.Forms.Button
    Friend WithEvents AnswerTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ClearAnswerButton As System.Windows.Forms.Button
    Friend WithEvents ExpressionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BackspaceButton As System.Windows.Forms.Button
    Friend WithEvents ChangeExpressionBoxMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ChangeAnswerBoxMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents DefaultButtonMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ChangeButtonMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents DefaultAnswerBoxMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents DefaultBackgroundMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ClearAnswersMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ClearLastAnswerMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ChangeBackgroundMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ClearMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents CalculatorColorDialog As System.Windows.Forms.ColorDialog
    Friend WithEvents TextMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ChangeTextMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents DefaultTextMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents FadeInTimer As System.Windows.Forms.Timer
    Friend WithEvents PiButton As System.Windows.Forms.Button
    Friend WithEvents CalculatorMainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents EEButton As System.Windows.Forms.Button
    Friend WithEvents AnswerBoxMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents SquareRootButton As System.Windows.Forms.Button
    Friend WithEvents ExpressionBoxMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ButtonsMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents BackgroundMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ColorMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents OpacityMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ViewMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents EButton As System.Windows.Forms.Button
    Friend WithEvents LnButton As System.Windows.Forms.Button
    Friend WithEvents TanButton As System.Windows.Forms.Button
    Friend WithEvents RightParenthesisButton As System.Windows.Forms.Button
    Friend WithEvents LeftParenthesisButton As System.Windows.Forms.Button
    Friend WithEvents CosButton As System.Windows.Forms.Button
    Friend WithEvents ClearLastAnswerButton As System.Windows.Forms.Button
    Friend WithEvents SinButton As System.Windows.Forms.Button
    Friend WithEvents CscButton As System.Windows.Forms.Button
    Friend WithEvents CotButton As System.Windows.Forms.Button
    Friend WithEvents ExponentButton As System.Windows.Forms.Button
    Friend WithEvents SecButton As System.Windows.Forms.Button
    Friend WithEvents TrigGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents InverseCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents DegreesMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents RadiansMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents AboutMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents OptionsMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents TopMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents DefaultExpressionBoxMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents FadeMenuItem As System.Windows.Forms.MenuItem
#End Region

    ''' <summary>
    ''' Begins as Nothing, not as an empty string, until code assigns it.
    ''' </summary>
    Private mstrInput As String
    ''' <summary>
    ''' Visual Basic array bounds are inclusive, so (10, 30) gives rows 0 to 10 with 31 entries
    ''' each, which is 341 slots. mdblInput and the other (10, 30) arrays match this shape index for
    ''' index.
    ''' </summary>
    Private mstrMathFunction(10, 30) As String
    ''' <summary>
    ''' Rows hold only 30 entries here (indices 0 to 29), one fewer than the 31 in mstrMathFunction
    ''' and mdblInput.
    ''' </summary>
    Private mchaOperationUsed(10, 29) As Char
    Private mdblInput(10, 30) As Double
    ''' <summary>
    ''' Holds one Short for each of the 11 rows that the two-dimensional arrays share, all starting
    ''' at 0.
    ''' </summary>
    Private mshrSubscript(10) As Short
    Private mshrParenthesesSub As Short
    Private mshrTotalParenthesesSub As Short
    Private mshrParenthesesHere(10, 30) As Short
    Private mshrRParenClicked(10) As Short
    Private mshrRParentheses As Short
    ''' <summary>
    ''' Starts at 100, while the other Short counters start at 0.
    ''' </summary>
    Private mshrOpacity As Short = 100
    ''' <summary>
    ''' Every entry in these Boolean arrays starts False, and the Double array starts at 0.
    ''' </summary>
    Private mblnPointAdded(10, 30) As Boolean
    Private mblnPiOrEAdded(10, 30) As Boolean
    Private mblnEEAdded(10, 30) As Boolean
    Private mblnNegBeforeParen(10, 30) As Boolean
    Private mblnJustClickedNegative As Boolean
    Private mblnJustClickedRParen As Boolean
    Private mblnUsedAnsFunction As Boolean
    ''' <summary>
    ''' Field initializers run inside New right after MyBase.New, so these True values are in place
    ''' before InitializeComponent and before any control event can fire.
    ''' </summary>
    Private mblnBeginningOfNumber As Boolean = True
    Private mblnJustCalculated As Boolean = True
    Private mblnFirstAnswer As Boolean = True

End Class

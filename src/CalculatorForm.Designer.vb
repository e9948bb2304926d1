Partial Public Class CalculatorForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(CalculatorForm))
        Me.OneButton = New System.Windows.Forms.Button
        Me.ThreeButton = New System.Windows.Forms.Button
        Me.TwoButton = New System.Windows.Forms.Button
        Me.FourButton = New System.Windows.Forms.Button
        Me.FiveButton = New System.Windows.Forms.Button
        Me.SixButton = New System.Windows.Forms.Button
        Me.SevenButton = New System.Windows.Forms.Button
        Me.EightButton = New System.Windows.Forms.Button
        Me.NineButton = New System.Windows.Forms.Button
        Me.ZeroButton = New System.Windows.Forms.Button
        Me.PointButton = New System.Windows.Forms.Button
        Me.NegativeButton = New System.Windows.Forms.Button
        Me.EqualsButton = New System.Windows.Forms.Button
        Me.AddButton = New System.Windows.Forms.Button
        Me.SubtractButton = New System.Windows.Forms.Button
        Me.MultiplyButton = New System.Windows.Forms.Button
        Me.DivideButton = New System.Windows.Forms.Button
        Me.ClearButton = New System.Windows.Forms.Button
        Me.AnswerTextBox = New System.Windows.Forms.TextBox
        Me.ClearAnswerButton = New System.Windows.Forms.Button
        Me.ExpressionTextBox = New System.Windows.Forms.TextBox
        Me.BackspaceButton = New System.Windows.Forms.Button
        Me.ExponentButton = New System.Windows.Forms.Button
        Me.ClearLastAnswerButton = New System.Windows.Forms.Button
        Me.LeftParenthesisButton = New System.Windows.Forms.Button
        Me.RightParenthesisButton = New System.Windows.Forms.Button
        Me.CalculatorMainMenu = New System.Windows.Forms.MainMenu
        Me.OptionsMenuItem = New System.Windows.Forms.MenuItem
        Me.ClearMenuItem = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.ClearLastAnswerMenuItem = New System.Windows.Forms.MenuItem
        Me.ClearAnswersMenuItem = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.DegreesMenuItem = New System.Windows.Forms.MenuItem
        Me.RadiansMenuItem = New System.Windows.Forms.MenuItem
        Me.ViewMenuItem = New System.Windows.Forms.MenuItem
        Me.OpacityMenuItem = New System.Windows.Forms.MenuItem
        Me.ColorMenuItem = New System.Windows.Forms.MenuItem
        Me.BackgroundMenuItem = New System.Windows.Forms.MenuItem
        Me.ChangeBackgroundMenuItem = New System.Windows.Forms.MenuItem
        Me.DefaultBackgroundMenuItem = New System.Windows.Forms.MenuItem
        Me.ButtonsMenuItem = New System.Windows.Forms.MenuItem
        Me.ChangeButtonMenuItem = New System.Windows.Forms.MenuItem
        Me.DefaultButtonMenuItem = New System.Windows.Forms.MenuItem
        Me.ExpressionBoxMenuItem = New System.Windows.Forms.MenuItem
        Me.ChangeExpressionBoxMenuItem = New System.Windows.Forms.MenuItem
        Me.DefaultExpressionBoxMenuItem = New System.Windows.Forms.MenuItem
        Me.AnswerBoxMenuItem = New System.Windows.Forms.MenuItem
        Me.ChangeAnswerBoxMenuItem = New System.Windows.Forms.MenuItem
        Me.DefaultAnswerBoxMenuItem = New System.Windows.Forms.MenuItem
        Me.TextMenuItem = New System.Windows.Forms.MenuItem
        Me.ChangeTextMenuItem = New System.Windows.Forms.MenuItem
        Me.DefaultTextMenuItem = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.TopMenuItem = New System.Windows.Forms.MenuItem
        Me.AboutMenuItem = New System.Windows.Forms.MenuItem
        Me.FadeInTimer = New System.Windows.Forms.Timer(Me.components)
        Me.CalculatorColorDialog = New System.Windows.Forms.ColorDialog
        Me.PiButton = New System.Windows.Forms.Button
        Me.EEButton = New System.Windows.Forms.Button
        Me.SquareRootButton = New System.Windows.Forms.Button
        Me.EButton = New System.Windows.Forms.Button
        Me.LnButton = New System.Windows.Forms.Button
        Me.TanButton = New System.Windows.Forms.Button
        Me.CosButton = New System.Windows.Forms.Button
        Me.SinButton = New System.Windows.Forms.Button
        Me.CscButton = New System.Windows.Forms.Button
        Me.CotButton = New System.Windows.Forms.Button
        Me.SecButton = New System.Windows.Forms.Button
        Me.TrigGroupBox = New System.Windows.Forms.GroupBox
        Me.InverseCheckBox = New System.Windows.Forms.CheckBox
        Me.FadeMenuItem = New System.Windows.Forms.MenuItem
        Me.TrigGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'OneButton
        '
        Me.OneButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneButton.Location = New System.Drawing.Point(156, 292)
        Me.OneButton.Name = "OneButton"
        Me.OneButton.Size = New System.Drawing.Size(30, 30)
        Me.OneButton.TabIndex = 7
        Me.OneButton.TabStop = False
        Me.OneButton.Text = "1"
        '
        'ThreeButton
        '
        Me.ThreeButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThreeButton.Location = New System.Drawing.Point(236, 292)
        Me.ThreeButton.Name = "ThreeButton"
        Me.ThreeButton.Size = New System.Drawing.Size(30, 30)
        Me.ThreeButton.TabIndex = 9
        Me.ThreeButton.TabStop = False
        Me.ThreeButton.Text = "3"
        '
        'TwoButton
        '
        Me.TwoButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TwoButton.Location = New System.Drawing.Point(196, 292)
        Me.TwoButton.Name = "TwoButton"
        Me.TwoButton.Size = New System.Drawing.Size(30, 30)
        Me.TwoButton.TabIndex = 8
        Me.TwoButton.TabStop = False
        Me.TwoButton.Text = "2"
        '
        'FourButton
        '
        Me.FourButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FourButton.Location = New System.Drawing.Point(156, 252)
        Me.FourButton.Name = "FourButton"
        Me.FourButton.Size = New System.Drawing.Size(30, 30)
        Me.FourButton.TabIndex = 4
        Me.FourButton.TabStop = False
        Me.FourButton.Text = "4"
        '
        'FiveButton
        '
        Me.FiveButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FiveButton.Location = New System.Drawing.Point(196, 252)
        Me.FiveButton.Name = "FiveButton"
        Me.FiveButton.Size = New System.Drawing.Size(30, 30)
        Me.FiveButton.TabIndex = 5
        Me.FiveButton.TabStop = False
        Me.FiveButton.Text = "5"
        '
        'SixButton
        '
        Me.SixButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SixButton.Location = New System.Drawing.Point(236, 252)
        Me.SixButton.Name = "SixButton"
        Me.SixButton.Size = New System.Drawing.Size(30, 30)
        Me.SixButton.TabIndex = 6
        Me.SixButton.TabStop = False
        Me.SixButton.Text = "6"
        '
        'SevenButton
        '
        Me.SevenButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SevenButton.Location = New System.Drawing.Point(156, 212)
        Me.SevenButton.Name = "SevenButton"
        Me.SevenButton.Size = New System.Drawing.Size(30, 30)
        Me.SevenButton.TabIndex = 1
        Me.SevenButton.TabStop = False
        Me.SevenButton.Text = "7"
        '
        'EightButton
        '
        Me.EightButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EightButton.Location = New System.Drawing.Point(196, 212)
        Me.EightButton.Name = "EightButton"
        Me.EightButton.Size = New System.Drawing.Size(30, 30)
        Me.EightButton.TabIndex = 2
        Me.EightButton.TabStop = False
        Me.EightButton.Text = "8"
        '
        'NineButton
        '
        Me.NineButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NineButton.Location = New System.Drawing.Point(236, 212)
        Me.NineButton.Name = "NineButton"
        Me.NineButton.Size = New System.Drawing.Size(30, 30)
        Me.NineButton.TabIndex = 3
        Me.NineButton.TabStop = False
        Me.NineButton.Text = "9"
        '
        'ZeroButton
        '
        Me.ZeroButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZeroButton.Location = New System.Drawing.Point(156, 332)
        Me.ZeroButton.Name = "ZeroButton"
        Me.ZeroButton.Size = New System.Drawing.Size(30, 30)
        Me.ZeroButton.TabIndex = 10
        Me.ZeroButton.TabStop = False
        Me.ZeroButton.Text = "0"
        '
        'PointButton
        '
        Me.PointButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PointButton.Location = New System.Drawing.Point(196, 332)
        Me.PointButton.Name = "PointButton"
        Me.PointButton.Size = New System.Drawing.Size(30, 30)
        Me.PointButton.TabIndex = 11
        Me.PointButton.TabStop = False
        Me.PointButton.Text = "."
        '
        'NegativeButton
        '
        Me.NegativeButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NegativeButton.Location = New System.Drawing.Point(236, 332)
        Me.NegativeButton.Name = "NegativeButton"
        Me.NegativeButton.Size = New System.Drawing.Size(30, 30)
        Me.NegativeButton.TabIndex = 12
        Me.NegativeButton.TabStop = False
        Me.NegativeButton.Text = "-"
        '
        'EqualsButton
        '
        Me.EqualsButton.Location = New System.Drawing.Point(276, 312)
        Me.EqualsButton.Name = "EqualsButton"
        Me.EqualsButton.Size = New System.Drawing.Size(30, 50)
        Me.EqualsButton.TabIndex = 0
        Me.EqualsButton.TabStop = False
        Me.EqualsButton.Text = "="
        '
        'AddButton
        '
        Me.AddButton.Location = New System.Drawing.Point(276, 284)
        Me.AddButton.Name = "AddButton"
        Me.AddButton.Size = New System.Drawing.Size(30, 15)
        Me.AddButton.TabIndex = 16
        Me.AddButton.TabStop = False
        Me.AddButton.Text = "+"
        '
        'SubtractButton
        '
        Me.SubtractButton.Location = New System.Drawing.Point(276, 260)
        Me.SubtractButton.Name = "SubtractButton"
        Me.SubtractButton.Size = New System.Drawing.Size(30, 15)
        Me.SubtractButton.TabIndex = 15
        Me.SubtractButton.TabStop = False
        '
        'MultiplyButton
        '
        Me.MultiplyButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MultiplyButton.Location = New System.Drawing.Point(276, 236)
        Me.MultiplyButton.Name = "MultiplyButton"
        Me.MultiplyButton.Size = New System.Drawing.Size(30, 15)
        Me.MultiplyButton.TabIndex = 14
        Me.MultiplyButton.TabStop = False
        Me.MultiplyButton.Text = "*"
        Me.MultiplyButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DivideButton
        '
        Me.DivideButton.Font = New System.Drawing.Font("Tempus Sans ITC", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DivideButton.Location = New System.Drawing.Point(276, 212)
        Me.DivideButton.Name = "DivideButton"
        Me.DivideButton.Size = New System.Drawing.Size(30, 15)
        Me.DivideButton.TabIndex = 13
        Me.DivideButton.TabStop = False
        Me.DivideButton.Text = "/"
        '
        'ClearButton
        '
        Me.ClearButton.Location = New System.Drawing.Point(12, 186)
        Me.ClearButton.Name = "ClearButton"
        Me.ClearButton.Size = New System.Drawing.Size(125, 23)
        Me.ClearButton.TabIndex = 18
        Me.ClearButton.TabStop = False
        Me.ClearButton.Text = "Clear"
        '
        'AnswerTextBox
        '
        Me.AnswerTextBox.BackColor = System.Drawing.Color.YellowGreen
        Me.AnswerTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AnswerTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.AnswerTextBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnswerTextBox.Location = New System.Drawing.Point(6, 8)
        Me.AnswerTextBox.Multiline = True
        Me.AnswerTextBox.Name = "AnswerTextBox"
        Me.AnswerTextBox.ReadOnly = True
        Me.AnswerTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.AnswerTextBox.Size = New System.Drawing.Size(306, 102)
        Me.AnswerTextBox.TabIndex = 20
        Me.AnswerTextBox.TabStop = False
        Me.AnswerTextBox.Text = ""
        '
        'ClearAnswerButton
        '
        Me.ClearAnswerButton.Location = New System.Drawing.Point(12, 349)
        Me.ClearAnswerButton.Name = "ClearAnswerButton"
        Me.ClearAnswerButton.Size = New System.Drawing.Size(125, 23)
        Me.ClearAnswerButton.TabIndex = 17
        Me.ClearAnswerButton.TabStop = False
        Me.ClearAnswerButton.Text = "Clear All Answers"
        '
        'ExpressionTextBox
        '
        Me.ExpressionTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.ExpressionTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ExpressionTextBox.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExpressionTextBox.Location = New System.Drawing.Point(6, 119)
        Me.ExpressionTextBox.Name = "ExpressionTextBox"
        Me.ExpressionTextBox.ReadOnly = True
        Me.ExpressionTextBox.Size = New System.Drawing.Size(306, 26)
        Me.ExpressionTextBox.TabIndex = 19
        Me.ExpressionTextBox.TabStop = False
        Me.ExpressionTextBox.Text = ""
        '
        'BackspaceButton
        '
        Me.BackspaceButton.Location = New System.Drawing.Point(12, 154)
        Me.BackspaceButton.Name = "BackspaceButton"
        Me.BackspaceButton.Size = New System.Drawing.Size(125, 23)
        Me.BackspaceButton.TabIndex = 21
        Me.BackspaceButton.TabStop = False
        Me.BackspaceButton.Text = "Backspace"
        '
        'ExponentButton
        '
        Me.ExponentButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExponentButton.Location = New System.Drawing.Point(276, 188)
        Me.ExponentButton.Name = "ExponentButton"
        Me.ExponentButton.Size = New System.Drawing.Size(30, 15)
        Me.ExponentButton.TabIndex = 22
        Me.ExponentButton.TabStop = False
        Me.ExponentButton.Text = "^"
        Me.ExponentButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ClearLastAnswerButton
        '
        Me.ClearLastAnswerButton.Location = New System.Drawing.Point(12, 317)
        Me.ClearLastAnswerButton.Name = "ClearLastAnswerButton"
        Me.ClearLastAnswerButton.Size = New System.Drawing.Size(125, 23)
        Me.ClearLastAnswerButton.TabIndex = 23
        Me.ClearLastAnswerButton.TabStop = False
        Me.ClearLastAnswerButton.Text = "Clear Last Answer"
        '
        'LeftParenthesisButton
        '
        Me.LeftParenthesisButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeftParenthesisButton.Location = New System.Drawing.Point(196, 188)
        Me.LeftParenthesisButton.Name = "LeftParenthesisButton"
        Me.LeftParenthesisButton.Size = New System.Drawing.Size(30, 15)
        Me.LeftParenthesisButton.TabIndex = 24
        Me.LeftParenthesisButton.TabStop = False
        Me.LeftParenthesisButton.Text = "("
        '
        'RightParenthesisButton
        '
        Me.RightParenthesisButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RightParenthesisButton.Location = New System.Drawing.Point(236, 188)
        Me.RightParenthesisButton.Name = "RightParenthesisButton"
        Me.RightParenthesisButton.Size = New System.Drawing.Size(30, 15)
        Me.RightParenthesisButton.TabIndex = 25
        Me.RightParenthesisButton.TabStop = False
        Me.RightParenthesisButton.Text = ")"
        '
        'CalculatorMainMenu
        '
        Me.CalculatorMainMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.OptionsMenuItem, Me.ViewMenuItem, Me.AboutMenuItem})
        '
        'OptionsMenuItem
        '
        Me.OptionsMenuItem.Index = 0
        Me.OptionsMenuItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ClearMenuItem, Me.MenuItem2, Me.ClearLastAnswerMenuItem, Me.ClearAnswersMenuItem, Me.MenuItem1, Me.DegreesMenuItem, Me.RadiansMenuItem})
        Me.OptionsMenuItem.Text = "&Options"
        '
        'ClearMenuItem
        '
        Me.ClearMenuItem.Index = 0
        Me.ClearMenuItem.Text = "&Clear"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "-"
        '
        'ClearLastAnswerMenuItem
        '
        Me.ClearLastAnswerMenuItem.Index = 2
        Me.ClearLastAnswerMenuItem.Shortcut = System.Windows.Forms.Shortcut.CtrlL
        Me.ClearLastAnswerMenuItem.Text = "Clear &Last Answer"
        '
        'ClearAnswersMenuItem
        '
        Me.ClearAnswersMenuItem.Index = 3
        Me.ClearAnswersMenuItem.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Me.ClearAnswersMenuItem.Text = "Clear &All Answers"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 4
        Me.MenuItem1.Text = "-"
        '
        'DegreesMenuItem
        '
        Me.DegreesMenuItem.Checked = True
        Me.DegreesMenuItem.Index = 5
        Me.DegreesMenuItem.RadioCheck = True
        Me.DegreesMenuItem.Shortcut = System.Windows.Forms.Shortcut.CtrlD
        Me.DegreesMenuItem.Text = "&Degrees"
        '
        'RadiansMenuItem
        '
        Me.RadiansMenuItem.Index = 6
        Me.RadiansMenuItem.RadioCheck = True
        Me.RadiansMenuItem.Shortcut = System.Windows.Forms.Shortcut.CtrlR
        Me.RadiansMenuItem.Text = "&Radians"
        '
        'ViewMenuItem
        '
        Me.ViewMenuItem.Index = 1
        Me.ViewMenuItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.OpacityMenuItem, Me.ColorMenuItem, Me.MenuItem4, Me.TopMenuItem, Me.FadeMenuItem})
        Me.ViewMenuItem.Text = "&View"
        '
        'OpacityMenuItem
        '
        Me.OpacityMenuItem.Index = 0
        Me.OpacityMenuItem.Text = "&Opacity"
        '
        'ColorMenuItem
        '
        Me.ColorMenuItem.Index = 1
        Me.ColorMenuItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.BackgroundMenuItem, Me.ButtonsMenuItem, Me.ExpressionBoxMenuItem, Me.AnswerBoxMenuItem, Me.TextMenuItem})
        Me.ColorMenuItem.Text = "&Color"
        '
        'BackgroundMenuItem
        '
        Me.BackgroundMenuItem.Index = 0
        Me.BackgroundMenuItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ChangeBackgroundMenuItem, Me.DefaultBackgroundMenuItem})
        Me.BackgroundMenuItem.Text = "&Background"
        '
        'ChangeBackgroundMenuItem
        '
        Me.ChangeBackgroundMenuItem.Index = 0
        Me.ChangeBackgroundMenuItem.Text = "&Change"
        '
        'DefaultBackgroundMenuItem
        '
        Me.DefaultBackgroundMenuItem.Index = 1
        Me.DefaultBackgroundMenuItem.Text = "&Default"
        '
        'ButtonsMenuItem
        '
        Me.ButtonsMenuItem.Index = 1
        Me.ButtonsMenuItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ChangeButtonMenuItem, Me.DefaultButtonMenuItem})
        Me.ButtonsMenuItem.Text = "Bu&ttons"
        '
        'ChangeButtonMenuItem
        '
        Me.ChangeButtonMenuItem.Index = 0
        Me.ChangeButtonMenuItem.Text = "&Change"
        '
        'DefaultButtonMenuItem
        '
        Me.DefaultButtonMenuItem.Index = 1
        Me.DefaultButtonMenuItem.Text = "&Default"
        '
        'ExpressionBoxMenuItem
        '
        Me.ExpressionBoxMenuItem.Index = 2
        Me.ExpressionBoxMenuItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ChangeExpressionBoxMenuItem, Me.DefaultExpressionBoxMenuItem})
        Me.ExpressionBoxMenuItem.Text = "&Expression Box"
        '
        'ChangeExpressionBoxMenuItem
        '
        Me.ChangeExpressionBoxMenuItem.Index = 0
        Me.ChangeExpressionBoxMenuItem.Text = "&Change"
        '
        'DefaultExpressionBoxMenuItem
        '
        Me.DefaultExpressionBoxMenuItem.Index = 1
        Me.DefaultExpressionBoxMenuItem.Text = "&Default"
        '
        'AnswerBoxMenuItem
        '
        Me.AnswerBoxMenuItem.Index = 3
        Me.AnswerBoxMenuItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ChangeAnswerBoxMenuItem, Me.DefaultAnswerBoxMenuItem})
        Me.AnswerBoxMenuItem.Text = "&Answer Box"
        '
        'ChangeAnswerBoxMenuItem
        '
        Me.ChangeAnswerBoxMenuItem.Index = 0
        Me.ChangeAnswerBoxMenuItem.Text = "&Change"
        '
        'DefaultAnswerBoxMenuItem
        '
        Me.DefaultAnswerBoxMenuItem.Index = 1
        Me.DefaultAnswerBoxMenuItem.Text = "&Default"
        '
        'TextMenuItem
        '
        Me.TextMenuItem.Index = 4
        Me.TextMenuItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ChangeTextMenuItem, Me.DefaultTextMenuItem})
        Me.TextMenuItem.Text = "&Text"
        '
        'ChangeTextMenuItem
        '
        Me.ChangeTextMenuItem.Index = 0
        Me.ChangeTextMenuItem.Text = "&Change"
        '
        'DefaultTextMenuItem
        '
        Me.DefaultTextMenuItem.Index = 1
        Me.DefaultTextMenuItem.Text = "&Default"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 2
        Me.MenuItem4.Text = "-"
        '
        'TopMenuItem
        '
        Me.TopMenuItem.Index = 3
        Me.TopMenuItem.Text = "&Always on Top"
        '
        'AboutMenuItem
        '
        Me.AboutMenuItem.Index = 2
        Me.AboutMenuItem.Text = "&About"
        '
        'FadeInTimer
        '
        Me.FadeInTimer.Enabled = True
        Me.FadeInTimer.Interval = 1
        '
        'CalculatorColorDialog
        '
        Me.CalculatorColorDialog.AnyColor = True
        Me.CalculatorColorDialog.FullOpen = True
        '
        'PiButton
        '
        Me.PiButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PiButton.Location = New System.Drawing.Point(156, 188)
        Me.PiButton.Name = "PiButton"
        Me.PiButton.Size = New System.Drawing.Size(30, 15)
        Me.PiButton.TabIndex = 26
        Me.PiButton.TabStop = False
        '
        'EEButton
        '
        Me.EEButton.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EEButton.Location = New System.Drawing.Point(156, 164)
        Me.EEButton.Name = "EEButton"
        Me.EEButton.Size = New System.Drawing.Size(30, 15)
        Me.EEButton.TabIndex = 27
        Me.EEButton.TabStop = False
        Me.EEButton.Text = "EE"
        '
        'SquareRootButton
        '
        Me.SquareRootButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SquareRootButton.Location = New System.Drawing.Point(196, 164)
        Me.SquareRootButton.Name = "SquareRootButton"
        Me.SquareRootButton.Size = New System.Drawing.Size(30, 15)
        Me.SquareRootButton.TabIndex = 28
        Me.SquareRootButton.TabStop = False
        '
        'EButton
        '
        Me.EButton.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EButton.Location = New System.Drawing.Point(236, 164)
        Me.EButton.Name = "EButton"
        Me.EButton.Size = New System.Drawing.Size(30, 15)
        Me.EButton.TabIndex = 29
        Me.EButton.TabStop = False
        Me.EButton.Text = "e"
        '
        'LnButton
        '
        Me.LnButton.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LnButton.Location = New System.Drawing.Point(276, 164)
        Me.LnButton.Name = "LnButton"
        Me.LnButton.Size = New System.Drawing.Size(30, 15)
        Me.LnButton.TabIndex = 30
        Me.LnButton.TabStop = False
        Me.LnButton.Text = "ln"
        '
        'TanButton
        '
        Me.TanButton.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TanButton.Location = New System.Drawing.Point(87, 14)
        Me.TanButton.Name = "TanButton"
        Me.TanButton.Size = New System.Drawing.Size(30, 15)
        Me.TanButton.TabIndex = 36
        Me.TanButton.TabStop = False
        Me.TanButton.Text = "tan"
        '
        'CosButton
        '
        Me.CosButton.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CosButton.Location = New System.Drawing.Point(47, 14)
        Me.CosButton.Name = "CosButton"
        Me.CosButton.Size = New System.Drawing.Size(30, 15)
        Me.CosButton.TabIndex = 35
        Me.CosButton.TabStop = False
        Me.CosButton.Text = "cos"
        '
        'SinButton
        '
        Me.SinButton.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SinButton.Location = New System.Drawing.Point(7, 14)
        Me.SinButton.Name = "SinButton"
        Me.SinButton.Size = New System.Drawing.Size(30, 15)
        Me.SinButton.TabIndex = 34
        Me.SinButton.TabStop = False
        Me.SinButton.Text = "sin"
        '
        'CscButton
        '
        Me.CscButton.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CscButton.Location = New System.Drawing.Point(7, 38)
        Me.CscButton.Name = "CscButton"
        Me.CscButton.Size = New System.Drawing.Size(30, 15)
        Me.CscButton.TabIndex = 33
        Me.CscButton.TabStop = False
        Me.CscButton.Text = "csc"
        '
        'CotButton
        '
        Me.CotButton.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CotButton.Location = New System.Drawing.Point(87, 38)
        Me.CotButton.Name = "CotButton"
        Me.CotButton.Size = New System.Drawing.Size(30, 15)
        Me.CotButton.TabIndex = 32
        Me.CotButton.TabStop = False
        Me.CotButton.Text = "cot"
        '
        'SecButton
        '
        Me.SecButton.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecButton.Location = New System.Drawing.Point(47, 38)
        Me.SecButton.Name = "SecButton"
        Me.SecButton.Size = New System.Drawing.Size(30, 15)
        Me.SecButton.TabIndex = 31
        Me.SecButton.TabStop = False
        Me.SecButton.Text = "sec"
        '
        'TrigGroupBox
        '
        Me.TrigGroupBox.Controls.Add(Me.CscButton)
        Me.TrigGroupBox.Controls.Add(Me.SinButton)
        Me.TrigGroupBox.Controls.Add(Me.CosButton)
        Me.TrigGroupBox.Controls.Add(Me.TanButton)
        Me.TrigGroupBox.Controls.Add(Me.SecButton)
        Me.TrigGroupBox.Controls.Add(Me.CotButton)
        Me.TrigGroupBox.Location = New System.Drawing.Point(12, 238)
        Me.TrigGroupBox.Name = "TrigGroupBox"
        Me.TrigGroupBox.Size = New System.Drawing.Size(125, 62)
        Me.TrigGroupBox.TabIndex = 37
        Me.TrigGroupBox.TabStop = False
        '
        'InverseCheckBox
        '
        Me.InverseCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.InverseCheckBox.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InverseCheckBox.Location = New System.Drawing.Point(12, 226)
        Me.InverseCheckBox.Name = "InverseCheckBox"
        Me.InverseCheckBox.Size = New System.Drawing.Size(57, 12)
        Me.InverseCheckBox.TabIndex = 38
        Me.InverseCheckBox.TabStop = False
        Me.InverseCheckBox.Text = "Inverse"
        '
        'FadeMenuItem
        '
        Me.FadeMenuItem.Index = 4
        Me.FadeMenuItem.Text = "&Fade In/Out"
        '
        'CalculatorForm
        '
        Me.AcceptButton = Me.EqualsButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(318, 381)
        Me.Controls.Add(Me.InverseCheckBox)
        Me.Controls.Add(Me.TrigGroupBox)
        Me.Controls.Add(Me.LnButton)
        Me.Controls.Add(Me.EButton)
        Me.Controls.Add(Me.SquareRootButton)
        Me.Controls.Add(Me.EEButton)
        Me.Controls.Add(Me.PiButton)
        Me.Controls.Add(Me.RightParenthesisButton)
        Me.Controls.Add(Me.LeftParenthesisButton)
        Me.Controls.Add(Me.ClearLastAnswerButton)
        Me.Controls.Add(Me.ExponentButton)
        Me.Controls.Add(Me.BackspaceButton)
        Me.Controls.Add(Me.ExpressionTextBox)
        Me.Controls.Add(Me.ClearAnswerButton)
        Me.Controls.Add(Me.AnswerTextBox)
        Me.Controls.Add(Me.ClearButton)
        Me.Controls.Add(Me.DivideButton)
        Me.Controls.Add(Me.MultiplyButton)
        Me.Controls.Add(Me.SubtractButton)
        Me.Controls.Add(Me.AddButton)
        Me.Controls.Add(Me.EqualsButton)
        Me.Controls.Add(Me.NegativeButton)
        Me.Controls.Add(Me.PointButton)
        Me.Controls.Add(Me.ZeroButton)
        Me.Controls.Add(Me.NineButton)
        Me.Controls.Add(Me.EightButton)
        Me.Controls.Add(Me.SevenButton)
        Me.Controls.Add(Me.SixButton)
        Me.Controls.Add(Me.FiveButton)
        Me.Controls.Add(Me.FourButton)
        Me.Controls.Add(Me.TwoButton)
        Me.Controls.Add(Me.ThreeButton)
        Me.Controls.Add(Me.OneButton)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Menu = Me.CalculatorMainMenu
        Me.Name = "CalculatorForm"
        Me.Opacity = 0
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Numero"
        Me.TrigGroupBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class

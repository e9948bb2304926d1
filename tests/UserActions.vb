''' <summary>
''' Drives CalculatorForm the way a user does: clicks its buttons by their labels, presses keys
''' and answers the modal dialogs it opens.
''' </summary>
Module UserActions

    ''' <summary>Creates and shows the main window as Main does.</summary>
    Function StartCalculator() As CalculatorForm
        Dim f As New CalculatorForm()
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Clicks the buttons whose labels are given, separated by spaces.</summary>
    Sub Click(ByVal f As CalculatorForm, ByVal labels As String)
        For Each label As String In labels.Split(" "c)
            Dim b As Button = FindButton(f, label)
            Assert.True(b IsNot Nothing, "no button labelled " & label)
            b.Focus()
            b.PerformClick()
        Next
    End Sub

    ''' <summary>Finds the button with this label on a window or dialog.</summary>
    Function FindButton(ByVal parent As Control, ByVal label As String) As Button
        For Each c As Control In parent.Controls
            If TypeOf c Is Button AndAlso c.Text = label Then Return CType(c, Button)
            Dim inner As Button = FindButton(c, label)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    ''' <summary>Types the characters as key presses on the window.</summary>
    Sub Type(ByVal f As CalculatorForm, ByVal keys As String)
        Dim onKeyPress = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each key As Char In keys
            onKeyPress.Invoke(f, New Object() {New KeyPressEventArgs(key)})
        Next
    End Sub

    ''' <summary>Runs answer on the next dialog that opens, while the caller's ShowDialog waits.</summary>
    Sub WhenDialogOpens(ByVal answer As Action(Of Form))
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim d As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                               If TypeOf d Is CalculatorForm Then Return
                               t.Stop()
                               answer(d)
                           End Sub
        t.Start()
    End Sub

    ''' <summary>Lets the fade-in timer run its course.</summary>
    Sub WaitForFade()
        For i As Integer = 1 To 20
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Next
    End Sub

    ''' <summary>Where the program keeps its settings, as Load and Closing name it.</summary>
    ReadOnly Property SettingsFile As String
        Get
            Return Application.StartupPath & "\settings.dat"
        End Get
    End Property

End Module

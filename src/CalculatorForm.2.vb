Imports System.Math
Partial Public Class CalculatorForm
    Inherits System.Windows.Forms.Form

End Class

Imports System.Globalization.CultureInfo, Microsoft.VisualBasic.ControlChars
Imports System.Threading.Thread
Imports System.Math, System.Double, System.Decimal, System.Drawing.Color
Imports System.Text.RegularExpressions.Regex

Partial Public Class CalculatorForm : Inherits Form

#Region " Windows Form Designer generated code "

#End Region

End Class

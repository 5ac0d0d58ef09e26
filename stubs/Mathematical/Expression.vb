' Stand-in for the third-party module Mathematical.Expression, which NumericTextBox1 calls to
' evaluate what the user typed (for example "2*(3+4)"). It hands the work on to NCalc.
Public Class Expression

    ''' <summary>
    ''' Value of an arithmetic expression; throws when the text is not one.
    ''' </summary>
    Public Shared Function Evaluate(ByVal Text As String) As Double
        Dim E As New NCalc.Expression(Text, NCalc.ExpressionOptions.IgnoreCaseAtBuiltInFunctions)
        Return Convert.ToDouble(E.Evaluate(), Globalization.CultureInfo.InvariantCulture)
    End Function
End Class

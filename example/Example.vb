''' <summary>
''' Parses two fractions from four command-line integers, prints both, then reuses one result for
''' their sum, difference, product and quotient, printing after each.
''' </summary>
Module Example

    Sub Main(ByVal args() As String)
        Dim one As New Rational()
        Dim two As New Rational()
        Dim result As New Rational()
        ' Needs four arguments, numerator then denominator for each fraction; CInt throws on
        ' non-numeric text.
        one.SetRational(CInt(args(0)), CInt(args(1)))
        two.SetRational(CInt(args(2)), CInt(args(3)))
        Show("One", one)
        Show("Two", two)
        result.AddRational(one, two)
        Show("Sum", result)
        result.SubRational(one, two)
        Show("Difference", result)
        result.MulRational(one, two)
        Show("Product", result)
        result.DivRational(one, two)
        Show("Quotient", result)
    End Sub

    Private Sub Show(ByVal name As String, ByVal value As Rational)
        Console.WriteLine(name & ": " & value.StringRational() & " = " & CStr(value.DoubleRational()))
    End Sub

End Module

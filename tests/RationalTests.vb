''' <summary>
''' Checks Rational with xUnit facts: each builds values through Make, which calls SetRational, or
''' through Initialize, runs one operation into a result, and mostly compares the string form,
''' expecting lowest terms, a positive denominator and the sign on the numerator.
''' </summary>
Public Class RationalTests

    Private Shared Function Make(ByVal num As Integer, ByVal denom As Integer) As Rational
        Dim r As New Rational()
        r.SetRational(num, denom)
        Make = r
    End Function

    <Fact>
    Public Sub SettingReducesAndPutsTheSignOnTheNumerator()
        Dim r As New Rational()
        r.Initialize(6, -4)
        Assert.Equal("-3/2", r.StringRational())
        r.Initialize(-10, -15)
        Assert.Equal("2/3", r.StringRational())
        ' Zero is expected to normalize its denominator to 1, giving 0/1.
        r.SetRational(0, 5)
        Assert.Equal("0/1", r.StringRational())
        r.SetRational(-7, 3)
        Assert.Equal("-7/3", r.StringRational())
    End Sub

    <Fact>
    Public Sub ClearResetsToZero()
        Dim r As Rational = Make(-3, 2)
        r.Clear()
        Assert.Equal("0/1", r.StringRational())
        ' r is both target and first operand, so the expected 0 + 1/2 = 1/2 holds only if r is
        ' read before it is overwritten.
        r.AddRational(r, Make(1, 2))
        Assert.Equal("1/2", r.StringRational())
    End Sub

    <Fact>
    Public Sub AddsInLowestTerms()
        Dim r As New Rational()
        r.AddRational(Make(-3, 2), Make(2, 3))
        Assert.Equal("-5/6", r.StringRational())
        r.AddRational(Make(1, 6), Make(1, 3))
        Assert.Equal("1/2", r.StringRational())
    End Sub

    <Fact>
    Public Sub SubtractsTheSecondFromTheFirst()
        Dim r As New Rational()
        r.SubRational(Make(1, 2), Make(3, 4))
        Assert.Equal("-1/4", r.StringRational())
    End Sub

    <Fact>
    Public Sub Multiplies()
        Dim r As New Rational()
        r.MulRational(Make(-2, 3), Make(9, 4))
        Assert.Equal("-3/2", r.StringRational())
    End Sub

    <Fact>
    Public Sub DividesWithTheSignOfTheDivisorOnTheNumerator()
        Dim r As New Rational()
        r.DivRational(Make(1, 2), Make(-3, 4))
        Assert.Equal("-2/3", r.StringRational())
        ' (-1/2) ÷ (-1/4) = (-1·4)/(2·-1) = 2, expected as 2/1 rather than 2.
        r.DivRational(Make(-1, 2), Make(-1, 4))
        Assert.Equal("2/1", r.StringRational())
    End Sub

    <Fact>
    Public Sub ReadsBackTheReducedValue()
        Dim r As Rational = Make(9, -12)
        ' 9/-12 reduces by 3 to -3/4, with the sign moved onto num.
        Assert.Equal(-3, r.num)
        Assert.Equal(4, r.denom)
        Assert.Equal(-0.75, r.DoubleRational())
    End Sub

End Class

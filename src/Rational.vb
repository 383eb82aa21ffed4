''' <summary>
''' Holds a fraction as two Int32 fields and keeps it in lowest terms. Each setter and arithmetic
''' method writes the raw numerator and denominator, then calls Reduce, which moves the sign onto
''' the numerator and divides out the largest common divisor. The arithmetic methods overwrite this
''' instance with the result of combining two other instances.
''' </summary>
Public Class Rational
    Private numerator As Int32
    Private denominator As Int32

    ''' <summary>
    ''' The fields start at 0/0, so call Clear, Initialize or SetRational before using the value.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Sub Clear()
        numerator = 0
        denominator = 1
    End Sub

    Public Sub Initialize(ByVal num As Integer, ByVal denom As Integer)
        numerator = num
        denominator = denom
        Reduce(Me)
    End Sub

    Public Sub SetRational(ByVal num As Integer, ByVal denom As Integer)
        numerator = num
        denominator = denom
        Reduce(Me)
    End Sub

    ''' <summary>
    ''' Works on this instance's fields and ignores the argument. It counts down from the larger
    ''' magnitude to the first common divisor: for 6 and -4, sign becomes -1 and i stops at 2,
    ''' giving -3/2. If both values are zero, i is 0 and the integer division throws.
    ''' </summary>
    Private Sub Reduce(ByRef myRational As Rational)
        Dim sign As Integer = 1
        Dim i As Integer

        If Math.Abs(numerator) <> numerator Then
            sign = sign * -1
        End If
        If Math.Abs(denominator) <> denominator Then
            sign = sign * -1
        End If

        numerator = Math.Abs(numerator)
        denominator = Math.Abs(denominator)

        If (numerator > denominator) Then i = numerator Else i = denominator
        Do While (i >= 1)
            If (numerator Mod i = 0) And (denominator Mod i = 0) Then
                Exit Do
            End If
            i = i - 1
        Loop

        numerator = numerator \ i
        denominator = denominator \ i
        numerator = numerator * sign
    End Sub

    Public Sub AddRational(ByVal One As Rational, ByVal Two As Rational)
        ' Cross-multiplies to a common denominator, so 1/2 + 1/3 gives 5/6 before Reduce runs.
        numerator = One.numerator * Two.denominator + One.denominator * Two.numerator
        denominator = One.denominator * Two.denominator
        Reduce(Me)
    End Sub

    Public Sub SubRational(ByVal One As Rational, ByVal Two As Rational)
        numerator = One.numerator * Two.denominator - One.denominator * Two.numerator
        denominator = One.denominator * Two.denominator
        Reduce(Me)
    End Sub

    Public Sub MulRational(ByVal One As Rational, ByVal Two As Rational)
        numerator = One.numerator * Two.numerator
        denominator = One.denominator * Two.denominator
        Reduce(Me)
    End Sub

    Public Sub DivRational(ByVal One As Rational, ByVal Two As Rational)
        ' Multiplies by the reciprocal of Two, so 1/2 divided by 3/4 gives 4/6, which Reduce turns
        ' into 2/3.
        numerator = One.numerator * Two.denominator
        denominator = One.denominator * Two.numerator
        Reduce(Me)
    End Sub

    Public Function StringRational() As String
        StringRational = CStr(numerator) & "/" & CStr(denominator)
    End Function

    Public Function DoubleRational() As Double
        ' VB's / operator divides as Double, so 1/2 returns 0.5 rather than 0.
        DoubleRational = numerator / denominator
    End Function

    Public ReadOnly Property num() As Integer
        Get
            num = numerator
        End Get
    End Property

    Public ReadOnly Property denom() As Integer
        Get
            denom = denominator
        End Get
    End Property

End Class

''' <summary>
''' Operators always return new instances and leave their operands unchanged; a Nothing operand
''' throws NullReferenceException.
''' </summary>
Public Class NumeroComplexo

#Region "Constructor"

    ' <summary>
    ' Construct a new NumeroComplexo given its real and imaginary parts.
    ' </summary>
    ' <param name="ParteReal">the double-precision real part of the complex number</param>
    ' <param name="ParteImaginaria">the double-precision imaginary part of the complex number</param>
    Public Sub New(ByVal ParteReal As Double, ByVal ParteImaginaria As Double)
        Real = ParteReal
        Imaginario = ParteImaginaria
    End Sub

    ' <summary>
    ' Copy constructor.
    ' </summary>
    ' <param name="numero">NumeroComplexo instance to copy</param>
    Public Sub New(ByVal numero As NumeroComplexo)
        ' Both parts are Doubles, so the copy does not share state with the source.
        Real = numero.Real
        Imaginario = numero.Imaginario
    End Sub

#End Region

    ' <summary>
    ' The double-precision real part of the complex number.
    ' </summary>
    Public Real As Double

    ' <summary>
    ' The double-precision imaginary part of the complex number.
    ' </summary>  
    Public Imaginario As Double

#Region "object overrides"

    'Retorna a representation string of this instance.
    Public Overrides Function ToString() As String
        ' Numbers are formatted with the current culture, and a negative imaginary part renders as
        ' "3+-4i".
        Return Real & "+" & Imaginario & "i"
    End Function

#End Region

#Region "arithmetic operator overrides"

    ' <summary>
    ' Adds the specified complex numbers.
    ' </summary>
    ' <param name="a">first NumeroComplexo to add</param>
    ' <param name="b">second NumeroComplexo to add</param>
    ' <returns>NumeroComplexo whose value is sum of the right and left complex numbers</returns>
    Public Shared Operator +(ByVal a As NumeroComplexo, ByVal b As NumeroComplexo) As NumeroComplexo
        Return New NumeroComplexo(a.Real + b.Real, a.Imaginario + b.Imaginario)
    End Operator

    ' <summary>
    ' Subtracts the specified complex numbers.
    ' </summary>
    ' <param name="a">left argument NumeroComplexo of subtraction</param>
    ' <param name="b">right argument NumeroComplexo of subtraction</param>
    ' <returns>NumeroComplexo whose value is difference of the right and left complex numbers</returns>
    Public Shared Operator -(ByVal a As NumeroComplexo, ByVal b As NumeroComplexo) As NumeroComplexo
        Return New NumeroComplexo(a.Real - b.Real, a.Imaginario - b.Imaginario)
    End Operator

    ' <summary>
    ' Multiplies the specified complex numbers.
    ' </summary>
    ' <param name="a">left multiplicand NumeroComplexo</param>
    ' <param name="b">right multiplicand NumeroComplexo</param>
    ' <returns>NumeroComplexo whose value is product of the right and left complex numbers</returns>
    Public Shared Operator *(ByVal a As NumeroComplexo, ByVal b As NumeroComplexo) As NumeroComplexo
        ' For example (1+2i)*(3+4i) = (3-8) + (4+6)i = -5+10i.
        Return New NumeroComplexo(a.Real * b.Real - (a.Imaginario * b.Imaginario), (a.Real * b.Imaginario) + (a.Imaginario * b.Real))
    End Operator

    ' <summary>
    ' Divides the specified complex numbers.
    ' </summary>
    ' <param name="a">left argument (dividend) NumeroComplexo</param>
    ' <param name="b">right argument (divisor) NumeroComplexo</param>
    ' <returns>NumeroComplexo whose value is quotient of the division</returns>
    Public Shared Operator /(ByVal a As NumeroComplexo, ByVal b As NumeroComplexo) As NumeroComplexo
        ' A zero divisor throws DivideByZeroException from Reciprocal instead of yielding Infinity
        ' or NaN as Double division would.
        Return (a * Reciprocal(b))
    End Operator

#End Region

#Region "reciprocal"

    ' <summary>
    ' Retorna o recíproco do numero complexo fornecido.
    ' </summary>
    ' <param name="a">the NumeroComplexo for which to return the reciprocal</param>
    ' <returns>NumeroComplexo whose value is a reciprocal of the specified complex number</returns>
    Public Shared Function Reciprocal(ByVal a As NumeroComplexo) As NumeroComplexo
        Dim denominator As Double = (a.Real * a.Real) + (a.Imaginario * a.Imaginario)

        ' The comparison is exact, so only a zero value throws. Parts small enough that their
        ' squares underflow to zero also throw.
        If denominator = 0.0R Then
            Throw New DivideByZeroException()
        End If

        ' For 3+4i the denominator is 25, so the result is 0.12-0.16i, which is the conjugate
        ' divided by the squared magnitude.
        Return New NumeroComplexo(a.Real / denominator, (-a.Imaginario) / denominator)
    End Function

#End Region

End Class

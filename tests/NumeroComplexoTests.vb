Imports NumerosComplexos
Imports Xunit

''' <summary>
''' xUnit facts checking the NumeroComplexo operators, Reciprocal and the text that ToString
''' produces.
''' </summary>
Public Class NumeroComplexoTests

    <Fact>
    Public Sub AddSubtractMultiply_ReturnNewInstancesAndLeaveOperandsUnchanged()
        Dim a As New NumeroComplexo(1, 2)
        Dim b As New NumeroComplexo(3, 4)
        ' Copies of the operands, compared as text at the end to show the operators left a and b
        ' unchanged.
        Dim aBefore As New NumeroComplexo(a)
        Dim bBefore As New NumeroComplexo(b)

        Dim sum = a + b
        Dim difference = a - b
        Dim product = a * b

        Assert.Equal("4+6i", sum.ToString())
        ' The text keeps the plus even when the imaginary part is negative, so 1-3 and 2-4 give
        ' "-2+-2i".
        Assert.Equal("-2+-2i", difference.ToString())
        ' Worked: (1+2i)(3+4i) = 3 + 4i + 6i + 8i² = -5+10i, since i² = -1.
        Assert.Equal("-5+10i", product.ToString())
        For Each result In {sum, difference, product}
            Assert.NotSame(a, result)
            Assert.NotSame(b, result)
        Next
        Assert.Equal(aBefore.ToString(), a.ToString())
        Assert.Equal(bBefore.ToString(), b.ToString())
    End Sub

    <Fact>
    Public Sub Divide_MultipliesByTheReciprocalOfTheDivisor()
        Dim quotient = New NumeroComplexo(1, 2) / New NumeroComplexo(3, 4)

        ' Worked: (1+2i)/(3+4i) = (1+2i)(3-4i)/25 = (11+2i)/25 = 0.44+0.08i. The third argument
        ' compares to 10 decimal places, which absorbs floating-point rounding.
        Assert.Equal(0.44, quotient.Real, 10)
        Assert.Equal(0.08, quotient.Imaginario, 10)
    End Sub

    <Fact>
    Public Sub Reciprocal_IsTheConjugateOverTheSquaredMagnitude()
        Dim reciprocal = NumeroComplexo.Reciprocal(New NumeroComplexo(3, 4))

        ' 3+4i has squared magnitude 25, so its reciprocal is (3-4i)/25 = 0.12-0.16i.
        Assert.Equal(0.12, reciprocal.Real, 10)
        Assert.Equal(-0.16, reciprocal.Imaginario, 10)
    End Sub

    <Fact>
    Public Sub ToString_KeepsThePlusBeforeANegativeImaginaryPart()
        Assert.Equal("3+-4i", New NumeroComplexo(3, -4).ToString())
    End Sub

    <Fact>
    Public Sub ZeroDivisorAndReciprocalOfZero_ThrowDivideByZeroException()
        Dim zero As New NumeroComplexo(0, 0)

        ' Each lambda delays the operation until Assert.Throws runs it, so the exception is caught
        ' there.
        Assert.Throws(Of DivideByZeroException)(Function() New NumeroComplexo(1, 2) / zero)
        Assert.Throws(Of DivideByZeroException)(Function() NumeroComplexo.Reciprocal(zero))
    End Sub

    <Fact>
    Public Sub NothingOperand_ThrowsNullReferenceException()
        Dim a As New NumeroComplexo(1, 2)
        Dim none As NumeroComplexo = Nothing

        ' Nothing on either side of an operator, or passed to Reciprocal, is expected to surface
        ' as a NullReferenceException.
        Assert.Throws(Of NullReferenceException)(Function() none + a)
        Assert.Throws(Of NullReferenceException)(Function() a - none)
        Assert.Throws(Of NullReferenceException)(Function() a * none)
        Assert.Throws(Of NullReferenceException)(Function() NumeroComplexo.Reciprocal(none))
    End Sub

End Class

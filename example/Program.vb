Imports NumerosComplexos

Module Program

    ' Reads a and b as four numbers (real and imaginary part of a, then of b) and prints
    ' a + b, a - b, a * b, a / b and the reciprocal of b.
    Sub Main(ByVal args As String())
        If args.Length < 4 Then
            Console.WriteLine("usage: dotnet run --project example -- aReal aImaginary bReal bImaginary")
            Return
        End If

        Dim a As New NumeroComplexo(Double.Parse(args(0)), Double.Parse(args(1)))
        Dim b As New NumeroComplexo(Double.Parse(args(2)), Double.Parse(args(3)))

        Console.WriteLine("a + b = " & (a + b).ToString())
        Console.WriteLine("a - b = " & (a - b).ToString())
        Console.WriteLine("a * b = " & (a * b).ToString())
        Try
            Console.WriteLine("a / b = " & (a / b).ToString())
            Console.WriteLine("1 / b = " & NumeroComplexo.Reciprocal(b).ToString())
        Catch ex As DivideByZeroException
            Console.WriteLine("a / b: " & ex.Message)
        End Try
    End Sub

End Module

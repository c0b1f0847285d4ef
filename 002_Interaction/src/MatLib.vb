''' <summary>
''' Matrix routines for the regression in modStats. Matrices are Double(,) indexed (row, column).
''' </summary>
Module MatLib

    ''' <summary>
    ''' Supplies the dense-matrix steps a least-squares fit is built from: transposing, multiplying,
    ''' scaling by a number and inverting. Each function allocates a new result sized from its
    ''' inputs and leaves the inputs unchanged. Calls can therefore be chained, for example
    ''' Inv(Multiply(Transpose(x), x)).
    ''' </summary>
    Public Function Transpose(ByVal a(,) As Double) As Double(,)
        Dim result(a.GetLength(1) - 1, a.GetLength(0) - 1) As Double
        Dim i, j As Integer
        For i = 0 To a.GetLength(0) - 1
            For j = 0 To a.GetLength(1) - 1
                result(j, i) = a(i, j)
            Next
        Next
        Return result
    End Function

    Public Function Multiply(ByVal a(,) As Double, ByVal b(,) As Double) As Double(,)
        ' The result has the rows of a and the columns of b, and the inner sum runs over a's
        ' columns, so b needs at least that many rows. For example, a 3x2 times a 2x1 gives a 3x1.
        Dim result(a.GetLength(0) - 1, b.GetLength(1) - 1) As Double
        Dim i, j, k As Integer
        Dim sum As Double
        For i = 0 To a.GetLength(0) - 1
            For j = 0 To b.GetLength(1) - 1
                sum = 0
                For k = 0 To a.GetLength(1) - 1
                    sum += a(i, k) * b(k, j)
                Next
                result(i, j) = sum
            Next
        Next
        Return result
    End Function

    Public Function ScalarMultiply(ByVal s As Double, ByVal a(,) As Double) As Double(,)
        Dim result(a.GetLength(0) - 1, a.GetLength(1) - 1) As Double
        Dim i, j As Integer
        For i = 0 To a.GetLength(0) - 1
            For j = 0 To a.GetLength(1) - 1
                result(i, j) = s * a(i, j)
            Next
        Next
        Return result
    End Function

    ''' <summary>
    ''' Inverse of a square matrix by Gauss-Jordan elimination with partial pivoting. A singular
    ''' matrix divides by a zero pivot, so its result holds NaN or infinite entries.
    ''' </summary>
    Public Function Inv(ByVal a(,) As Double) As Double(,)
        Dim n As Integer = a.GetLength(0)
        ' w is the augmented matrix [a | I]. For n = 2 it is 2 by 4, with the 1s placed at (0, 2)
        ' and (1, 3).
        Dim w(n - 1, 2 * n - 1) As Double
        Dim result(n - 1, n - 1) As Double
        Dim i, j, k, p As Integer
        Dim t As Double
        For i = 0 To n - 1
            For j = 0 To n - 1
                w(i, j) = a(i, j)
            Next
            w(i, n + i) = 1
        Next
        For k = 0 To n - 1
            ' The row among k to n - 1 with the largest absolute entry in column k is swapped into
            ' row k before dividing.
            p = k
            For i = k + 1 To n - 1
                If Math.Abs(w(i, k)) > Math.Abs(w(p, k)) Then p = i
            Next
            If p <> k Then
                For j = 0 To 2 * n - 1
                    t = w(k, j) : w(k, j) = w(p, j) : w(p, j) = t
                Next
            End If
            t = w(k, k)
            For j = 0 To 2 * n - 1
                w(k, j) = w(k, j) / t
            Next
            ' Column k is cleared in every other row, both above and below. This is why no
            ' back-substitution is needed afterwards.
            For i = 0 To n - 1
                If i <> k Then
                    t = w(i, k)
                    For j = 0 To 2 * n - 1
                        w(i, j) = w(i, j) - t * w(k, j)
                    Next
                End If
            Next
        Next
        ' The left half is now the identity, so the right half is the inverse. For a = [[2, 0],
        ' [0, 4]] it is [[0.5, 0], [0, 0.25]].
        For i = 0 To n - 1
            For j = 0 To n - 1
                result(i, j) = w(i, n + j)
            Next
        Next
        Return result
    End Function

End Module

Module Trid
    Public Sub Solve(ByRef A() As Double, ByRef B() As Double, _
                     ByRef C() As Double, ByRef D() As Double, ByRef n As Integer)
        Dim k, k2 As Integer

        ' Forward sweep over rows 0 to n: divide row k by its pivot B(k), then eliminate A(k+1)
        ' from row k+1.
        For k = 0 To n - 1
            C(k) = C(k) / B(k)
            D(k) = D(k) / B(k)
            B(k + 1) = B(k + 1) - A(k + 1) * C(k)
            D(k + 1) = D(k + 1) - A(k + 1) * D(k)
        Next
        D(n) = D(n) / B(n)
        ' Back substitution runs k2 from n-1 down to 0, overwriting D with the solution.
        For k = 1 To n
            k2 = n - k
            D(k2) = D(k2) - C(k2) * D(k2 + 1)
        Next
    End Sub

End Module

Public Class TridTests

    <Fact>
    Public Sub SolveFindsTheSolutionOfATridiagonalSystem()
        ' Rows 0 to 3: A(k) x(k-1) + B(k) x(k) + C(k) x(k+1) = D(k), built from x = 1, -2, 3, 0.5.
        Dim a() As Double = {0, 1, -1, 2}
        Dim b() As Double = {4, 5, 6, 7}
        Dim c() As Double = {1, 2, 1, 0}
        Dim d() As Double = {2, -3, 20.5, 9.5}
        Dim n = 3
        Trid.Solve(a, b, c, d, n)
        Dim x() As Double = {1, -2, 3, 0.5}
        For k = 0 To 3
            Assert.Equal(x(k), d(k), 12)
        Next
    End Sub

End Class

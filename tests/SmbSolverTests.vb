''' <summary>
''' Builds an SMB result window by hand, with no setup behind it, then runs StartCalc and checks the
''' yields its table window reports. Inputs are given in SI units: each flow rate in cm3/min becomes
''' m3/s, so zone I's 60 gives 60 × 0.000001 / 60 = 1E-6. Kfav of 1/60 s-1 is 1 min-1, and
''' ShiftInterval 300 s is 5 min. Q(0) is padding, since zones are indexed 1 to 4. StartCalc does
''' not return until the final message box closes. Meanwhile a 200 ms timer copies both components'
''' yields from the SmbTab on every tick. It then closes the first open form that is neither the
''' table nor r, which ends the run. The yields therefore hold the table's values from the moment
''' "Completed." was shown.
''' </summary>
Public Class SmbSolverTests

    ''' <summary>
    ''' The intermittent moving bed run as the Start button sets it going: two components with Henry
    ''' constants 0.3 and 0.9 on the Medium grid. The table is read while "Completed." is shown.
    ''' </summary>
    <Fact>
    Public Sub TwoComponentsSeparateWithMassBalance()
        Dim r As New SmbRes
        Dim Q() As Double = {0, 60, 40, 50, 30}
        Dim k, z As Integer
        r.NumComponent = 2
        For k = 1 To 2
            r.ComponentName(k) = "Comp " & k
            r.Isotherm(k) = "Henry"
            r.IsothermParameter1(k) = 0.3 + 0.6 * (k - 1)
            r.Kfav(k) = 1 / 60.0
            r.ConcFeed(k) = 1
        Next
        r.ColDiameter = 0.02
        r.ColLength = 1
        r.BedPorosity = 0.46
        r.FluidRecycle = True
        For z = 1 To 4
            r.ColsInZone(z) = 2
            r.FlowRate(z) = Q(z) * 0.000001 / 60
        Next
        r.ShiftInterval = 300
        r.Show()
        r.SetTmax()
        Assert.StartsWith("Medium", r.Quality.Text)

        Dim YE(2), YR(2) As Double
        Dim Closer As New Timer With {.Interval = 200}
        AddHandler Closer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms
                                        If TypeOf f Is SmbTab Then
                                            For i As Integer = 1 To 2
                                                YE(i) = Val(CType(f, SmbTab).YieldE(i).Text)
                                                YR(i) = Val(CType(f, SmbTab).YieldR(i).Text)
                                            Next
                                        ElseIf Not f Is r Then
                                            Closer.Stop()
                                            f.Close()
                                            Exit For
                                        End If
                                    Next
                                End Sub
        Closer.Start()
        r.StartCalc()
        Closer.Stop()
        r.Close()

        Assert.True(YR(1) > 98, "weak component to the raffinate: " & YR(1))
        Assert.True(YE(2) > 90, "strong component to the extract: " & YE(2))
        For k = 1 To 2
            Assert.InRange(YE(k) + YR(k), 95.0, 105.0)
        Next
        Assert.EndsWith("YAR=" & YR(1) & "%, YBE=" & YE(2) & "%", r.Description)
    End Sub

End Class

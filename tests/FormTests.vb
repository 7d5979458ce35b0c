Imports System.Globalization
Imports System.Reflection
Imports System.Threading

Public Class FormTests

    <Fact>
    Public Sub NumCondKeepsDivisionsStepsAndEndTimeConsistent()
        Using f As New NumCond()
            f.Length = 10
            f.Ts = 0
            f.Tmax = 100
            f.Nt = 50
            f.Nx = 4
            Assert.Equal(4, f.Nx)
            Assert.Equal(50, f.Nt)
            Assert.Equal(100D, f.Tmax)
            Assert.Equal(2.5, CDbl(f.dxTxt.Text))               ' Length / Nx
            Assert.Equal(2.0, CDbl(f.dtTxt.Text))               ' Tmax / Nt
            f.Tmax = 101                                        ' keeps dt, rounds Nt up
            Assert.Equal(51, f.Nt)
            Assert.Equal(2.0, CDbl(f.dtTxt.Text))
            f.Nx = 1 : f.Nt = 0 : f.Tmax = 0                    ' invalid values are ignored
            Assert.Equal(4, f.Nx)
            Assert.Equal(51, f.Nt)
            Assert.Equal(101D, f.Tmax)
            ' With a shift time, dt divides Ts and Tmax no longer changes Nt.
            f.Ts = 100 : f.Ts = -1
            f.Nt = 25
            Assert.Equal(4.0, CDbl(f.dtTxt.Text))
            f.Tmax = 300
            Assert.Equal(25, f.Nt)
            Assert.Equal(300D, f.Tmax)
            ' Text typed in a box that is not a count, a positive step or an end time is replaced
            ' when the box is left.
            Dim leave = Sub(handler As String, box As TextBox, text As String)
                            box.Text = text
                            GetType(NumCond).GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {box, EventArgs.Empty})
                        End Sub
            leave("NTxt_Leave", f.NxTxt, "four")
            Assert.Equal(4, f.Nx)
            leave("dTxt_Leave", f.dtTxt, "0")
            Assert.Equal(25, f.Nt)
            Assert.Equal(4.0, CDbl(f.dtTxt.Text))
            leave("TmaxTxt_Leave", f.TmaxTxt, "end")
            Assert.Equal(300D, f.Tmax)
        End Using
    End Sub

    <Fact>
    Public Sub SmbTabDisplayShowsPuritiesAndYields()
        Dim culture = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
        Try
            Using t As New SmbTab()
                t.lambdaF = 1 : t.lambdaD = 2 : t.lambdaE = 1.5 : t.lambdaR = 0.5
                t.ConcF(1) = 2                                  ' supply 1: 2 * 1 = 2
                t.ConcF(2) = 1 : t.ConcD(2) = 0.5               ' supply 2: 1 * 1 + 0.5 * 2 = 2
                t.PEA.Text = ""                                 ' the designer text is "100.0"
                ' Index 0 holds the time (600 s) and the shift time (300 s).
                Dim ce() As Double = {600, 1.2, 0, 0, 0, 0, 0}
                Dim cr() As Double = {300, 0.4, 4.4, 0, 0, 0, 0}
                t.Display(ce, cr)
                Assert.EndsWith("t = 0010.000 min (t/Ts = 2)", t.Text)
                ' Purity: share of the stream's total, none for an absent component.
                Assert.Equal("100.0", t.PEA.Text)
                Assert.Equal("0.00", t.PEB.Text)
                Assert.Equal("8.33", t.PRA.Text)                ' 0.4 / 4.8
                Assert.Equal("91.67", t.PRB.Text)               ' 4.4 / 4.8
                Assert.Equal("0.00", t.PRC.Text)
                ' Yield: outflow (C * lambda of the stream) over supply.
                Assert.Equal("90.00", t.YEA.Text)               ' 1.2 * 1.5 / 2
                Assert.Equal("10.00", t.YRA.Text)               ' 0.4 * 0.5 / 2
                Assert.Equal("0.00", t.YEB.Text)
                Assert.Equal("110.0", t.YRB.Text)               ' 4.4 * 0.5 / 2
                Assert.Equal("100", t.YEC.Text)                 ' no supply
                Assert.Equal("100", t.YRC.Text)
            End Using
        Finally
            Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

End Class

Imports System.IO

Public Class ComSubTests

    ' Relative comparison for results that pass through Double arithmetic.
    Friend Shared Sub Near(expected As Double, actual As Double)
        Assert.True(Math.Abs(actual - expected) <= 0.000000000001 * Math.Abs(expected), $"expected {expected}, got {actual}")
    End Sub

    <Fact>
    Public Sub ConversionFactorTurnsUnitsIntoSI()
        Near(60, ComSub.ConversionFactor("time", "min"))
        Near(3600, ComSub.ConversionFactor("time", "h"))
        Near(0.001, ComSub.ConversionFactor("length", "mm"))
        Near(0.0001, ComSub.ConversionFactor("area", "cm2"))
        Near(0.000000001, ComSub.ConversionFactor("volume", "mm3"))
        Near(0.01 / 60, ComSub.ConversionFactor("velocity", "cm/min"))
        Near(0.001 / 3600, ComSub.ConversionFactor("flowrate", "L/h"))
        Near(1 / 3600, ComSub.ConversionFactor("Kfav", "h-1"))
        Near(1000000.0, ComSub.ConversionFactor("conc", "kmol/L"))
        Near(1000000000.0, ComSub.ConversionFactor("conc", "kg/cm3"))
        Near(1000, ComSub.ConversionFactor("density", "kg/m3"))
        ' Unknown units or quantities, and compounds without "/", leave the factor at 1.
        Assert.Equal(1D, ComSub.ConversionFactor("time", "fortnight"))
        Assert.Equal(1D, ComSub.ConversionFactor("mass", "kg"))
        Assert.Equal(1D, ComSub.ConversionFactor("velocity", "cm"))
    End Sub

    <Fact>
    Public Sub RoundFAndRoundF8RoundDecimalPlaces()
        Assert.Equal(0.12D, ComSub.RoundF(0.125D, 2))           ' ties go to even
        Assert.Equal(0.14D, ComSub.RoundF(0.135D, 2))
        Assert.Equal(1.235D, ComSub.RoundF(1.23456D, 2.6D))     ' places 2.6 round to 3
        Assert.Equal(1.23457D, ComSub.RoundF(1.23456789D, -1))  ' negative places mean 5
        ' RoundF8 keeps about 8 significant digits, whatever the sign or magnitude.
        Assert.Equal(123.456789D, ComSub.RoundF8(123.456789123D))
        Assert.Equal(-123.456789D, ComSub.RoundF8(-123.456789123D))
        Assert.Equal(0.000123456789D, ComSub.RoundF8(0.000123456789123D))
        Assert.Equal(0D, ComSub.RoundF8(0D))
        Assert.Equal(123456789.12346D, ComSub.RoundF8(123456789.1234567D)) ' above 1e8: 5 places
    End Sub

    <Fact>
    Public Sub ApproxAndApproxCeilRoundSignificantDigits()
        Near(0.0046, ComSub.Approx(0.004567, 2))
        Near(-0.0046, ComSub.Approx(-0.004567, 2))
        Near(98800, ComSub.Approx(98765, 3))
        Near(2, ComSub.Approx(2.5, 1))                          ' ties go to even
        Assert.Equal(0.0, ComSub.Approx(0, 3))
        ' ApproxCeil rounds the magnitude up, so negatives move away from zero.
        Near(1300, ComSub.ApproxCeil(1234, 2))
        Near(-1300, ComSub.ApproxCeil(-1234, 2))
        Near(1240, ComSub.ApproxCeil(1234, 3))
        Near(1200, ComSub.ApproxCeil(1200, 2))                  ' already exact: unchanged
        ' digits = 0: one digit below magnitude 1, two above.
        Near(0.03, ComSub.ApproxCeil(0.0234, 0))
        Near(-0.03, ComSub.ApproxCeil(-0.0234, 0))
        Near(1300, ComSub.ApproxCeil(1234, 0))
        Assert.Equal(0.0, ComSub.ApproxCeil(0, 2))
    End Sub

    <Fact>
    Public Sub AuthorizedComparesOnlyTheFirstLineExactly()
        Dim key = Path.GetTempFileName()
        Try
            File.WriteAllText(key, "KEY-123" & vbCrLf & "second")
            Assert.True(ComSub.Authorized(key, "KEY-123"))
            Assert.False(ComSub.Authorized(key, "key-123"))
            Assert.False(ComSub.Authorized(key, "KEY-12"))
            Assert.False(ComSub.Authorized(key, "KEY-123 "))
            Assert.False(ComSub.Authorized(key, "second"))
        Finally
            File.Delete(key)
        End Try
        Assert.False(ComSub.Authorized(key, "KEY-123"))         ' the file is gone now
    End Sub

End Class

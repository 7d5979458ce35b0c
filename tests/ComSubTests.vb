Public Class ComSubTests

    <Fact>
    Public Sub ConversionFactorTurnsUnitsIntoSI()
        Assert.Equal(60D, ComSub.ConversionFactor("time", "min"))
        Assert.Equal(1D, ComSub.ConversionFactor("time", "fortnight"))
    End Sub

End Class

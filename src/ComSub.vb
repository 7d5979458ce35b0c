''' <summary>
''' Collections of common subroutines
''' </summary>
Module ComSub

    ''' <summary>
    ''' Returns the factor that turns a value in the given unit into base units: seconds, metres,
    ''' square and cubic metres, and per-cubic-metre amounts for concentration and density. An
    ''' unknown quantity or unit leaves the factor at 1. In compound units, an unknown numerator
    ''' keeps 1 while the denominator still applies. For example, "cm/min" gives 0.01 / 60, and
    ''' "mol/L" gives 1 / 0.001 = 1000.
    ''' </summary>
    Function ConversionFactor(ByVal q As String, ByVal unit As String) As Decimal

        Dim rst As Decimal = 1
        Select Case q
            Case "time"
                Select Case unit
                    Case "s" : rst = 1
                    Case "min" : rst = 60
                    Case "h" : rst = 3600
                End Select
            Case "length"
                Select Case unit
                    Case "mm" : rst = 0.001
                    Case "cm" : rst = 0.01
                    Case "m" : rst = 1.0
                End Select
            Case "area"
                Select Case unit
                    Case "mm2" : rst = 0.000001
                    Case "cm2" : rst = 0.0001
                    Case "m2" : rst = 1.0
                End Select
            Case "volume"
                Select Case unit
                    Case "mm3" : rst = 0.000000001
                    Case "cm3" : rst = 0.000001
                    Case "m3" : rst = 1.0
                End Select
            Case "velocity" ' length / time
                Dim resolv() As String = Split(unit, "/")
                ' A unit without "/" returns 1 here rather than indexing a second part that does
                ' not exist.
                If resolv.Length < 2 Then Return 1.0
                Select Case resolv(0)
                    Case "mm" : rst = 0.001
                    Case "cm" : rst = 0.01
                    Case "m" : rst = 1.0
                End Select
                Select Case resolv(1)
                    Case "s" : rst *= 1
                    Case "min" : rst /= 60.0
                    Case "h" : rst /= 3600.0
                End Select
            Case "flowrate" ' volume / time
                Dim resolv() As String = Split(unit, "/")
                If resolv.Length < 2 Then Return 1.0
                Select Case resolv(0)
                    Case "cm3" : rst = 0.000001
                    Case "L" : rst = 0.001
                    Case "m3" : rst = 1.0
                End Select
                Select Case resolv(1)
                    Case "s" : rst *= 1
                    Case "min" : rst /= 60.0
                    Case "h" : rst /= 3600.0
                End Select
            Case "Kfav" ' 1/time
                Select Case unit
                    Case "s-1" : rst = 1
                    ' The Decimal literals approximate 1/60 and 1/3600, because the conversion is
                    ' into per-second rates.
                    Case "min-1" : rst = 0.0166666666666667D '1.0/60.0
                    Case "h-1" : rst = 0.000277777777777778D '1.0/3600.0
                End Select
            Case "conc" ' amount / volume, mass / volume
                Dim resolv() As String = Split(unit, "/")
                If resolv.Length < 2 Then Return 1.0
                Select Case resolv(0)
                    Case "mol", "g" : rst = 1.0
                    Case "kmol", "kg" : rst = 1000.0
                End Select
                Select Case resolv(1)
                    Case "cm3" : rst /= 0.000001
                    Case "L" : rst /= 0.001
                    Case "m3" : rst /= 1.0
                End Select
            Case "density" ' mass / volume
                Dim resolv() As String = Split(unit, "/")
                If resolv.Length < 2 Then Return 1.0
                Select Case resolv(0)
                    Case "g" : rst = 1.0
                    Case "kg" : rst = 1000.0
                End Select
                Select Case resolv(1)
                    Case "cm3" : rst /= 0.000001
                    Case "L" : rst /= 0.001
                    Case "m3" : rst /= 1.0
                End Select
        End Select

        Return rst

    End Function

    ''' <summary>
    ''' Both values are rounded to decpl places before comparing, so 1.2344 and 1.2341 are not
    ''' different at 3 places, since each rounds to 1.234.
    ''' </summary>
    Function Different(ByVal a As Decimal, ByVal b As Decimal, ByVal decpl As Integer) As Boolean
        If Math.Round(a, decpl) <> Math.Round(b, decpl) Then Return True
        Return False
    End Function

    Function RoundF(ByVal f As Decimal, ByVal decpl As Decimal) As Decimal
        Dim dp As Integer
        ' A negative decpl falls back to 5 places. A fractional decpl is rounded to a whole number
        ' of places.
        If decpl >= 0 Then dp = Math.Round(decpl) Else dp = 5
        Return Math.Round(f, dp)
    End Function

    ''' <summary>
    ''' Asks for 8 - log10(|f|) places, which keeps about eight significant figures. For example,
    ''' 123.456 gives log10 of about 2.09, so 5.91 rounds to 6 places. Zero is handled apart because
    ''' Log10(0) is minus infinity.
    ''' </summary>
    Function RoundF8(ByVal f As Decimal) As Decimal
        If f = 0 Then Return RoundF(f, 8)
        Return RoundF(f, 8 - Math.Log10(Math.Abs(f)))
    End Function

    ''' <summary>
    ''' Rounds to `digits` significant figures by moving the leading digit into the units place. For
    ''' example, 0.04567 with 2 digits has pos = Int(-1.34) = -2, scales to 4.567, rounds to 4.6 and
    ''' returns 0.046. Zero is returned unchanged.
    ''' </summary>
    Function Approx(ByVal f As Double, ByVal digits As Integer) As Double

        Dim pos As Integer
        If f > 0 Then
            pos = Int(Math.Log10(f))
            f = Math.Round(f * 10 ^ (-pos), digits - 1) * 10 ^ pos
        ElseIf f < 0 Then
            pos = Int(Math.Log10(-f))
            f = -Math.Round(-f * 10 ^ (-pos), digits - 1) * 10 ^ pos
        End If
        Return f

    End Function

    ''' <summary>
    ''' Rounds the magnitude up to n significant figures, away from zero for negatives. For example,
    ''' 123.4 with digits 2 gives pos = 2 - 2 + 1 = 1, then 12.34 is ceiled to 13, which gives 130.
    ''' </summary>
    Function ApproxCeil(ByVal f As Double, ByVal digits As Integer) As Double

        Dim n As Integer = digits
        Dim pos As Integer
        If f > 0 Then
            If digits = 0 Then If f < 1 Then n = 1 Else n = 2
            pos = Int(Math.Log10(f)) - n + 1
            f = Math.Ceiling(f * 10 ^ (-pos)) * 10 ^ pos
        ElseIf f < 0 Then
            If digits = 0 Then If f > -1 Then n = 1 Else n = 2
            pos = Int(Math.Log10(-f)) - n + 1
            f = -Math.Ceiling(-f * 10 ^ (-pos)) * 10 ^ pos
        End If
        Return f

    End Function

    ''' <summary>
    ''' Only the first line of the key file is compared, and it must match LicenseString exactly.
    ''' Any exception while opening or reading the file yields False.
    ''' </summary>
    Function Authorized(ByVal KeyFilePath As String, ByVal LicenseString As String) As Boolean
        Dim sr As System.IO.StreamReader
        Dim rdln As String
        Try
            sr = New System.IO.StreamReader(KeyFilePath)
            rdln = sr.ReadLine
            sr.Close()
        Catch ex As Exception
            Return False
        End Try

        If rdln = LicenseString Then Return True Else Return False

    End Function

End Module

Imports System.IO
Imports System.Reflection

Public Class SetupEditTests

    ''' <summary>
    ''' The main window started with a setup file on the command line: two components with Henry
    ''' constants 0.9 and 0.3, feed 1 mol/m3, column 2 cm x 100 cm, porosity 0.46, 2 columns a zone,
    ''' flow rates I..IV 30, 50, 40, 60 cm3/min with recycle, shift 5 min; the other files follow it.
    ''' </summary>
    Friend Shared Function OpenSetup(ParamArray others() As String) As Jalnovia
        Dim dat As String = Path.GetTempFileName()
        Dim lines As New List(Of String) From {"# Jalnovia data file", "SupportedIsotherms = Henry|Langmuir(indep.)",
            "SolidPhaseVariable = Cs", "MaxNumComponents   = 4", "NumComponents = 2"}
        For k As Integer = 1 To 2
            lines.AddRange({k & ")Component   = Comp " & k, k & ")Isotherm    = Henry", k & ")Parameter1  = " & (1.5 - 0.6 * k) & " -",
                k & ")Parameter2  = 0", k & ")Kfav        = 1 min-1", k & ")C.Feed      = 1 mol/m3",
                k & ")C.Desorbent = 0 mol/m3", k & ")C.Precharge = 0 mol/m3"})
        Next
        lines.AddRange({"Desorbent     = ", "Adsorbent     = ", "ColDiameter   = 2 cm", "ColLength     = 100 cm",
            "BedPorosity   = 0.46", "ColsInZoneI   = 2", "ColsInZoneII  = 2", "ColsInZoneIII = 2", "ColsInZoneIV  = 2",
            "FlowRateI     = 30 cm3/min", "FlowRateII    = 50 cm3/min", "FlowRateIII   = 40 cm3/min",
            "FlowRateIV    = 60 cm3/min", "FluidRecycle  = True", "ShiftInterval = 5 min", "Memo: "})
        File.WriteAllLines(dat, lines)
        Dim main As New Jalnovia(New String() {dat}.Concat(others).ToArray())
        File.Delete(dat)
        main.Show()
        Return main
    End Function

    ''' <summary>Holds modifier keys as a handler reads them, late bound, from its sender.</summary>
    Public Class KeysHeld
        Public ModifierKeys As Keys
    End Class

    ''' <summary>Types text into a number box as a user does, leaving it uncommitted.</summary>
    Private Shared Sub TypeInto(box As NumericUpDown, text As String)
        For Each c As Control In box.Controls
            If TypeOf c Is TextBox Then c.Text = text
        Next
    End Sub

    ''' <summary>Runs a private handler of the setup as its event would.</summary>
    Friend Shared Sub RunHandler(s As SmbSetup, name As String, sender As Object)
        GetType(SmbSetup).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(s, {sender, EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Chooses a unit in a combo box of the setup with its handler detached, then runs the handler
    ''' with the given modifier keys held.
    ''' </summary>
    Private Shared Sub ChooseUnit(s As SmbSetup, combo As String, unit As String, held As Keys)
        Dim p As PropertyInfo = GetType(SmbSetup).GetProperty(combo, BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim box As ComboBox = p.GetValue(s)
        p.SetValue(s, Nothing)
        box.Text = unit
        p.SetValue(s, box)
        RunHandler(s, combo & "_SelectedIndexChanged", New KeysHeld With {.ModifierKeys = held})
    End Sub

    ''' <summary>
    ''' A unit chosen with Shift (column diameter, concentration) or Ctrl (solid velocity on the TMB
    ''' page) converts the shown numbers, so the setup keeps its meaning in SI units.
    ''' </summary>
    <Fact>
    Public Sub UnitChangesWithShiftOrCtrlKeepTheSetup()
        Using main As Jalnovia = OpenSetup()
            Dim s As SmbSetup = CType(main.MdiChildren(0), SmbSetup)
            s.Conc0A.Text = "0.5"
            Dim state = Function() New Decimal() {s.ColDiameter, s.FlowRate(1), s.FlowRate(2), s.FlowRate(3),
                                                  s.FlowRate(4), s.TmbSolidVelocity, s.ConcFeed(1), s.ConcPrecharge(1)}
            Dim before() As Decimal = state()

            ChooseUnit(s, "DiamUnit", "mm", Keys.Shift)
            Assert.Equal("20", s.Diam.Text)
            Assert.Equal(before, state())
            s.TabControl.SelectedTab = s.TmbPage
            Dim Q() As Decimal = {s.FlowRate(1), s.FlowRate(2), s.FlowRate(4)}
            s.FluidII.Value += 1                                ' velocity2Q rebuilds every flow rate
            Assert.Equal(Q, {s.FlowRate(1), s.FlowRate(2), s.FlowRate(4)})
            Assert.NotEqual(before, state())
            before = state()

            ChooseUnit(s, "ConcUnit", "kmol/m3", Keys.Shift)
            Assert.Equal("0.0005", s.Conc0A.Text)
            Assert.Equal(before, state())

            ChooseUnit(s, "SUnit", "cm/h", Keys.Control)
            Assert.Equal("cm/h", s.SUnit.Text)
            Assert.Equal(before, state())
        End Using
    End Sub

    ''' <summary>
    ''' An external flow typed on the SMB page and committed by leaving the box is taken once: with
    ''' recycle, D 30 -> 40 moves zone IV from 60 to 70, and E then 30 -> 25 moves zones III..I.
    ''' </summary>
    <Fact>
    Public Sub ExternalFlowTypedAndLeftIsTakenOnce()
        Using main As Jalnovia = OpenSetup()
            Dim s As SmbSetup = CType(main.MdiChildren(0), SmbSetup)
            s.TabControl.SelectedTab = s.SmbPage
            Assert.Equal(30D, s.QD.Value)
            TypeInto(s.QD, "40")
            RunHandler(s, "Qex_ValueChanged", s.QD)             ' QD.Leave
            Assert.Equal(40D, s.QD.Value)
            Assert.Equal(70D, s.FluidIV.Value)
            TypeInto(s.QE, "25")
            RunHandler(s, "Qex_ValueChanged", s.QE)             ' QE.Leave
            Assert.Equal(25D, s.QE.Value)
            Assert.Equal({70D, 45D, 55D, 35D}, {s.FluidIV.Value, s.FluidIII.Value, s.FluidII.Value, s.FluidI.Value})
        End Using
    End Sub

    ''' <summary>
    ''' In the beta view a ratio lowered below both neighbours pulls them down with it, and their
    ''' zone velocities follow, so the view shown again from the velocities keeps all three. An
    ''' isotherm chosen over an emptied second parameter puts a positive one back.
    ''' </summary>
    <Fact>
    Public Sub RatiosAndIsothermsKeepTheSetupWhole()
        Using main As Jalnovia = OpenSetup()
            Dim s As SmbSetup = CType(main.MdiChildren(0), SmbSetup)
            s.TabControl.SelectedTab = s.AlphaBetaPage
            s.BetaMode.Checked = True
            Dim low As Decimal = Math.Min(s.GammaI.Value, s.GammaIII.Value) / 2
            s.GammaII.Value = low
            s.AlphaMode.Checked = True
            s.BetaMode.Checked = True
            Assert.Equal({low, low, low}, {s.GammaI.Value, s.GammaII.Value, s.GammaIII.Value})

            s.SupportedIsotherms = "Henry|Freundlich|Langmuir(indep.)"
            s.IsothermA.Text = "Langmuir(indep.)"
            s.Para2A.Text = ""
            s.IsothermA.Text = "Freundlich"
            Assert.True(Val(s.Para2A.Text) > 0, s.Para2A.Text)
        End Using
    End Sub

End Class

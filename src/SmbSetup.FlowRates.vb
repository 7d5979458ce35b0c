' Lays out the flow-rate panel in proportion to its size and keeps the zone flow controls
' (FluidI–IV), the external flow controls (QL, QR, QF, QE, QD) and the bottom row consistent as
' the user edits them. The stored zone flows live in Q (SMB page) or v (TMB page). Fluid edits
' change one entry under ordering rules. External edits shift several entries and then rewrite
' every control. Bottom edits are converted and written into the matching Fluid control. The
' Fluid, Bottom and external handlers all return at once while DoNotHandleEvents is set, which
' stops their own control writes from re-entering them.
Imports System.Math

Partial Public Class SmbSetup

    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Scales heights by panel height / 235 and widths by the spare width beyond 400 pixels. The
    ''' first control of each row keeps its designer Left; later ones are placed from it. For
    ''' example, a panel 490 x 235 gives group boxes 38 high and a SpareWidth of 90.
    ''' </summary>
    Private Sub FlowRatePanel_Layout(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles FlowRatePanel.Layout

        ' While minimized, layout is skipped, so the controls keep the sizes from the last normal
        ' layout.
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub

        Dim GrpBHeight, GrpBTop, ExternalTop, InternalTop, BottomTop, LblTop, BoxTop, Delta, BoxWidth, BoxStep As Integer
        Dim GrpBDelta As Integer
        Dim GrpBKorr As Single

        ' SpareWidth is the room beyond a 400-pixel base. Delta spreads it over 3, 9 or 7 shares
        ' per row, and below 400 pixels it turns negative and shrinks the controls.
        Dim SpareWidth As Integer = FlowRatePanel.Width - 400
        ' A height of 235 gives a factor of 1.0 and 470 gives 2.0, so group boxes become 76 high.
        GrpBKorr = FlowRatePanel.Height / 235

        'Top group (Solid phase etc.)
        GrpBHeight = CInt(GrpBKorr * 38)
        ' This centres the box within the group height, offset by 4: with a group height of 38 and
        ' a box height of 20, BoxTop is 4 + 9 = 13. All group boxes share GrpBHeight, so one
        ' BoxTop and one LblTop serve every row.
        BoxTop = 4 + (GrpBHeight - FluidI.Height) \ 2
        LblTop = 4 + (GrpBHeight - FluidILbl.Height) \ 2

        GrpBTop = 4
        ' The rows sit at 44, 156 and 196 times the factor. The gap between the external and
        ' internal rows holds ApparatusPanel.
        ExternalTop = CInt(GrpBKorr * 44)
        InternalTop = CInt(GrpBKorr * 156)
        BottomTop = CInt(GrpBKorr * 196)
        ' The top row splits SpareWidth into thirds; 90 gives 30. SolidPhaseBox takes two shares,
        ' and the other controls in the row take one each.
        Delta = SpareWidth \ 3
        SolidPhaseBox.Top = GrpBTop
        SolidPhaseBox.Height = GrpBHeight
        SolidPhaseBox.Width = 228 + 2 * Delta
        SolLbl.Top = LblTop
        Solid.Top = BoxTop
        Solid.Width = 62 + Delta
        SUnit.Top = BoxTop
        SUnit.Left = Solid.Left + Solid.Width + 4
        SUnit.Width = 72 + Delta

        UnitBox.Top = SolidPhaseBox.Top
        UnitBox.Height = GrpBHeight
        UnitBox.Width = 160 + Delta
        ' UnitBox is right-aligned with a 4-pixel margin, so it follows the panel's right edge.
        UnitBox.Left = FlowRatePanel.Width - UnitBox.Width - 4

        FUnitLbl.Top = LblTop
        FUnit.Top = BoxTop
        FUnit.Width = 72 + Delta

        'Middle group (Recycle flow etc.)
        ExternalBox.Top = ExternalTop
        ExternalBox.Height = GrpBHeight
        ExternalBox.Width = FlowRatePanel.Width - 8

        ' With SpareWidth 90, Delta is 10, BoxWidth 74 and BoxStep 96, so QR starts 96 pixels
        ' right of QL. Left to right, the row runs QL, QR, QF, QE, QD.
        Delta = SpareWidth \ 9
        BoxWidth = 64 + Delta
        ' Boxes step by BoxStep and are BoxWidth wide. That leaves 12 + Delta pixels before the
        ' next box for its label, which is right-aligned 1 pixel to its left.
        BoxStep = 76 + Delta * 2

        QLLbl.Top = LblTop
        QL.Top = BoxTop
        QL.Width = BoxWidth
        QR.Top = BoxTop
        QR.Left = QL.Left + BoxStep
        QR.Width = BoxWidth
        QRLbl.Top = LblTop
        QRLbl.Left = QR.Left - QRLbl.Width - 1
        QF.Top = BoxTop
        QF.Left = QR.Left + BoxStep
        QF.Width = BoxWidth
        QFLbl.Top = LblTop
        QFLbl.Left = QF.Left - QFLbl.Width - 1
        QE.Top = BoxTop
        QE.Left = QF.Left + BoxStep
        QE.Width = BoxWidth
        QELbl.Top = LblTop
        QELbl.Left = QE.Left - QELbl.Width - 1
        QD.Top = BoxTop
        QD.Left = QE.Left + BoxStep
        QD.Width = BoxWidth
        QDLbl.Top = LblTop
        QDLbl.Left = QD.Left - QDLbl.Width - 1

        'bottom group (Internal flow rates etc.)
        InternalBox.Top = InternalTop
        InternalBox.Height = GrpBHeight
        InternalBox.Width = FlowRatePanel.Width - 8

        ' Integer division drops the remainder: 90 \ 7 is 12, giving BoxWidth 76 and BoxStep 102.
        Delta = SpareWidth \ 7
        BoxWidth = 64 + Delta
        BoxStep = 78 + Delta * 2

        FluidILbl.Top = LblTop
        FluidI.Top = BoxTop
        FluidI.Width = BoxWidth
        FluidII.Top = BoxTop
        FluidII.Left = FluidI.Left + BoxStep
        FluidII.Width = BoxWidth
        FluidIILbl.Top = LblTop
        FluidIILbl.Left = FluidII.Left - FluidIILbl.Width - 1
        FluidIII.Top = BoxTop
        FluidIII.Left = FluidII.Left + BoxStep
        FluidIII.Width = BoxWidth
        FluidIIILbl.Top = LblTop
        FluidIIILbl.Left = FluidIII.Left - FluidIIILbl.Width - 1
        FluidIV.Top = BoxTop
        FluidIV.Left = FluidIII.Left + BoxStep
        FluidIV.Width = BoxWidth
        FluidIVLbl.Top = LblTop
        FluidIVLbl.Left = FluidIV.Left - FluidIVLbl.Width - 1
        FluUnit.Left = FluidIV.Left + FluidIV.Width + 2
        FluUnit.Top = LblTop

        BottomBox.Top = BottomTop
        BottomBox.Height = GrpBHeight
        BottomBox.Width = InternalBox.Width
        BottomILbl.Top = LblTop
        BottomI.Top = BoxTop
        BottomI.Width = BoxWidth
        BottomII.Top = BoxTop
        ' The bottom row copies its Lefts from the Fluid row, so the columns line up; BottomI
        ' keeps its designer Left like FluidI.
        BottomII.Left = FluidII.Left
        BottomII.Width = BoxWidth
        BottomIILbl.Top = LblTop
        BottomIILbl.Left = FluidIILbl.Left
        BottomIII.Top = BoxTop
        BottomIII.Left = FluidIII.Left
        BottomIII.Width = BoxWidth
        BottomIIILbl.Top = LblTop
        BottomIIILbl.Left = FluidIIILbl.Left
        BottomIV.Top = BoxTop
        BottomIV.Left = FluidIV.Left
        BottomIV.Width = BoxWidth
        BottomIVLbl.Top = LblTop
        BottomIVLbl.Left = FluidIVLbl.Left
        BtmUnit.Left = FluUnit.Left
        BtmUnit.Top = LblTop

        ' ApparatusPanel fills the gap between the bottom of ExternalBox and the top of
        ' InternalBox, with a GrpBDelta margin on each side. FlowRatePanel.Top is added to put
        ' that gap in ApparatusPanel's own coordinates. At a height of 235 it starts 86 below
        ' FlowRatePanel.Top and is 156 - 86 - 4 = 66 high.
        ApparatusPanel.SuspendLayout()
        GrpBDelta = CInt(GrpBKorr * 4)

        ApparatusPanel.Left = 4
        ApparatusPanel.Top = FlowRatePanel.Top + ExternalTop + GrpBHeight + GrpBDelta
        ApparatusPanel.Width = FlowRatePanel.Width - 4
        ApparatusPanel.Height = FlowRatePanel.Top + InternalTop _
            - ApparatusPanel.Top - GrpBDelta
        ApparatusPanel.ResumeLayout()
        ApparatusPanel.Refresh()
        ApparatusPanel.Show()

    End Sub


    ''' <summary>
    ''' Runs on both Leave and ValueChanged. The stored value is only rewritten when it actually
    ''' differs, so a Leave with no edit changes nothing.
    ''' </summary>
    Private Sub Fluid_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles FluidI.Leave, FluidI.ValueChanged, FluidII.Leave, FluidII.ValueChanged, _
                    FluidIII.Leave, FluidIII.ValueChanged, FluidIV.Leave, FluidIV.ValueChanged

        If DoNotHandleEvents Then Exit Sub
        ' Rounding to the control's DecimalPlaces keeps digits beyond the display out of the
        ' comparison below.
        Dim x As Decimal = RoundF(sender.Value, sender.DecimalPlaces)
        Dim FlowRateChanged As Boolean

        If InSmbPage Then
            ' FluidI maps to Q(4), FluidII to Q(3), FluidIII to Q(2) and FluidIV to Q(1). The
            ' rules are Q(3) >= Q(4), Q(3) >= Q(2) and Q(1) >= Q(2). For example, with Q(3) = 6,
            ' raising FluidI to 7 pushes FluidII up to 7.
            Select Case sender.name
                Case "FluidI"
                    If Q(4) <> x Then
                        Q(4) = x
                        If Q(4) > Q(3) Then SetValidValue(FluidII, Q(4), 0)
                        FlowRateChanged = True
                    End If
                Case "FluidII"
                    If Q(3) <> x Then
                        Q(3) = x
                        FlowRateChanged = True
                        ' Q(2) and Q(4) are lowered directly only when FluidII drops below both.
                        ' Each Fluid control above the new value is then lowered through
                        ' SetValidValue.
                        If Q(3) < Min(Q(2), Q(4)) Then
                            Q(2) = Q(3)
                            Q(4) = Q(3)
                        End If
                        If Q(3) < FluidIII.Value Then SetValidValue(FluidIII, Q(3), 0)
                        If Q(3) < FluidI.Value Then SetValidValue(FluidI, Q(3), 0)
                    End If
                Case "FluidIII"
                    If Q(2) <> x Then
                        Q(2) = x
                        FlowRateChanged = True
                        ' This mirrors the FluidII case: raising FluidIII above both Q(1) and Q(3)
                        ' lifts them to match.
                        If Q(2) > Max(Q(1), Q(3)) Then
                            Q(1) = Q(2)
                            Q(3) = Q(2)
                        End If
                        If Q(2) > FluidIV.Value Then SetValidValue(FluidIV, Q(2), 0)
                        If Q(2) > FluidII.Value Then SetValidValue(FluidII, Q(2), 0)
                    End If
                Case "FluidIV"
                    If Q(1) <> x Then
                        Q(1) = x
                        FlowRateChanged = True
                        If Q(1) < Q(2) Then SetValidValue(FluidIII, Q(1), 0)
                    End If
            End Select
            If FlowRateChanged Then Q2velocity("SmbSup")
        ElseIf InTmbPage Then
            Select Case sender.name
                Case "FluidI"
                    ' Different compares at the control's precision instead of requiring exact
                    ' equality as the SMB branch does.
                    If Different(v(4), x, FluidI.DecimalPlaces) Then
                        v(4) = x
                        If v(4) > v(3) Then SetValidValue(FluidII, v(4), 0)
                        FlowRateChanged = True
                    End If
                Case "FluidII"
                    If Different(v(3), x, FluidII.DecimalPlaces) Then
                        v(3) = x
                        FlowRateChanged = True
                        If v(3) < Min(v(2), v(4)) Then
                            v(2) = v(3)
                            v(4) = v(3)
                        End If
                        If v(3) < FluidIII.Value Then SetValidValue(FluidIII, v(3), 0)
                        If v(3) < FluidI.Value Then SetValidValue(FluidI, v(3), 0)
                    End If
                Case "FluidIII"
                    If Different(v(2), x, FluidIII.DecimalPlaces) Then
                        v(2) = x
                        FlowRateChanged = True
                        If v(2) > Max(v(1), v(3)) Then
                            v(1) = v(2)
                            v(3) = v(2)
                        End If
                        If v(2) > FluidIV.Value Then SetValidValue(FluidIV, v(2), 0)
                        If v(2) > FluidII.Value Then SetValidValue(FluidII, v(2), 0)
                    End If
                Case "FluidIV"
                    If Different(v(1), x, FluidIV.DecimalPlaces) Then
                        v(1) = x
                        FlowRateChanged = True
                        If v(1) < v(2) Then SetValidValue(FluidIII, v(1), 0)
                    End If
            End Select
            If FlowRateChanged Then
                ' On this page the edited values are v, so they are converted before the steps
                ' shared by both pages below.
                velocity2Q()
                velocity2vbyvs()
            End If
        End If

        ' This runs for either page, but only after a real change.
        If FlowRateChanged Then
            Q2velocity("TmbInt")
            Q2Qex()
            ApparatusPanel.Refresh()
            DataModified(True)
        End If

    End Sub


    ''' <summary>
    ''' Copies an edited bottom value into the Fluid control of the same column, converted to its
    ''' units.
    ''' </summary>
    Private Sub Bottom_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles BottomI.Leave, BottomI.ValueChanged, BottomII.Leave, _
                    BottomII.ValueChanged, BottomIII.Leave, BottomIII.ValueChanged, _
                    BottomIV.Leave, BottomIV.ValueChanged

        If DoNotHandleEvents Then Exit Sub

        Dim velfac As Decimal

        If InSmbPage Then
            ' velfac combines the flow-rate, area (DUnit squared) and velocity factors. value * S /
            ' velfac turns the bottom velocity into a flow rate for the matching Fluid control.
            ' With every factor 1 and S = 2, a value of 3 gives 6.
            velfac = ConversionFactor("flowrate", QUnit)
            velfac = velfac / ConversionFactor("area", DUnit + "2")
            velfac = velfac / ConversionFactor("velocity", uUnit)

            Dim Temp As Decimal = sender.Value * S / velfac
            Select Case sender.name
                Case "BottomI"
                    SetValidValue(FluidI, Temp, 1)
                Case "BottomII"
                    SetValidValue(FluidII, Temp, 1)
                Case "BottomIII"
                    SetValidValue(FluidIII, Temp, 1)
                Case "BottomIV"
                    SetValidValue(FluidIV, Temp, 1)
            End Select
        Else
            ' Off the SMB page the value is just scaled by vS: a value of 2 with vS = 1.5 writes
            ' 3.
            Select Case sender.name
                Case "BottomI"
                    SetValidValue(FluidI, sender.value * vS, 1)
                Case "BottomII"
                    SetValidValue(FluidII, sender.value * vS, 1)
                Case "BottomIII"
                    SetValidValue(FluidIII, sender.value * vS, 1)
                Case "BottomIV"
                    SetValidValue(FluidIV, sender.value * vS, 1)
            End Select
        End If

    End Sub


    ''' <summary>
    ''' The external flows derive from Q. QD is Q(1) - Q(4) with Recycle checked, otherwise Q(1). QE
    ''' is Q(1) - Q(2), QF is Q(3) - Q(2), QR is Q(3) - Q(4) and QL is Q(4). Each case compares the
    ''' request with the current derived value, shifts Q by the difference, and exits early when the
    ''' difference is zero, skipping the rewrite and DataModified.
    ''' </summary>
    Private Sub Qex_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles QL.Leave, QL.ValueChanged, QR.Leave, QR.ValueChanged, QF.Leave, _
                QF.ValueChanged, QE.Leave, QE.ValueChanged, QD.Leave, QD.ValueChanged

        If DoNotHandleEvents Then Exit Sub

        Dim Delta, QDEquiv As Decimal
        ' Reading Value first commits typed text (its ValueChanged runs this handler in full), so
        ' the stored flows below already hold that value and a Leave does not apply it twice.
        Dim x As Decimal = sender.Value

        Select Case sender.name
            Case "QD"
                If Recycle.Checked Then
                    QDEquiv = Q(1) - Q(4)
                Else
                    QDEquiv = Q(1)
                End If
                Delta = x - QDEquiv
                If Delta = 0 Then
                    Exit Sub
                End If
                ' This starts from Q(1), since on the TMB page the controls show velocities.
                Q(1) = RoundF(Q(1) + Delta, FluidIV.DecimalPlaces)
                ' Without recycle, all four flows shift by Delta, so QE, QF and QR keep their
                ' values. The cascade stops at the first flow that hits its limit.
                If Not Recycle.Checked Then
                    Q(2) = RoundF(Q(2) + Delta, FluidIII.DecimalPlaces)
                    If Q(2) < FluidIII.Minimum Then
                        Q(2) = FluidIII.Minimum
                    Else
                        Q(3) = RoundF(Q(3) + Delta, FluidII.DecimalPlaces)
                        If Q(3) > FluidII.Maximum Then
                            Q(3) = FluidII.Maximum
                        Else
                            Q(4) = RoundF(Q(4) + Delta, FluidI.DecimalPlaces)
                            If Q(4) < FluidI.Minimum Then Q(4) = FluidI.Minimum
                        End If
                    End If
                End If

            Case "QE"
                ' If Q(1) = 10 and Q(2) = 4, QE is 6. A request for 8 gives Delta 2, so Q(2)
                ' becomes 2, and Q(3) and Q(4) drop by 2 so that QF and QR are unchanged.
                Delta = x - (Q(1) - Q(2))
                If Delta = 0 Then
                    Exit Sub
                End If
                Q(2) = RoundF(Q(2) - Delta, FluidIII.DecimalPlaces)
                If Q(2) < FluidIII.Minimum Then
                    Q(2) = FluidIII.Minimum
                    ' At the FluidIII minimum, the request goes into Q(1) instead, and Q(3) and
                    ' Q(4) stay as they were.
                    Q(1) = QE.Value
                Else
                    Q(3) = RoundF(Q(3) - Delta, FluidII.DecimalPlaces)
                    If Q(3) > FluidII.Maximum Then
                        Q(3) = FluidII.Maximum
                    Else
                        Q(4) = RoundF(Q(4) - Delta, FluidI.DecimalPlaces)
                        If Q(4) < FluidI.Minimum Then Q(4) = FluidI.Minimum
                    End If
                End If

            Case "QF"
                ' If Q(3) = 10 and Q(2) = 4, QF is 6. A request for 8 raises Q(3) to 12, and Q(4)
                ' also rises by 2 to keep QR.
                Delta = x - (Q(3) - Q(2))
                If Delta = 0 Then
                    Exit Sub
                End If
                Q(3) = RoundF(Q(3) + Delta, FluidII.DecimalPlaces)
                If Q(3) > FluidII.Maximum Then
                    Q(3) = FluidII.Maximum
                Else
                    Q(4) = RoundF(Q(4) + Delta, FluidI.DecimalPlaces)
                    If Q(4) < FluidI.Minimum Then Q(4) = FluidI.Minimum
                End If

            Case "QR"
                Delta = x - (Q(3) - Q(4))
                If Delta = 0 Then
                    Exit Sub
                End If
                ' Lowering Q(4) raises QR, and only Q(4) moves unless it reaches the FluidI
                ' minimum.
                Q(4) = RoundF(Q(4) - Delta, FluidI.DecimalPlaces)
                If Q(4) < FluidI.Minimum Then
                    Q(4) = FluidI.Minimum
                    ' At the minimum, Q(3) takes the requested QR and Q(2) shifts by the same
                    ' amount, which keeps QF. Q(1) is then raised if needed to keep Q(1) >= Q(2).
                    Q(2) = Q(2) - Q(3) + QR.Value
                    If Q(2) > Q(1) Then Q(1) = Q(2)
                    Q(3) = QR.Value
                End If


            Case "QL"
                ' Shifting all four flows by the same Delta keeps QE, QF and QR unchanged.
                Delta = QL.Value - Q(4)
                If Delta = 0 Then
                    Exit Sub
                End If
                Q(1) = RoundF(Q(1) + Delta, FluidI.DecimalPlaces)
                Q(2) = RoundF(Q(2) + Delta, FluidI.DecimalPlaces)
                Q(3) = RoundF(Q(3) + Delta, FluidI.DecimalPlaces)
                Q(4) = RoundF(Q(4) + Delta, FluidI.DecimalPlaces)
        End Select

        ' This flag keeps the control writes below from re-entering the handlers in this file.
        DoNotHandleEvents = True

        'Must show flow rates in current unit
        If Recycle.Checked Then
            ' All five external controls are rewritten from Q, so a clamped result replaces the
            ' value the user typed.
            SetValidValue(QD, Q(1) - Q(4), 0)
        Else
            SetValidValue(QD, Q(1), 0)
        End If
        SetValidValue(QE, Q(1) - Q(2), 0)
        SetValidValue(QF, Q(3) - Q(2), 0)
        SetValidValue(QR, Q(3) - Q(4), 0)
        SetValidValue(QL, Q(4), 0)

        Q2velocity("TmbInt")

        ' The SMB page shows the flows themselves; the TMB page shows v.
        If InSmbPage Then

            'Should show current velocity as well
            SetValidValue(FluidIV, Q(1), 1)
            SetValidValue(FluidIII, Q(2), 1)
            SetValidValue(FluidII, Q(3), 1)
            SetValidValue(FluidI, Q(4), 1)

            Q2velocity("SmbSup")

        ElseIf InTmbPage Then
            SetValidValue(FluidIV, v(1), 0)
            SetValidValue(FluidIII, v(2), 0)
            SetValidValue(FluidII, v(3), 0)
            SetValidValue(FluidI, v(4), 0)
        End If

        ' The flag is cleared before Refresh and DataModified, so later edits are handled
        ' normally.
        DoNotHandleEvents = False

        ApparatusPanel.Refresh()
        ' After Q2velocity, so that an Auto update preview is calculated from the new flows.
        DataModified(True)

    End Sub


    Private Sub SUnit_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles SUnit.SelectedIndexChanged
        ' With Ctrl held, TShift or vS is converted into the chosen unit and written to Solid; the
        ' fluid velocities v, which share uUnit, are converted with vS. The unit text (and v) is
        ' put back only if SetValidValue returns True. Without Ctrl the change is handled as a new
        ' Solid value.
        If (sender.ModifierKeys And Keys.Control) = Keys.Control Then
            ' Fac is the ratio of the time factors times TShift: factors 1 and 60 with TShift 120
            ' give 2.
            Dim Fac As Decimal
            If InSmbPage Then
                Fac = ConversionFactor("time", TUnit) / ConversionFactor("time", SUnit.Text) * TShift
                If SetValidValue(Solid, Fac, 0) Then SUnit.Text = TUnit
            ElseIf InTmbPage Then
                Fac = ConversionFactor("velocity", uUnit) / ConversionFactor("velocity", SUnit.Text)
                Dim vOld() As Decimal = v.Clone()
                For i As Integer = 1 To nZone : v(i) *= Fac : Next
                If SetValidValue(Solid, Fac * vS, 0) Then v = vOld : SUnit.Text = uUnit
            End If
        Else
            ' Forwards the event with SUnit as the sender.
            Solid_ValueChanged(sender, e)
        End If
    End Sub

End Class

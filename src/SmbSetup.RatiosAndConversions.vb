' Keeps the setup form's zone settings consistent across two views. The alpha view shows column
' counts per zone, and the beta view shows fluid/solid velocity ratios. Edits move between the
' spin boxes and the shared per-zone arrays n, v and Q, and the alpha/beta label grid is then
' rebuilt from them. Flow rates, interstitial velocities and v/vS ratios are converted into one
' another through ComSub unit factors, Porosity, column area S and solid velocity vS. Code that
' changes controls itself saves DoNotHandleEvents, sets it, and then restores it, so the controls'
' handlers do not run again in the middle of an update.
Option Strict Off
Option Explicit On

Imports System.IO

Partial Public Class SmbSetup
	Inherits System.Windows.Forms.Form

    Private Sub AlphaBetaMode_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AlphaMode.CheckedChanged
        If DoNotHandleEvents Then Exit Sub

        ' Alpha mode shows the Kfav values and column counts, and beta mode shows Henry/Para1
        ' values and gamma ratios. In each mode the parameter column is filled first, then the
        ' gamma boxes, then the grid computed from both.
        If AlphaMode.Checked = True Then
            SetKfav()
            SetnCol()
            SetAlpha()
            DimlessBox.Text = "Alpha parameter"
        Else
            SetHenry()
            SetGamma()
            SetBeta()
            DimlessBox.Text = "Beta parameter"
        End If
        ' The panel is repainted because the zone values it draws may have just changed.
        DirectionPanel.Refresh()
    End Sub

    Private Sub AlphaLbl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AlphaLbl.Click
        AlphaMode.Focus()
    End Sub
    Private Sub BetaLbl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BetaLbl.Click
        BetaMode.Focus()
    End Sub

    Private Sub Gamma_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GammaI.ValueChanged, GammaII.ValueChanged, GammaIII.ValueChanged, GammaIV.ValueChanged, GammaI.Leave, GammaII.Leave, GammaIII.Leave, GammaIV.Leave
        If DoNotHandleEvents Then Exit Sub

        Dim rr As Decimal
        If AlphaMode.Checked = True Then
            ' The sender is reached through late binding (Option Strict Off). Leave events come
            ' here too, so a value typed but never stepped is still committed when focus moves on.
            Select Case sender.Name
                Case "GammaI"
                    nI.Value = sender.Value
                Case "GammaII"
                    nII.Value = sender.Value
                Case "GammaIII"
                    nIII.Value = sender.Value
                Case "GammaIV"
                    nIV.Value = sender.Value
            End Select
            SetAlpha()
        Else
            ' Beta mode keeps GammaII at or above both GammaI and GammaIII, and GammaIV at or
            ' above GammaIII. Moving one box pushes its neighbour, and that assignment fires the
            ' neighbour's handler, so the neighbour's velocity is updated as well.
            Select Case sender.name
                Case "GammaI"
                    If GammaI.Value > GammaII.Value Then GammaII.Value = GammaI.Value
                Case "GammaII"
                    ' When GammaII drops below both neighbours, both are moved with events
                    ' suppressed so their handlers do not re-adjust each other mid-update. Their
                    ' handlers then run once both are set, so their velocities follow.
                    If GammaII.Value < Math.Min(GammaI.Value, GammaIII.Value) Then
                        DoNotHandleEvents = True
                        GammaIII.Value = GammaII.Value
                        GammaI.Value = GammaII.Value
                        DoNotHandleEvents = False
                        Gamma_ValueChanged(GammaIII, e)
                        Gamma_ValueChanged(GammaI, e)
                    End If
                    ' These only act when exactly one neighbour broke the order, because the block
                    ' above already handles the case where both did.
                    If GammaII.Value < GammaIII.Value Then GammaIII.Value = GammaII.Value
                    If GammaII.Value < GammaI.Value Then GammaI.Value = GammaII.Value
                Case "GammaIII"
                    If GammaIII.Value > Math.Max(GammaIV.Value, GammaII.Value) Then
                        DoNotHandleEvents = True
                        GammaIV.Value = GammaIII.Value
                        GammaII.Value = GammaIII.Value
                        DoNotHandleEvents = False
                        Gamma_ValueChanged(GammaIV, e)
                        Gamma_ValueChanged(GammaII, e)
                    End If
                    If GammaIII.Value > GammaIV.Value Then GammaIV.Value = GammaIII.Value
                    If GammaIII.Value > GammaII.Value Then GammaII.Value = GammaIII.Value
                Case "GammaIV"
                    If GammaIV.Value < GammaIII.Value Then GammaIII.Value = GammaIV.Value
            End Select
            ' With rr = ε/(1−ε), gamma = rr·v/vS, so v = gamma/rr·vS. For example, Porosity 0.4
            ' gives rr = 0.667, and with gamma 1.5 and vS 2 this gives v = 4.5.
            rr = Porosity / (1 - Porosity)
            ' The control's Tag supplies the zone index into v. The flow rates and beta labels are
            ' then recomputed from the new velocity.
            v(sender.tag) = sender.value / rr * vS
            velocity2Q()
            SetBeta()
            DirectionPanel.Refresh()
        End If
        ' Runs in both modes, so any gamma change marks the data as modified.
        DataModified(True)
    End Sub

    ''' <summary>
    ''' Copies each component's Kfav text into the shared parameter column, one row for each
    ''' component up to NumComp.
    ''' </summary>
    Private Sub SetKfav()
        ParameterLbl.Rtf = KfavLbl.Rtf
        For i As Integer = 1 To NumComp.Value
            Parameter(i).Text = KfavTxt(i).Text
        Next i
    End Sub
    Private Sub SetHenry()
        ParameterLbl.Rtf = Para1Lbl.Rtf
        For i As Integer = 1 To NumComp.Value
            Parameter(i).Text = Para1(i).Text
        Next i
    End Sub

    ''' <summary>
    ''' Gives the gamma boxes the limits and step of the matching column-count boxes, with no
    ''' decimals, before loading the counts. The caller's event flag is restored at the end.
    ''' </summary>
    Private Sub SetnCol()
        Dim dnh As Boolean = DoNotHandleEvents
        
        DoNotHandleEvents = True
        GammaBox.Text = "&Number of columns in zone"
        With GammaI
            .Minimum = nI.Minimum
            .Maximum = nI.Maximum
            .DecimalPlaces = 0
            .Increment = nI.Increment
        End With
        With GammaII
            .Minimum = nII.Minimum
            .Maximum = nII.Maximum
            .Increment = nII.Increment
            .DecimalPlaces = 0
        End With
        With GammaIII
            .Minimum = nIII.Minimum
            .Maximum = nIII.Maximum
            .Increment = nIII.Increment
            .DecimalPlaces = 0
        End With
        With GammaIV
            .Minimum = nIV.Minimum
            .Maximum = nIV.Maximum
            .Increment = nIV.Increment
            .DecimalPlaces = 0
        End With
        DoNotHandleEvents = True

        ' The box order is reversed against the zone arrays: GammaI holds n(4) and GammaIV holds
        ' n(1).
        SetValidValue(GammaI, n(4), 1)
        SetValidValue(GammaII, n(3), 1)
        SetValidValue(GammaIII, n(2), 1)
        SetValidValue(GammaIV, n(1), 1)

        DoNotHandleEvents = dnh
    End Sub
    ''' <summary>
    ''' Turns the gamma boxes into velocity ratios. The minimum of −100 allows negative ratios, and
    ''' the upper limits and steps are taken from the matching Bottom boxes.
    ''' </summary>
    Private Sub SetGamma()
        Dim dnh As Boolean = DoNotHandleEvents

        DoNotHandleEvents = True
        GammaBox.Text = "Fluid/solid superficial velocity ratio (&Gamma)"
        With GammaI
            .Minimum = -100.0#
            .Maximum = BottomI.Maximum
            .Increment = BottomI.Increment
            .DecimalPlaces = 3
        End With
        With GammaII
            .Minimum = -100.0#
            .Maximum = BottomII.Maximum
            .Increment = BottomII.Increment
            .DecimalPlaces = 3
        End With
        With GammaIII
            .Minimum = -100.0#
            .Maximum = BottomIII.Maximum
            .Increment = BottomIII.Increment
            .DecimalPlaces = 3
        End With
        With GammaIV
            .Minimum = -100.0#
            .Maximum = BottomIV.Maximum
            .Increment = BottomIV.Increment
            .DecimalPlaces = 3
        End With

        Dim rr As Decimal
        rr = Porosity / (1 - Porosity)
        ' The ratio shown is rr·v/vS, which is the inverse of the conversion in
        ' Gamma_ValueChanged, again in reversed zone order.
        SetValidValue(GammaI, rr * v(4) / vS, 1)
        SetValidValue(GammaII, rr * v(3) / vS, 1)
        SetValidValue(GammaIII, rr * v(2) / vS, 1)
        SetValidValue(GammaIV, rr * v(1) / vS, 1)

        DoNotHandleEvents = dnh
        ' Called after the event flag is restored, so the flow rates follow the velocities that
        ' were just loaded.
        velocity2Q()
    End Sub

    ''' <summary>
    ''' Fills the nZone × NumComp grid with Alpha values formatted by ComSub.Approx.
    ''' </summary>
    Private Sub SetAlpha()
        Dim iCom, iZone As Integer
        For iZone = 1 To nZone
            For iCom = 1 To NumComp.Value
                AlphaBetaLbl(iZone, iCom).Text = ComSub.Approx(Alpha(iZone, iCom), 4)
            Next iCom
        Next iZone
    End Sub
    Private Sub SetBeta()
        Dim iCom, iZone As Integer
        For iZone = 1 To nZone
            For iCom = 1 To NumComp.Value
                AlphaBetaLbl(iZone, iCom).Text = ComSub.Approx(Beta(iZone, iCom), 4)
            Next iCom
        Next iZone
    End Sub

    Private Sub MemoPage_Layout(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles MemoPage.Layout
        ' Skipped while minimized. Otherwise the memo box is sized to the page with an 8-pixel
        ' margin, and the flow-rate and apparatus panels are hidden.
        If WindowState = FormWindowState.Minimized Then Exit Sub
        FlowRatePanel.Hide()
        ApparatusPanel.Hide()
        MemoBox.Width = MemoPage.Width - 8
        MemoBox.Height = MemoPage.Height - 8
    End Sub
    Private Sub MemoBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MemoBox.TextChanged
        DataModified(True)
    End Sub


    Private Sub DispDataPath()
        Dim txt As String
        ' Or exits if either the directory or the file name is unset.
        If DataDirName = Nothing Or DataFileName = Nothing Then Exit Sub
        txt = DataDirName
        ' A leading "* " marks unsaved changes, and the trimming loop below keeps this prefix each
        ' time it rebuilds the text.
        If Modified Then
            DummyDataPath.Text = "* "
        Else
            DummyDataPath.Text = ""
        End If
        DummyDataPath.Text &= IO.Path.Combine(txt, DataFileName)
        ' DummyDataPath is measured while the directory is trimmed one character at a time, with
        ' "..." appended, until its width fits DataPath plus one pixel.
        ' Trimming stops once the directory is empty, even if the file name alone is wider.
        While DummyDataPath.Width > DataPath.Width + 1 AndAlso txt <> ""
            If Modified Then
                DummyDataPath.Text = "* "
            Else
                DummyDataPath.Text = ""
            End If
            txt = Mid(txt, 1, Len(txt) - 1)
            DummyDataPath.Text &= IO.Path.Combine(txt & "...", DataFileName)
        End While
        ' The hidden DummyDataPath label is used only for measuring, and only the final text is
        ' shown.
        DataPath.Text = DummyDataPath.Text
    End Sub

    Private Sub Var_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Para1A.KeyPress, Para1B.KeyPress, Para1C.KeyPress, Para1D.KeyPress, Para1E.KeyPress, Para1F.KeyPress, Para2A.KeyPress, Para2B.KeyPress, Para2C.KeyPress, Para2D.KeyPress, Para2E.KeyPress, Para2F.KeyPress, KfavA.KeyPress, KfavB.KeyPress, KfavC.KeyPress, KfavD.KeyPress, KfavE.KeyPress, KfavF.KeyPress, ConcFA.KeyPress, ConcFB.KeyPress, ConcFC.KeyPress, ConcFD.KeyPress, ConcFE.KeyPress, ConcFF.KeyPress, ConcDA.KeyPress, ConcDB.KeyPress, ConcDC.KeyPress, ConcDD.KeyPress, ConcDE.KeyPress, ConcDF.KeyPress
        ' Enter commits the text at once, and e.Handled stops the key from being processed further
        ' by the box.
        If e.KeyChar = ChrW(Keys.Enter) Then
            ChangeVar(sender, sender.Text)
            e.Handled = True
        End If
    End Sub

    Private Sub Var_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Para1A.Leave, Para1B.Leave, Para1C.Leave, Para1D.Leave, Para1E.Leave, Para1F.Leave, Para2A.Leave, Para2B.Leave, Para2C.Leave, Para2D.Leave, Para2E.Leave, Para2F.Leave, KfavA.Leave, KfavB.Leave, KfavC.Leave, KfavD.Leave, KfavE.Leave, KfavF.Leave, ConcFA.Leave, ConcFB.Leave, ConcFC.Leave, ConcFD.Leave, ConcFE.Leave, ConcFF.Leave, ConcDA.Leave, ConcDB.Leave, ConcDC.Leave, ConcDD.Leave, ConcDE.Leave, ConcDF.Leave
        ChangeVar(sender, sender.Text)
    End Sub
    ''' <summary>
    ''' The control name picks the target array and its allowed range, and the Tag picks the
    ''' component index. An input that is rejected or unchanged puts the stored value back into the
    ''' box.
    ''' </summary>
    Private Sub ChangeVar(ByVal sender As Object, ByVal NewText As String)
        Select Case sender.Name
            Case "Para1A", "Para1B", "Para1C", "Para1D", "Para1E", "Para1F"
                SetPositiveValue(Parameter1(sender.Tag), sender, NewText)
            Case "Para2A", "Para2B", "Para2C", "Para2D", "Para2E", "Para2F"
                ' For a Henry isotherm the second parameter may be zero, while for the other
                ' isotherms it must be positive.
                If IsothermCmb(sender.tag).Text = "Henry" Then
                    SetNonNegativeValue(Parameter2(sender.Tag), sender, NewText)
                Else
                    SetPositiveValue(Parameter2(sender.Tag), sender, NewText)
                End If
            Case "KfavA", "KfavB", "KfavC", "KfavD", "KfavE", "KfavF"
                SetNonNegativeValue(aKfav(sender.Tag), sender, NewText)
            Case "ConcFA", "ConcFB", "ConcFC", "ConcFD", "ConcFE", "ConcFF"
                SetNonNegativeValue(CF(sender.Tag), sender, NewText)
            Case "ConcDA", "ConcDB", "ConcDC", "ConcDD", "ConcDE", "ConcDF"
                SetNonNegativeValue(CD(sender.Tag), sender, NewText)
            Case "Conc0A", "Conc0B", "Conc0C", "Conc0D", "Conc0E", "Conc0F"
                SetNonNegativeValue(C0(sender.Tag), sender, NewText)
        End Select
    End Sub

    ''' <summary>
    ''' Derives the external streams from the four internal zone flows Q(1)…Q(4). For example, with
    ''' Q = 10, 7, 9, 6 and recycle on: QD = 4, QE = 3, QF = 2, QR = 3, QL = 6.
    ''' </summary>
    Private Sub Q2Qex()
        Dim dnh As Boolean = DoNotHandleEvents
        DoNotHandleEvents = True
        Dim updated As Boolean
        
        If Recycle.Checked Then
            If SetValidValue(QD, Q(1) - Q(4), 0) Then updated = True
        Else
            If SetValidValue(QD, Q(1), 0) Then updated = True
        End If
        If SetValidValue(QE, ComSub.RoundF(Q(1) - Q(2), QE.DecimalPlaces), 0) Then updated = True
        If SetValidValue(QF, ComSub.RoundF(Q(3) - Q(2), QF.DecimalPlaces), 0) Then updated = True
        If SetValidValue(QR, ComSub.RoundF(Q(3) - Q(4), QR.DecimalPlaces), 0) Then updated = True
        If SetValidValue(QL, Q(4), 0) Then updated = True

        ' When any box changed, Q is rebuilt from the box texts so that rounding or limits applied
        ' by the boxes flow back into Q. With the example above: Q(1) = 4 + 6 = 10, Q(2) = 7, Q(3)
        ' = 9, Q(4) = 6.
        If updated Then
            If Recycle.Checked Then
                ' This uses Q(4) from before the rebuild, because Q(4) is only reassigned three
                ' lines below.
                Q(1) = QD.Text + Q(4)
            Else
                Q(1) = QD.Text
            End If
            Q(2) = Q(1) - QE.Text
            Q(3) = Q(2) + QF.Text
            Q(4) = Q(3) - QR.Text
            ' Interstitial velocities are always recomputed. Only the page currently shown gets
            ' its boxes refreshed, with the TMB page taking v and v/vS, and the SMB page taking
            ' superficial velocities.
            Q2velocity("TmbInt")
            If InTmbPage Then
                FluidI.Value = v(4)
                FluidII.Value = v(3)
                FluidIII.Value = v(2)
                FluidIV.Value = v(1)
                velocity2vbyvs()
            End If
            If InSmbPage Then
                Q2velocity("SmbSup")
            End If
        End If
        DoNotHandleEvents = dnh
    End Sub
    Private Sub Q2velocity(ByVal mode As String)
        Dim qConv As Decimal
        ' qConv converts flow rate divided by area into uUnit velocity, as the flow-rate factor
        ' divided by the area factor (DUnit squared) and by the velocity factor.
        qConv = ComSub.ConversionFactor("flowrate", QUnit)
        qConv /= ComSub.ConversionFactor("area", DUnit & "2")
        qConv /= ComSub.ConversionFactor("velocity", uUnit)
        Dim dnh As Boolean
        Dim vv As Decimal
        Select Case mode
            Case "SmbSup"
                dnh = DoNotHandleEvents
                DoNotHandleEvents = True
                ' The SMB Bottom boxes show the superficial velocity Q/S, rounded to each box's
                ' decimals, in reversed zone order.
                vv = ComSub.RoundF(qConv * Q(4) / S, BottomI.DecimalPlaces)
                SetValidValue(BottomI, vv, 1)
                vv = ComSub.RoundF(qConv * Q(3) / S, BottomII.DecimalPlaces)
                SetValidValue(BottomII, vv, 1)
                vv = ComSub.RoundF(qConv * Q(2) / S, BottomIII.DecimalPlaces)
                SetValidValue(BottomIII, vv, 1)
                vv = ComSub.RoundF(qConv * Q(1) / S, BottomIV.DecimalPlaces)
                SetValidValue(BottomIV, vv, 1)
                DoNotHandleEvents = dnh
            Case "TmbInt"
                For i As Integer = 1 To nZone
                    ' The interstitial velocity Q/(S·ε) minus vS gives the fluid speed relative to
                    ' the solid. For example, qConv·Q/S = 2, ε = 0.5 and vS = 1 give v = 3.
                    v(i) = qConv * Q(i) / S / Porosity - vS
                Next
        End Select

    End Sub
    ''' <summary>
    ''' The inverse of the TmbInt case: Q = (v + vS)·ε·S/qConv, rounded to the decimals of the
    ''' matching Fluid box. Continuing the example, v = 3 gives back qConv·Q/S = 2.
    ''' </summary>
    Private Sub velocity2Q()
        Dim qConv As Decimal
        qConv = ComSub.ConversionFactor("flowrate", QUnit)
        qConv /= ComSub.ConversionFactor("area", DUnit & "2")
        qConv /= ComSub.ConversionFactor("velocity", uUnit)
        Q(4) = ComSub.RoundF((v(4) + vS) * Porosity * S / qConv, FluidI.DecimalPlaces)
        Q(3) = ComSub.RoundF((v(3) + vS) * Porosity * S / qConv, FluidII.DecimalPlaces)
        Q(2) = ComSub.RoundF((v(2) + vS) * Porosity * S / qConv, FluidIII.DecimalPlaces)
        Q(1) = ComSub.RoundF((v(1) + vS) * Porosity * S / qConv, FluidIV.DecimalPlaces)
    End Sub
    ''' <summary>
    ''' Writes each zone's velocity as a multiple of the solid velocity into the Bottom boxes, in
    ''' reversed zone order.
    ''' </summary>
    Private Sub velocity2vbyvs()
        Dim dnh As Boolean = DoNotHandleEvents
        DoNotHandleEvents = True
        SetValidValue(BottomI, v(4) / vS, 1)
        SetValidValue(BottomII, v(3) / vS, 1)
        SetValidValue(BottomIII, v(2) / vS, 1)
        SetValidValue(BottomIV, v(1) / vS, 1)
        DoNotHandleEvents = dnh
    End Sub

    ''' <summary>
    ''' The solid velocity is one column length per switching time. The factor turns Length/TShift,
    ''' expressed in the length and time units, into uUnit.
    ''' </summary>
    Private Function CalcvS() As Decimal
        Dim vSconv As Decimal
        vSconv = ComSub.ConversionFactor("velocity", LengUnit.Text & "/" & TUnit)
        vSconv /= ComSub.ConversionFactor("velocity", uUnit)
        CalcvS = vSconv * Length / TShift
    End Function
    ''' <summary>
    ''' The inverse of CalcvS: TShift = factor·Length/vS, with vS taken in uUnit.
    ''' </summary>
    Private Function CalcTshift() As Decimal
        Dim vSconv As Decimal
        vSconv = ComSub.ConversionFactor("velocity", LengUnit.Text & "/" & TUnit)
        vSconv /= ComSub.ConversionFactor("velocity", uUnit)
        CalcTshift = vSconv * Length / vS
    End Function

    ''' <summary>
    ''' Alpha = (column length × columns in the zone) × Kfav / (ε·v). Each quantity is first scaled
    ''' by its own unit factor.
    ''' </summary>
    Private Function Alpha(ByVal iZone As Integer, ByVal iCom As Integer) As Decimal
        Dim ll As Decimal = ComSub.ConversionFactor("length", LUnit) * Length * n(iZone)
        Dim KK As Decimal = ComSub.ConversionFactor("Kfav", aKfavUnit) * aKfav(iCom)
        Dim vv As Decimal = ComSub.ConversionFactor("velocity", uUnit) * v(iZone)
        Alpha = ll * KK / Porosity / vv
    End Function
    Private Function Beta(ByVal iZone As Integer, ByVal iCom As Integer) As Decimal
        Dim vv As Decimal = ComSub.ConversionFactor("velocity", uUnit) * v(iZone)
        Dim vvs As Decimal = ComSub.ConversionFactor("velocity", uUnit) * vS
        ' Because v and vS are scaled by the same velocity factor, that factor cancels, so beta
        ' depends only on the ratio v/vS, on ε and on Parameter1 of the component.
        Beta = Porosity * vv / Parameter1(iCom) / (1 - Porosity) / vvs
    End Function

    ''' <summary>
    ''' Stores a parsed value of zero or more and returns it. Non-numeric, negative or unchanged
    ''' input returns −1 and puts the stored value back into the box.
    ''' </summary>
    Private Function SetNonNegativeValue(ByRef var As Decimal, ByVal obj As Object, ByVal NewText As String) As Decimal
        Dim newval As Decimal
        If IsNumeric(NewText) Then
            newval = Val(NewText)
            If newval >= 0 Then
                If var <> newval Then
                    var = Val(NewText)
                    obj.Text = var
                    DataModified(True)
                    Return var
                End If
            End If
        End If
        obj.Text = var
        Return -1
    End Function
    ''' <summary>
    ''' The same as SetNonNegativeValue except that zero is rejected. The no-change result is 0,
    ''' which can never be a value that was accepted.
    ''' </summary>
    Private Function SetPositiveValue(ByRef var As Decimal, ByVal obj As Object, ByVal NewText As String) As Decimal
        Dim newval As Decimal
        If IsNumeric(NewText) Then
            newval = Val(NewText)
            If newval > 0 Then
                If var <> newval Then
                    var = Val(NewText)
                    obj.Text = var
                    DataModified(True)
                    Return var
                End If
            End If
        End If
        obj.Text = var
        Return 0
    End Function
End Class

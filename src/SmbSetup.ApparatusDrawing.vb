Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.Drawing
Imports System.Math

Partial Public Class SmbSetup
	Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' In the SMB page Solid holds the switch time, and in the TMB page it holds the solid
    ''' velocity.
    ''' </summary>
    Private Sub Solid_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Solid.ValueChanged, Solid.Leave
        ' Event handler for changing the solid velocity in the SMB or the solid switch time in the TMB sub page
        '
        If DoNotHandleEvents Then Exit Sub
        '
        Dim ValueChange As Boolean
        '
        If InSmbPage Then
            '
            ' Handle new solid switch time in SMB apparatus page
            '
            If TShift <> Solid.Value Then
                ' The handler also runs on Leave, so recalculation and DataModified happen only
                ' when the value or unit actually differs.
                ValueChange = True
            End If
            TShift = Solid.Value
            '
            ' Store change in solid switch time and solid switch time unit
            '
            If SUnit.Text <> "" Then
                ' An empty unit text leaves the stored unit as it was.
                If TUnit <> SUnit.Text Then
                    ValueChange = True
                End If
                TUnit = SUnit.Text
            End If
            '
            ' Calculate solid velocity
            '
            If ValueChange Then
                vS = CalcvS()
                '
                ' Make sure new solid velocity is within limits of the solid control. When out of bounds, change
                ' velocity to the limit and change solid switch time accordingly
                '
                If vS > Solid.Maximum Then
                    ' The velocity derived from the new switch time is limited to the control's
                    ' range. The switch time is then recomputed from the limited velocity so the
                    ' two stay consistent.
                    vS = Solid.Maximum
                    TShift = CalcTshift()
                    SetValidValue(Solid, TShift, 1)
                ElseIf vS < Solid.Minimum Then
                    vS = Solid.Minimum
                    TShift = CalcTshift()
                    SetValidValue(Solid, TShift, 0)
                End If
                Q2velocity("TmbInt")
            End If
            '
        ElseIf InTmbPage Then
            '
            ' Handle new solid velocity in TMB apparatus page
            '
            If vS <> Solid.Value Then
                ValueChange = True
            End If
            vS = Solid.Value
            '
            ' Store change in solid velocity and solid velocity unit
            '
            If SUnit.Text <> "" Then
                If uUnit <> SUnit.Text Then
                    ValueChange = True
                End If
                uUnit = SUnit.Text
                FluUnit.Text = uUnit
            End If
            '
            ' Calculate solid switch time
            '
            If ValueChange Then
                ' This is the reverse of the SMB branch. The switch time follows from the new
                ' velocity and is limited, then the velocity is recomputed from the limited time.
                TShift = CalcTshift()
                If TShift > Solid.Maximum Then
                    TShift = Solid.Maximum
                    vS = CalcvS()
                    SetValidValue(Solid, vS, 0)
                ElseIf TShift < Solid.Minimum Then
                    TShift = Solid.Minimum
                    vS = CalcvS()
                    SetValidValue(Solid, vS, 0)
                End If
                '
                ' Handle change of flow rates through fluid flow rate controls
                '
                Call velocity2Q()
                ' velocity2Q runs before Q2Qex, and both run before the fluid controls are
                ' refreshed from v.
                Call Q2Qex()
                'set the validation
                FluidI.Minimum = -vS
                FluidII.Minimum = -vS
                FluidIII.Minimum = -vS
                FluidIV.Minimum = -vS
                ' Make sure Value changed event is only handled once
                DoNotHandleEvents = True
                SetValidValue(FluidI, v(4), 0)
                SetValidValue(FluidII, v(3), 0)
                SetValidValue(FluidIII, v(2), 0)
                SetValidValue(FluidIV, v(1), 0)
                DoNotHandleEvents = False
                velocity2vbyvs()
            End If
            '
        End If
        '
        If ValueChange Then
            DataModified(True)
            ApparatusPanel.Refresh()
        End If
        '
    End Sub

    ''' <summary>
    ''' Holding Control while choosing a unit converts the shown flow rates into the new unit.
    ''' Otherwise the numbers stay as they are and are read in the new unit. ModifierKeys is read
    ''' late bound through sender.
    ''' </summary>
    Private Sub FluidUnit_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FUnit.SelectedIndexChanged
        ' Event handler for changing fluid flow rate unit in apparatus, alpha and beta pages
        '
        If DoNotHandleEvents Then Exit Sub
        '
        ' Handle change in flow rate unit. Convert flow rates to new flow rate unit
        '
        Dim uNew As String = sender.text
        '
        '
        If (sender.ModifierKeys And System.Windows.Forms.Keys.Control) = System.Windows.Forms.Keys.Control Then
            '
            Dim Factor As Decimal = ConversionFactor("flowrate", QUnit) / ConversionFactor("flowrate", uNew)
            Dim NoConversionError As Boolean = True
            '
            ' Redisplay flow rates in new unit
            '
            DoNotHandleEvents = True
            ' Factor is the old unit's conversion factor over the new one's. Example: 2 over 0.5
            ' gives 4, so a Q of 1.5 shows as 6. A True result from SetValidValue counts as a
            ' failed conversion.
            If SetValidValue(FluidI, Factor * Q(4), 0) Then NoConversionError = False
            If SetValidValue(FluidII, Factor * Q(3), 0) Then NoConversionError = False
            If SetValidValue(FluidIII, Factor * Q(2), 0) Then NoConversionError = False
            If SetValidValue(FluidIV, Factor * Q(1), 0) Then NoConversionError = False
            DoNotHandleEvents = False
            '
            ' If conversion fails, return to old unit and flow rates.
            '
            If NoConversionError Then
                '
                ' Otherwise, store new flow rates and unit. Recalculate based on new flow rate
                '
                Q(1) = FluidIV.Value
                ' Q is read back from the controls, as they accepted the values, in reverse order
                ' to FluidI to FluidIV.
                Q(2) = FluidIII.Value
                Q(3) = FluidII.Value
                Q(4) = FluidI.Value
                FluUnit.Text = sender.Text
                Q2Qex()
                ' QUnit changes only after Q2Qex has run, so Q2Qex still sees the previous unit
                ' name.
                QUnit = sender.Text
                Call DataModified(True)
                '
            Else
                ' Q has not been overwritten on this path, so it still holds the old values to
                ' restore.
                FluidI.Value = Q(4)
                FluidII.Value = Q(3)
                FluidIII.Value = Q(2)
                FluidIV.Value = Q(1)
                FUnit.Text = QUnit
            End If
            '
        ElseIf QUnit <> sender.Text Then
            '
            ' Keep flow rate values in the new unit, recalculate based on new flow rate
            '
            QUnit = sender.Text
            FluUnit.Text = QUnit
            Q2velocity("SmbSup") : Q2velocity("TmbInt")
            ApparatusPanel.Refresh()
            DataModified(True)
        End If
        '
    End Sub

    Private Sub Recycle_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Recycle.CheckedChanged
        ' Handle recycle option
        If Recycle.Checked Then
            QLLbl.Text = "C"
        Else
            QLLbl.Text = "Ef"
        End If
        Q2Qex()
        Call DataModified(True)
    End Sub

    '****************************************** apparatus page **********************************
    Private Sub ApparatusPanel_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles ApparatusPanel.Layout
    End Sub

    Private Sub ApparatusPanel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ApparatusPanel.Paint
        '
        ' Draw apparatus page
        '
        If Me.WindowState = System.Windows.Forms.FormWindowState.Minimized Then Exit Sub
        '
        ApparatusPanel.SuspendLayout()
        '
        Simulation.Left = ApparatusPanel.Width - Simulation.Width
        If InSmbPage Then
            Simulation.Top = ApparatusPanel.Height - Simulation.Height
        Else
            Simulation.Top = 0
        End If
        '
        ' Declare graphic variables
        '
        Dim Red As New System.Drawing.SolidBrush(Color.DarkOrange)
        Dim Yellow As New System.Drawing.SolidBrush(Color.DarkOrange)
        Dim Blue As New System.Drawing.SolidBrush(Color.LightSkyBlue)
        ' Long line for fluid flow
        Dim LongPen As System.Drawing.Pen = New System.Drawing.Pen(Color.Black, 3)
        LongPen.EndCap = Drawing2D.LineCap.ArrowAnchor
        ' Short line for solid flow
        Dim ShortPen As System.Drawing.Pen = New System.Drawing.Pen(Color.Brown, 3)
        ShortPen.EndCap = Drawing2D.LineCap.ArrowAnchor
        Dim m As Graphics
        Dim TopTank As Integer
        Dim BottomTank As Integer
        Dim TankWidth As Integer
        Dim DistanceTanks As Integer
        Dim ZoneNr As Integer
        Dim LiquidHeight As Integer
        Dim DistancePumps As Integer
        Dim LineEndX As Integer
        Dim IntervalBetweenTanks As Integer
        Dim TopZone As Integer
        Dim BottomZone As Integer
        Dim VelocityScale As Decimal
        Dim i As Integer
        Dim TotalBlockHeight As Integer
        Dim BottomTankLiquid As Integer
        Dim TopBlock As Integer
        Dim TankHeight As Integer
        Dim SolidRectangle As Rectangle
        Dim LiquidRectangle As Rectangle
        Dim CentreTank As Integer
        Dim ApparatusLeft As Integer
        Dim ApparatusWidth As Integer
        Dim DrawLiquid As Boolean
        Dim NumberOfTanks As Integer
        Dim TanksRight As Integer
        Dim TankSize As Integer
        Dim ApparatusRight As Integer
        Dim TankNr As Integer


        ' True on the SMB and TMB sub pages, where liquid levels are drawn.
        DrawLiquid = (InSmbPage Or InTmbPage)
        ' In the apparatus and SMB pages the columns have pumps and zone gaps between them.
        ' Otherwise both gaps are zero.
        Dim ShowPumps As Boolean = (InApparatusPage Or InSmbPage)

        '
        m = e.Graphics

        ' Clear apparatus area
        '
        m.Clear(SystemColors.Control)
        '
        ' Screen dimensions
        '
        ApparatusWidth = ((ApparatusPanel.Width - 60))
        '
        ' Pump and tank dimensions. Horizontally proportional to screen area territory
        '
        If ShowPumps Then
            DistancePumps = ApparatusWidth \ 40
            DistanceTanks = ApparatusWidth \ 16
            TankWidth = DistanceTanks
        Else
            DistancePumps = 0
            DistanceTanks = 0
            TankWidth = ApparatusWidth \ 16
        End If

        IntervalBetweenTanks = DistanceTanks \ 2
        '
        'Total screen width of pumps and spacing between zones
        '
        BottomZone = TankWidth : NumberOfTanks = 0
        ' BottomZone is borrowed here for the width that is not column: one TankWidth at each end,
        ' a pump gap between the columns of a zone and a DistanceTanks gap between zones. Example:
        ' a panel 860 wide in the apparatus page with two columns per zone gives ApparatusWidth 800,
        ' pump gaps 20 and zone gaps 50, so 50 + 4*20 + 3*50 + 50 = 330 and TankSize = (800 - 330)
        ' \ 8 = 58.
        For i = 1 To nZone
            NumberOfTanks = NumberOfTanks + n(i)
            BottomZone = BottomZone + (DistancePumps * Max(0, n(i) - 1))
            If i = nZone Then
                BottomZone = BottomZone + TankWidth
            Else
                BottomZone = BottomZone + DistanceTanks
            End If
        Next
        '
        ' Calculate width of each tank
        '
        If NumberOfTanks = 0 Then
            ' With no columns the width is zero, which avoids dividing by zero.
            TankSize = 0
        Else
            TankSize = (ApparatusWidth - BottomZone) \ NumberOfTanks
        End If
        '
        ' Total width of apparatus
        '
        ApparatusWidth = (TankSize * NumberOfTanks + BottomZone)
        '
        ' Centre apparatus horizontally
        '
        ApparatusRight = (ApparatusPanel.Width - 8 + ApparatusWidth) \ 2
        ' In the same example the drawing is 58*8 + 330 = 794 wide, ApparatusRight = (860 - 8 +
        ' 794) \ 2 = 823 and ApparatusLeft = 29, so the drawing is centred and built leftwards from
        ' ApparatusRight.
        ApparatusLeft = ApparatusRight - ApparatusWidth
        '
        ' Height of apparatus is distance between raffinate and feed label
        '
        BottomZone = ApparatusPanel.Height - Raff.Height
        ' From here on BottomZone is reused as a vertical coordinate.
        TopZone = Adso.Top + Adso.Height
        'for one apparatus only three labels necessary
        If ShowPumps Then
            ' With ShowPumps only three labels are used, and desorbent and feed move to the top edge.
            Adso.Hide()
            Deso.Top = 0
            Feed.Top = 0
        Else
            Adso.Show()
            Deso.Top = BottomZone
            Feed.Top = BottomZone
        End If
        Recycle.Top = BottomZone - 2
        Raff.Top = BottomZone
        Extr.Top = BottomZone

        TopZone = TopZone + 1
        BottomZone = BottomZone - 1
        TotalBlockHeight = BottomZone - TopZone
        TankHeight = TotalBlockHeight \ 2
        ' When half the free height exceeds the column width, the column height becomes the
        ' average of the two. Example: 200 and 58 give 129.
        If TankHeight > TankSize Then
            TankHeight = (TankHeight + TankSize) \ 2
        End If
        CentreTank = (TopZone + BottomZone) \ 2
        TopBlock = CentreTank - TankHeight \ 4
        BottomTank = CentreTank + TankHeight \ 4
        TopTank = CentreTank - TankHeight \ 2
        TanksRight = ApparatusRight
        If ShowPumps Then
            BottomTankLiquid = BottomTank
        Else
            BottomTankLiquid = CentreTank + TankHeight \ 2
        End If
        '
        ' Draw fluid inlet lines
        '
        If ShowPumps Then
            m.DrawLine(LongPen, New Point(TanksRight, TopZone), New Point(TanksRight, CentreTank))
            m.DrawLine(LongPen, New Point(TanksRight, CentreTank), New Point(TanksRight - TankWidth, CentreTank))
        Else
            m.DrawLine(LongPen, New Point(TanksRight, BottomZone), New Point(TanksRight, BottomTank))
            m.DrawLine(LongPen, New Point(TanksRight, BottomTank), New Point(TanksRight - TankWidth, BottomTank))
            ' and wall connections
            m.DrawLine(ShortPen, New Point(TanksRight, TopBlock), New Point(TanksRight, TopZone))
            m.DrawLine(ShortPen, New Point(TanksRight - TankWidth, TopBlock), New Point(TanksRight, TopBlock))
        End If
        TanksRight = TanksRight - TankWidth
        Deso.Left = ApparatusRight - 8

        '
        ' Maximum velocity used for scaling the liquid level in the tanks
        '
        VelocityScale = vS * 2
        ' The liquid scale is at least twice vS, and large enough that the larger of v(1) and v(3)
        ' fills at most 90 percent of a column. Example: vS 1 and v(1) 2.7 give a scale of 3, so
        ' zone 1 is drawn 90 percent full.
        If (Max(v(1), v(3)) / 0.9) > VelocityScale Then VelocityScale = Max(v(1), v(3)) / 0.9
        '
        ' Draw all tanks

        For ZoneNr = 1 To nZone
            ' Height of liquid part of the tanks
            LiquidHeight = (TankHeight * v(ZoneNr)) / VelocityScale
            ' A negative zone velocity draws no liquid. The liquid rectangle grows up from the
            ' bottom edge of the column.
            If LiquidHeight < 0 Then LiquidHeight = 0
            ' Zones are drawn right to left with zone 1 at the right edge, so TanksRight only
            ' decreases.
            For TankNr = 1 To n(ZoneNr)
                ' Draw tanks and pumps
                SolidRectangle = New Rectangle(TanksRight - TankSize, TopTank, TankSize, TankHeight)
                LiquidRectangle = New Rectangle(TanksRight - TankSize, TopTank + TankHeight - LiquidHeight, TankSize, LiquidHeight)
                m.FillRectangle(Red, SolidRectangle)
                If DrawLiquid Then
                    m.FillRectangle(Yellow, SolidRectangle)
                    m.FillRectangle(Blue, LiquidRectangle)
                Else
                    m.FillRectangle(Red, SolidRectangle)
                End If
                m.DrawRectangle(System.Drawing.Pens.Black, SolidRectangle)
                '
                ' Draw pump between this tank and next one
                '
                TanksRight = TanksRight - TankSize
                If TankNr < n(ZoneNr) Then
                    If ShowPumps Then m.DrawLine(LongPen, New Point(TanksRight, CentreTank), New Point(TanksRight - DistancePumps, CentreTank))
                    TanksRight = TanksRight - DistancePumps
                End If
            Next
            '
            ' Draw next bypassing line
            '
            If ZoneNr = nZone Then
                ' After zone 4 the apparatus view runs the line to the left edge of the drawing.
                If ShowPumps Then LineEndX = ApparatusLeft Else LineEndX = TanksRight - TankWidth
            Else
                LineEndX = TanksRight - DistanceTanks
            End If
            If ShowPumps Then
                m.DrawLine(LongPen, New Point(TanksRight, CentreTank), New Point(LineEndX, CentreTank))
            Else
                If ZoneNr = nZone Then
                    m.DrawLine(LongPen, New Point(TanksRight, BottomTank), New Point(LineEndX, BottomTank))
                    m.DrawLine(ShortPen, New Point(LineEndX, TopBlock), New Point(TanksRight, TopBlock))
                End If
            End If
            '
            TanksRight = LineEndX
            '
            ' Draw inlet and outlet lines for this zone
            '
            Select Case ZoneNr
                Case 1
                    If ShowPumps Then
                        ' Zones 1 and 3 end in the extract and raffinate outlets, drawn downwards.
                        ' Zone 2 gets the feed line, drawn towards the columns.
                        m.DrawLine(LongPen, New Point(TanksRight + IntervalBetweenTanks, CentreTank), New Point(TanksRight + IntervalBetweenTanks, BottomZone))
                    Else
                        m.DrawLine(LongPen, New Point(TanksRight + IntervalBetweenTanks, BottomTankLiquid), New Point(TanksRight + IntervalBetweenTanks, BottomZone))
                    End If
                    Extr.Left = TanksRight + IntervalBetweenTanks - Extr.Width / 2
                Case 2
                    If ShowPumps Then
                        m.DrawLine(LongPen, New Point(TanksRight + IntervalBetweenTanks, TopZone), New Point(TanksRight + IntervalBetweenTanks, CentreTank))
                    Else
                        m.DrawLine(LongPen, New Point(TanksRight + IntervalBetweenTanks, BottomZone), New Point(TanksRight + IntervalBetweenTanks, BottomTankLiquid))
                    End If
                    Feed.Left = TanksRight + IntervalBetweenTanks - Feed.Width / 2
                Case 3
                    If ShowPumps Then
                        m.DrawLine(LongPen, New Point(TanksRight + IntervalBetweenTanks, CentreTank), New Point(TanksRight + IntervalBetweenTanks, BottomZone))
                    Else
                        m.DrawLine(LongPen, New Point(TanksRight + IntervalBetweenTanks, BottomTankLiquid), New Point(TanksRight + IntervalBetweenTanks, BottomZone))
                    End If
                    Raff.Left = TanksRight + IntervalBetweenTanks - Raff.Width / 2

            End Select
        Next
        '
        ' Draw outlet line of internal
        '
        If ShowPumps Then
            m.DrawLine(LongPen, New Point(TanksRight, CentreTank), New Point(TanksRight, BottomZone))
        Else
            m.DrawLine(LongPen, New Point(TanksRight, BottomTank), New Point(TanksRight, BottomZone))
            m.DrawLine(ShortPen, New Point(TanksRight, TopZone), New Point(TanksRight, TopBlock))
        End If
        ' 
        Red.Dispose()
        Yellow.Dispose()
        Blue.Dispose()
        LongPen.Dispose()
        ShortPen.Dispose()
        ApparatusPanel.ResumeLayout()
        '
    End Sub

    Private Sub AlphaBetaPage_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles AlphaBetaPage.Layout
        ' Lay out Alpha and Beta page
        '
        If Me.WindowState = System.Windows.Forms.FormWindowState.Minimized Then Exit Sub
        '
        ' Hide flow rate of Apparatus Panel
        '
        ApparatusPanel.Hide()
        FlowRatePanel.Hide()
        '
        AlphaBetaPage.SuspendLayout()
        '
        Dim ParameterBoxWidth As Integer
        Dim SpareWidth As Integer = (AlphaBetaPage.Width - 400)
        '
        ' Define alpha and beta textbox width
        '
        ParameterBoxWidth = SpareWidth \ 12
        DimlessBox.Top = 48
        DimlessBox.Height = AlphaBetaPage.Height - DimlessBox.Top - 1
        DimlessBox.Width = AlphaBetaPage.Width - 8
        ChooseBox.Height = 45
        '
        ' Position of heading of gamma
        '
        GammaBox.Left = 145 + ParameterBoxWidth * 4
        GammaBox.Height = 45
        GammaBox.Width = AlphaBetaPage.Width - GammaBox.Left - 4

        ' Determine vertical spacing between components
        Dim RowGap As Integer = (AlphaBetaPage.Height - DimlessBox.Top - CompNameLbl4.Height - MaxNumComp * CompName4(1).height - 12) / (MaxNumComp + 2)
        '
        If RowGap > CompName4(1).height Then RowGap = CompName4(1).height

        ' RowGap is the gap between rows, shared over MaxNumComp + 2 gaps and capped at the
        ' height of one name box.
        CompNameLbl4.Top = 10 + RowGap
        ParameterLbl.Top = 8 + RowGap
        ParameterLbl.Left = 99 + ParameterBoxWidth * 2

        ' Determine top location of textboxes
        Dim FirstRowTop As Integer = CompNameLbl4.Top + CompNameLbl4.Height + RowGap
        Dim i As Integer
        Dim ComponentNumber As Integer
        Dim CurrentLeft As Integer
        Dim AlphaRefLeft As Integer

        Dim RowTop As Integer
        Dim RowOffset As Integer = 0

        DirectionPanel.Left = GammaBox.Left + 3
        DirectionPanel.Top = FirstRowTop
        DirectionPanel.Width = DimlessBox.Width - DirectionPanel.Left - 4
        DirectionPanel.Height = DimlessBox.Height - DirectionPanel.Top - 4

        ' Determine width of components
        Dim ComponentWidth As Integer
        ComponentWidth = 50 + ParameterBoxWidth
        For ComponentNumber = 1 To MaxNumComp
            '
            ' Determine location of components and parameters
            RowTop = FirstRowTop + RowOffset

            CompLbl4(ComponentNumber).Top = RowTop + 3
            CompName4(ComponentNumber).Top = RowTop
            CompName4(ComponentNumber).Width = 76 + ParameterBoxWidth
            Parameter(ComponentNumber).Top = RowTop
            Parameter(ComponentNumber).Left = 100 + ParameterBoxWidth * 2
            Parameter(ComponentNumber).Width = 48 + ParameterBoxWidth

            '
            ' Spacing between the components of a zone
            CurrentLeft = 7
            For i = nZone To 1 Step -1
                ' Spacing between the components
                AlphaBetaLbl(i, ComponentNumber).Top = RowOffset
                AlphaBetaLbl(i, ComponentNumber).Width = ComponentWidth
                AlphaBetaLbl(i, ComponentNumber).Left = CurrentLeft
                ' The column stride is 61 + 2*ParameterBoxWidth, the same as ZoneDistance below,
                ' which keeps each gamma box in line with its column of AlphaBetaLbl boxes. Example: a page
                ' 880 wide gives ParameterBoxWidth (880 - 400) \ 12 = 40 and a stride of 141.
                CurrentLeft = CurrentLeft + ComponentWidth + 11 + ParameterBoxWidth
            Next
            RowOffset = RowOffset + (CompName(ComponentNumber).Height + RowGap)
        Next
        '
        ' Alpha and Beta labels
        '
        AlphaRefLeft = DirectionPanel.Left + ParameterBoxWidth \ 2
        ' The zone labels sit on the page, so DirectionPanel.Left is added to the AlphaBetaLbl offsets.
        ZoneILbl.Left = AlphaRefLeft + AlphaBetaLbl(4, 1).Left + 6
        ZoneILbl.Top = CompNameLbl4.Top
        ZoneIILbl.Left = AlphaRefLeft + AlphaBetaLbl(3, 1).Left + 4
        ZoneIILbl.Top = CompNameLbl4.Top
        ZoneIIILbl.Left = AlphaRefLeft + AlphaBetaLbl(2, 1).Left + 3
        ZoneIIILbl.Top = CompNameLbl4.Top
        ZoneIVLbl.Left = AlphaRefLeft + AlphaBetaLbl(1, 1).Left + 2
        ZoneIVLbl.Top = CompNameLbl4.Top
        ComponentWidth = ComponentWidth + 12

        Dim ZoneDistance As Integer
        ZoneDistance = 61 + ParameterBoxWidth * 2
        GammaI.Left = 8
        GammaII.Left = GammaI.Left + ZoneDistance
        GammaIII.Left = GammaII.Left + ZoneDistance
        GammaIV.Left = GammaIII.Left + ZoneDistance

        GammaI.Width = ComponentWidth
        GammaII.Width = ComponentWidth
        GammaIII.Width = ComponentWidth
        GammaIV.Width = ComponentWidth
        ' The selected mode decides which set of values is refreshed after layout.
        If AlphaMode.Checked Then
            SetKfav()
            SetnCol()
            SetAlpha()
        Else
            SetHenry()
            SetGamma()
            SetBeta()
        End If
        '
        AlphaBetaPage.ResumeLayout()
        '
    End Sub

    Private Sub DirectionPanel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles DirectionPanel.Paint
        '
        ' Paint background. Alpha and Beta textbox is automatically drawn by .NET
        '
        Dim m As System.Drawing.Graphics = e.Graphics
        Dim ZoneNumber As Integer
        Dim Middle As Integer
        Dim Left As Integer

        ' Color sliding direction
        m.Clear(SystemColors.Control)
        '
        If BetaMode.Checked Then
            ' Only beta radiobutton is selected
            Dim Red As New System.Drawing.SolidBrush(Color.DarkOrange)
            Dim Blue As New System.Drawing.SolidBrush(Color.SkyBlue)
            For ZoneNumber = 1 To nZone
                ' Triangles are drawn only for the components in use, up to NumComp.
                For ComponentNumber As Integer = 1 To NumComp.Value
                    Middle = (AlphaBetaLbl(ZoneNumber, ComponentNumber).Top + AlphaBetaLbl(ZoneNumber, ComponentNumber).Height \ 2)
                    ' A beta of exactly 1 passes both tests and gets both triangles.
                    If CDbl(AlphaBetaLbl(ZoneNumber, ComponentNumber).Text) >= 1 Then
                        ' beta >= 1 draw triangle pointing to the left
                        Left = AlphaBetaLbl(ZoneNumber, ComponentNumber).Left - 6
                        Dim PP(3) As Point
                        PP(0) = New Point(Left, Middle)
                        PP(1) = New Point(Left + 6, Middle - 9)
                        PP(2) = New Point(Left + 6, Middle + 9)
                        ' The last point repeats the first to close the triangle.
                        PP(3) = New Point(Left, Middle)
                        m.FillPolygon(Blue, PP)
                    End If
                    If CDbl(AlphaBetaLbl(ZoneNumber, ComponentNumber).Text) <= 1 Then
                        ' beta <= 1 draw triangle pointing to the right
                        '
                        Left = AlphaBetaLbl(ZoneNumber, ComponentNumber).Left + AlphaBetaLbl(ZoneNumber, ComponentNumber).Width + 5
                        Dim PP(3) As Point
                        PP(0) = New Point(Left, Middle)
                        PP(1) = New Point(Left - 5, Middle - 8)
                        PP(2) = New Point(Left - 5, Middle + 8)
                        PP(3) = New Point(Left, Middle)
                        m.FillPolygon(Red, PP)
                    End If
                Next
            Next
            Red.Dispose() : Blue.Dispose()
        End If
    End Sub

End Class

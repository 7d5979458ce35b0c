Imports System.IO

Partial Public Class SmbSetup
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------
    '   Save data
    '------------------------------------------------------

    Public Function SaveData() As String
        Dim PathName As String
        Dim i As Integer
        Dim activectrl As Object

        ' Check whether FileName is empty. 
        If FileName = "" Then
            ' A non-empty return is an error message for the caller; success returns the empty
            ' string at the end.
            Return "File name not specified."
        End If

        ' Remove the current focus
        activectrl = Me.ActiveControl
        ' Moving focus away from the control being edited and back lets that control's leave and
        ' validation handlers run, so its latest edit is in the values read below.
        TabControl.Focus()
        If Not activectrl Is Nothing Then activectrl.focus()

        ' FileName is only checked above and later used as the window title; the file written is
        ' DataFileName inside DataDirName.
        PathName = Path.Combine(DataDirName, DataFileName)
        ' The StreamWriter(path) constructor overwrites any existing file rather than appending.
        Dim swriter As New StreamWriter(PathName)

        '---Record information of operation conditions 
        swriter.WriteLine(DataFileDescription)
        ' Header lines use a padded "key = value" layout with the unit, if any, after a space.
        swriter.WriteLine("SupportedIsotherms = " + SupportedIsotherms)
        swriter.WriteLine("SolidPhaseVariable = " + SolidPhaseVar)
        swriter.WriteLine("MaxNumComponents   = " + CStr(MaxNumComp))
        swriter.WriteLine("NumComponents = " & NumComp.Value)
        ' Only the first NumComp.Value components are written, from 1-based control arrays, at
        ' eight lines each with an "i)" prefix; with NumComp at 2 that is 16 lines.
        For i = 1 To System.Convert.ToInt32(NumComp.Value)
            swriter.WriteLine(CStr(i) + ")Component   = " & CompName(i).Text)
            swriter.WriteLine(CStr(i) + ")Isotherm    = " & IsothermCmb(i).Text)
            ' TrimEnd drops trailing padding from the unit text so the line does not end in
            ' spaces.
            swriter.WriteLine(CStr(i) + ")Parameter1  = " & Para1(i).Text & " " & Para1Unit(i).text.TrimEnd())
            swriter.WriteLine(CStr(i) + ")Parameter2  = " & Para2(i).Text & " " & Para2Unit(i).text.TrimEnd())
            swriter.WriteLine(CStr(i) + ")Kfav        = " & KfavTxt(i).Text & " " & KfavUnit.Text)
            swriter.WriteLine(CStr(i) + ")C.Feed      = " & ConcF(i).Text & " " & ConcUnit.Text)
            swriter.WriteLine(CStr(i) + ")C.Desorbent = " & ConcD(i).Text & " " & ConcUnit.Text)
            swriter.WriteLine(CStr(i) + ")C.Precharge = " & Conc0(i).Text & " " & ConcUnit.Text)
        Next
        swriter.WriteLine("Desorbent     = " + DesName.Text)
        swriter.WriteLine("Adsorbent     = " + AdsName.Text)
        swriter.WriteLine("ColDiameter   = " + Diam.Text + " " + DiamUnit.Text)
        swriter.WriteLine("ColLength     = " + Leng.Text + " " + LengUnit.Text)
        swriter.WriteLine("BedPorosity   = " + Poro.Text)
        ' Zone counts and flows are written in reverse index order: ColsInZoneI comes from n(4)
        ' and ColsInZoneIV from n(1), and Q is written the same way.
        swriter.WriteLine("ColsInZoneI   = " + CStr(n(4)))
        swriter.WriteLine("ColsInZoneII  = " + CStr(n(3)))
        swriter.WriteLine("ColsInZoneIII = " + CStr(n(2)))
        swriter.WriteLine("ColsInZoneIV  = " + CStr(n(1)))
        swriter.WriteLine("FlowRateI     = " + CStr(Q(4)) + " " + QUnit)
        swriter.WriteLine("FlowRateII    = " + CStr(Q(3)) + " " + QUnit)
        swriter.WriteLine("FlowRateIII   = " + CStr(Q(2)) + " " + QUnit)
        swriter.WriteLine("FlowRateIV    = " + CStr(Q(1)) + " " + QUnit)
        ' CStr of a Boolean writes True or False.
        swriter.WriteLine("FluidRecycle  = " + CStr(Recycle.Checked))
        swriter.WriteLine("ShiftInterval = " + CStr(TShift) + " " + TUnit)
        ' The memo goes last because its text may span several lines, so it runs to the end of the
        ' file.
        swriter.WriteLine("Memo: ")
        swriter.WriteLine(MemoBox.Text)

        swriter.Close()

        ' Reached only after every write and Close have succeeded, so the modified state is
        ' cleared only for a completed save.
        DataModified(False)

        ' Change title of the window
        Me.Text = FileName

        Return ""
    End Function

    '------------------------------------------------------
    '   Check Modification
    '------------------------------------------------------

    Public Function CheckModified()
        Dim activectrl As Object

        ' Uses the same focus bounce as SaveData, so a pending edit's handlers run before Modified
        ' is returned.
        activectrl = Me.ActiveControl
        TabControl.Focus()
        If Not activectrl Is Nothing Then activectrl.focus()

        Return Modified
    End Function

    '------------------------------------------------------
    '   Load & Closed & Layout
    '------------------------------------------------------

    Private Sub smbsetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Size = MinimumSize

        ' A zero Diameter is the trigger for filling the form through NewData.
        If Diameter = 0 Then NewData()

    End Sub

    Private Sub smbsetup_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout

        ' In Normal state the form is held at MinimumSize; a maximized window smaller than that is
        ' set back to Normal instead.
        If WindowState = FormWindowState.Normal Then
            If Me.Width < MinimumSize.Width Then Me.Width = MinimumSize.Width
            If Me.Height < MinimumSize.Height Then Me.Height = MinimumSize.Height
        ElseIf WindowState = FormWindowState.Maximized Then
            If Me.Width < MinimumSize.Width Or Me.Height < MinimumSize.Height Then WindowState = FormWindowState.Normal
        End If

        ' TabControl takes the whole client area except the DataPath strip and a 1-pixel gap; with
        ' client height 500 and DataPath height 20, the tab is 479 high and DataPath.Top is 480.
        TabControl.Width = Me.ClientRectangle.Width
        TabControl.Height = Me.ClientRectangle.Height - DataPath.Height - 1

        DataPath.Width = Me.ClientRectangle.Width
        DataPath.Top = TabControl.Height + 1
        DispDataPath()

    End Sub

    Private Sub smbsetup_Closing( _
      ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) _
      Handles Me.Closing

        Dim resp As Microsoft.VisualBasic.MsgBoxResult

        ' Cancel keeps the form open, No closes without saving, and Yes calls SaveDataAs before
        ' the close goes on.
        If Modified Then
            resp = MsgBox("Save change?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, Me.Text)
            Select Case resp
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                Case MsgBoxResult.Yes
                    SaveDataAs()
            End Select
        End If

    End Sub

    Private Sub smbsetup_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        If Not TmbPreview Is Nothing Then TmbPreview.Dispose()
        Me.ParentForm.Focus()
    End Sub

    '------------------------------------------------------
    '   Handle change of Tab
    '------------------------------------------------------

    Private Sub TabControl_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl.SelectedIndexChanged

        ' Exits while the flag is set, so programmatic changes do not rerun this handler.
        If DoNotHandleEvents Then Exit Sub

        ' All flags are cleared first, so at most one is true afterwards; MemoPage leaves them all
        ' false.
        InCompPage = False
        InKfavConcPage = False
        InApparatusPage = False
        InSmbPage = False
        InTmbPage = False
        InAlphaBetaPage = False

        ' Pages are matched by their Name strings, so a renamed tab page falls through with every
        ' flag false.
        Select Case TabControl.SelectedTab.Name

            Case "CompPage"
                InCompPage = True
            Case "KfavConcPage"
                InKfavConcPage = True
            Case "ApparatusPage"
                InApparatusPage = True
                Simulation.Hide()
                ApparatusPanel.Refresh()
            Case "SmbPage"
                '
                '   Smb Simulation
                '
                InSmbPage = True
                Simulation.ImageIndex = 1
                Simulation.Show()
                ApparatusPanel.Refresh()
                '
                '   Units between flowrate and velocity in flowrate table
                '
                SUnit.Items.Clear()
                Enable(QD, QE, QF, QR, QL, FUnit)
                ' While this flag is set, changes to the values below are not passed through this
                ' handler; it is cleared before Q2Qex.
                DoNotHandleEvents = True
                InternalBox.Text = "Fluid phase &internal flow rate"
                ' Minimums are set before the values, so the new range is in force when
                ' SetValidValue writes them; SMB flows start at 0, while TMB allows values down to
                ' -vS and ratios down to -100.
                FluidI.Minimum = 0
                FluidII.Minimum = 0
                FluidIII.Minimum = 0
                FluidIV.Minimum = 0
                ' Each box is fed from the reversed zone index and rounded to its own
                ' DecimalPlaces.
                SetValidValue(FluidI, RoundF(Q(4), FluidI.DecimalPlaces), 1)
                SetValidValue(FluidII, RoundF(Q(3), FluidII.DecimalPlaces), 1)
                SetValidValue(FluidIII, RoundF(Q(2), FluidIII.DecimalPlaces), 1)
                SetValidValue(FluidIV, RoundF(Q(1), FluidIV.DecimalPlaces), 1)
                BottomBox.Text = "Superficial &velocity"
                BottomI.Minimum = 0
                BottomII.Minimum = 0
                BottomIII.Minimum = 0
                BottomIV.Minimum = 0
                ' velfac = conversion factor for QUnit / that for the diameter unit with "2"
                ' appended / that for uUnit, and the velocity shown is velfac * Q / S; with all
                ' three factors 1, Q(4) = 10 and S = 2, BottomI shows 5.
                Dim velfac As Decimal = ConversionFactor("flowrate", QUnit)
                velfac /= ConversionFactor("area", DUnit + "2")
                velfac /= ConversionFactor("velocity", uUnit)
                SetValidValue(BottomI, RoundF(velfac * Q(4) / S, BottomI.DecimalPlaces), 1)
                SetValidValue(BottomII, RoundF(velfac * Q(3) / S, BottomII.DecimalPlaces), 1)
                SetValidValue(BottomIII, RoundF(velfac * Q(2) / S, BottomIII.DecimalPlaces), 1)
                SetValidValue(BottomIV, RoundF(velfac * Q(1) / S, BottomIV.DecimalPlaces), 1)
                DoNotHandleEvents = False
                '
                '   flow rate unit
                '
                Q2Qex()
                SolLbl.Text = "Shift interval"
                SetValidValue(Solid, RoundF(TShift, Solid.DecimalPlaces), 1)
                SUnit.Items.AddRange(TimeUnit)
                If TUnit = "" Then
                    SUnit.SelectedIndex = DefaultTimeUnit
                Else
                    SUnit.Text = TUnit
                End If
                FluUnit.Text = QUnit
                BtmUnit.Text = uUnit
                FlowRatePanel.Refresh()
            Case "TmbPage"
                InTmbPage = True
                Simulation.ImageIndex = 2
                Simulation.Show()
                ApparatusPanel.Refresh()
                SUnit.Items.Clear()
                Disable(QD, QE, QF, QR, QL, FUnit)
                DoNotHandleEvents = True
                InternalBox.Text = "Fluid phase &interstitial velocity"
                ' TMB mode shows v instead of Q, and the bottom row shows each v divided by vS.
                FluidI.Minimum = -vS
                FluidII.Minimum = -vS
                FluidIII.Minimum = -vS
                FluidIV.Minimum = -vS
                SetValidValue(FluidI, RoundF(v(4), FluidI.DecimalPlaces), 0)
                SetValidValue(FluidII, RoundF(v(3), FluidII.DecimalPlaces), 0)
                SetValidValue(FluidIII, RoundF(v(2), FluidIII.DecimalPlaces), 0)
                SetValidValue(FluidIV, RoundF(v(1), FluidIV.DecimalPlaces), 0)
                BottomBox.Text = "Fluid/solid interstitial velocity &ratio"
                BottomI.Minimum = -100
                BottomII.Minimum = -100
                BottomIII.Minimum = -100
                BottomIV.Minimum = -100
                SetValidValue(BottomI, RoundF(v(4) / vS, BottomI.DecimalPlaces), 0)
                SetValidValue(BottomII, RoundF(v(3) / vS, BottomII.DecimalPlaces), 0)
                SetValidValue(BottomIII, RoundF(v(2) / vS, BottomIII.DecimalPlaces), 0)
                SetValidValue(BottomIV, RoundF(v(1) / vS, BottomIV.DecimalPlaces), 0)
                DoNotHandleEvents = False
                Q2Qex()
                SolLbl.Text = "Solid velocity"
                ' Unlike the SMB shift interval, vS is passed in unrounded.
                SetValidValue(Solid, vS, 0)
                SUnit.Items.AddRange(VelocityUnit)
                If uUnit = "" Then
                    SUnit.SelectedIndex = DefaultVelocityUnit
                Else
                    SUnit.Text = uUnit
                End If
                '
                FluUnit.Text = uUnit
                ' The ratio has no unit, so the unit label is blanked.
                BtmUnit.Text = ""
                FlowRatePanel.Refresh()

            Case "AlphaBetaPage"
                InAlphaBetaPage = True
            Case "MemoPage"
        End Select

    End Sub

    '------------------------------------------------------
    '   Subroutine to Enable and Disable CompPage
    '------------------------------------------------------

    Private Sub Enable(ByVal ParamArray obj() As Object)

        ' Late binding on Object lets any control that has Enabled and BackColor be passed.
        Dim im As Object
        For Each im In obj
            im.Enabled = True
            im.BackColor = SystemColors.Window
        Next

    End Sub

    Private Sub Disable(ByVal ParamArray obj() As Object)

        Dim om As Object
        For Each om In obj
            om.Enabled = False
            ' Disabled controls get a fixed light grey of 224, 224, 224 instead of the window
            ' colour.
            om.BackColor = Color.FromArgb(224, 224, 224)
        Next

    End Sub

    '------------------------------------------------------
    '   Layout during change of window size
    '------------------------------------------------------

    Private Sub CompPage_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles CompPage.Layout

        Dim i, TopPos, SpareWidth, LeftMargin As Integer
        Dim l1, l2 As Integer

        ' Layout is skipped while minimized, when page sizes would be degenerate.
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub

        ' Hide the child panel
        ApparatusPanel.Hide()
        FlowRatePanel.Hide()

        ' SuspendLayout batches the many position changes below into a single layout pass at
        ' ResumeLayout.
        CompPage.SuspendLayout()

        '
        ' Enumerate label and combo box from left to right
        '
        SpareWidth = CompPage.Width - 400
        ' Width beyond 400 pixels is shared out in sixths by integer division; width 700 gives
        ' LeftMargin 50, NumComp.Left 182 and IsothermBox.Left 350.
        LeftMargin = SpareWidth \ 6

        CompBox.Top = 48
        CompBox.Height = CompPage.Height - CompBox.Top - 1
        CompBox.Width = CompPage.Width - 8

        NumComp.Left = 132 + LeftMargin
        IsothermBox.Left = 200 + LeftMargin * 3
        IsothermBox.Height = 45
        IsothermBox.Width = CompPage.Width - IsothermBox.Left - 4

        ' With widPara1Unit 30 and widPara2Unit 20, l1 is (109 - 50) \ 4 = 14.
        l1 = (109 - widPara1Unit - widPara2Unit) \ 4     '  Space between Label and ComboBox
        ' The free height is split over MaxNumComp + 2 gaps and capped at one row height on the
        ' next line, so rows do not spread too far apart on tall pages.
        l2 = CInt((CompPage.Height - CompBox.Top - CompNameLbl.Height - MaxNumComp * CompName(1).height - 12) / (MaxNumComp + 2))   ' Space between component name
        If l2 > CompName(1).height Then l2 = CompName(1).height

        CompNameLbl.Top = 10 + l2
        IsothermLbl.Left = CompNameLbl.Left + 74 + l1 + LeftMargin * 2
        IsothermLbl.Top = CompNameLbl.Top
        Para1Lbl.Left = IsothermLbl.Left + 101 + l1 + LeftMargin * 2
        Para1Lbl.Top = CompNameLbl.Top - 4
        Para2Lbl.Left = Para1Lbl.Left + 80 + widPara1Unit + l1 + LeftMargin
        Para2Lbl.Top = Para1Lbl.Top
        ConcFLbl.Top = CompNameLbl.Top
        ConcDLbl.Top = CompNameLbl.Top
        Conc0Lbl.Top = CompNameLbl.Top
        TopPos = CompNameLbl.Top + CompNameLbl.Height + l2  ' l2 is the vertical space between rows of combo box

        ' column width wass adjusted by LeftMargin
        For i = 1 To MaxNumComp
            ' All MaxNumComp rows are placed, not only the first NumComp, so rows are already
            ' positioned when NumComp grows.
            CompLbl(i).Top = TopPos + 3
            CompName(i).Top = TopPos
            CompName(i).Width = 78 + l1 + LeftMargin
            IsothermCmb(i).Top = TopPos
            IsothermCmb(i).Left = IsothermLbl.Left
            IsothermCmb(i).Width = 93 + l1 + LeftMargin
            Para1(i).Top = TopPos
            Para1(i).Left = Para1Lbl.Left - 10
            Para1(i).Width = 50 + l1 + LeftMargin
            Para1Unit(i).Top = TopPos - 2
            Para1Unit(i).Left = Para1Lbl.Left + 40 + l1 + LeftMargin
            Para2(i).Top = TopPos
            Para2(i).Left = Para2Lbl.Left - 40
            Para2(i).Width = 50 + l1 + LeftMargin
            Para2Unit(i).Top = TopPos - 2
            Para2Unit(i).Left = Para2Lbl.Left + 10 + l1 + LeftMargin

            ' SetParaAndUnit is called for each row once its controls have been moved.
            SetParaAndUnit(i)
            TopPos = TopPos + CompName(i).Height + l2
        Next i

        CompPage.ResumeLayout()

    End Sub

End Class

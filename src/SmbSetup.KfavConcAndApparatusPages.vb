' Lays out three pages of the setup form as they resize, and turns edits to units and column
' values into stored data. The layout handlers place controls from the page's width and height and
' return early while the window is minimized. They also hide or show the shared apparatus and
' flow-rate panels as each page needs them. Each unit list keeps its previous unit in a field, so
' that with Shift held the existing numbers can be scaled from the old unit to the new one before
' that field is overwritten. Typed values go through SetPositiveValue or
' SetPositiveLessThanUnityValue, and only a result above zero goes on to recompute the dependent
' area or shift time.
Partial Public Class SmbSetup
    Inherits System.Windows.Forms.Form

    Private Sub KfavConcPage_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles KfavConcPage.Layout
        ' Not called when restoring mdi child windows to the same size when another child is maximized 
        ' called three times when the maximized window is restored 
        If WindowState = System.Windows.Forms.FormWindowState.Minimized Then Return
        ' This page uses neither shared panel, so both are hidden here and shown again by the
        ' apparatus and SMB/TMB layout handlers.
        ApparatusPanel.Hide()
        FlowRatePanel.Hide()
        ' Layout is suspended while dozens of controls move, so the page is not laid out again
        ' after each change; it is resumed at the end of this method.
        KfavConcPage.SuspendLayout()

        ' COLUMN WIDTHS
        ' Divide the available width less 400 into 8ths
        Dim W, Wmid, Wlarge, I As Integer
        ' Widths above 400 are shared out in eighths. At a width of 800, W=50, Wmid=100 and
        ' Wlarge=150. Below 400, W goes negative and the controls shrink below their base sizes.
        W = (KfavConcPage.Width - 400) \ 8
        Wmid = W * 2
        Wlarge = Wmid + W
        Dim WKfavUnBoxMin As Integer = 156
        Dim WCUnBoxMin As Integer = 168
        Dim WCUnBoxPref As Integer = 228 + Wmid
        Dim LKfavUnBox As Integer = 77

        Dim WKfavUnTxt As Integer = 126
        Dim WKfavFacTxt As Integer = 66
        Dim LKfavFacTxt As Integer = 93
        Dim WkfavTxt As Integer = 53
        Dim WCUnTxt As Integer = 80
        Dim WCFacTxt As Integer = 62
        Dim LCFacTxt As Integer = 89
        Dim LCdtxt As Integer = 155 + Wmid
        ' At a page width of 800, Wlarge is 150, so the Kfav unit box is 306 wide.
        Dim WKfavUnBox As Integer = WKfavUnBoxMin + Wlarge

        ' BOX SIZING 
        ' Set height and width of the unit boxes based on the available width
        KfavUnitBox.Height = 45
        KfavUnitBox.Width = WKfavUnBox
        ' Set width and position for units
        KfavUnit.Left = LKfavUnBox + W
        KfavUnit.Width = 70 + Wmid
        ' At width 800 this puts the concentration box at 318, just right of the Kfav box, which
        ' ends at 306, leaving a 12 pixel gap.
        ConcUnitBox.Left = WCUnBoxMin + Wlarge
        ConcUnitBox.Height = KfavUnitBox.Height
        ConcUnitBox.Width = WCUnBoxPref + Wlarge
        ConcUnit.Left = WKfavUnTxt + W
        ConcUnit.Width = 78 + Wmid
        KfavBox.Top = 48
        ' The Kfav and concentration boxes fill the page from top 48 down to one pixel above its
        ' bottom edge.
        KfavBox.Height = KfavConcPage.Height - KfavBox.Top - 1
        KfavBox.Width = KfavUnitBox.Width
        ConcBox.Top = KfavBox.Top
        ConcBox.Height = KfavBox.Height
        ConcBox.Left = ConcUnitBox.Left
        ConcBox.Width = ConcUnitBox.Width

        ' Component Stuff

        Dim RowGap, NextControlTop As Integer
        Dim PixelsAvailableForControls As Integer = KfavConcPage.Height - KfavBox.Top - CompNameLbl2.Height
        ' The spare height is shared into MaxNumComp+2 gaps, and the / result is rounded into the
        ' Integer. For example, 300 pixels, 5 components and rows 20 high give (300-100-12)/7 =
        ' 26.86, which is stored as 27.
        RowGap = (PixelsAvailableForControls - MaxNumComp * CompName2(1).Height - 12) / (MaxNumComp + 2)
        ' The gap is capped at one row height, so rows do not spread apart on tall pages.
        If RowGap > CompName2(1).Height Then RowGap = CompName2(1).Height
        CompNameLbl2.Top = 10 + RowGap
        NextControlTop = CompNameLbl2.Top + CompNameLbl2.Height + RowGap
        ' All MaxNumComp rows are placed, whatever number of components is in use, and the control
        ' arrays are used from index 1.
        For I = 1 To MaxNumComp
            ' The row labels sit 3 pixels lower than the text boxes on the same row.
            CompLbl2(I).Top = NextControlTop + 3
            CompName2(I).Top = NextControlTop
            CompName2(I).Width = WKfavFacTxt + W
            KfavTxt(I).Top = NextControlTop
            KfavTxt(I).Left = LKfavFacTxt + Wmid
            KfavTxt(I).Width = WkfavTxt + W
            CompLbl3(I).Top = NextControlTop + 3
            ConcF(I).Top = NextControlTop
            ConcF(I).Width = WCFacTxt + W
            ConcD(I).Top = NextControlTop
            ConcD(I).Left = LCFacTxt + Wmid
            ConcD(I).Width = WCFacTxt + W
            Conc0(I).Top = NextControlTop
            Conc0(I).Left = LCdtxt + Wmid
            Conc0(I).Width = WCFacTxt + W
            NextControlTop = NextControlTop + CompName2(I).Height + RowGap
        Next
        ' The 2.5 factor makes a fraction, so CInt rounds it; at W=50 the label sits 80+125 = 205
        ' pixels right of CompNameLbl2.
        KfavLbl.Left = CInt(CompNameLbl2.Left + WCUnTxt + W * 2.5)
        KfavLbl.Top = CompNameLbl2.Top
        ' Each column header is centred over the first row's box, using integer halving of the
        ' width difference.
        ConcFLbl.Left = ConcF(1).Left + (ConcF(1).Width - ConcFLbl.Width) \ 2
        ConcFLbl.Top = CompNameLbl2.Top
        ConcDLbl.Left = ConcD(1).Left + (ConcD(1).Width - ConcDLbl.Width) \ 2
        ConcDLbl.Top = CompNameLbl2.Top
        Conc0Lbl.Left = Conc0(1).Left + (Conc0(1).Width - Conc0Lbl.Width) \ 2
        Conc0Lbl.Top = CompNameLbl2.Top
        KfavConcPage.ResumeLayout()
    End Sub

    Private Sub KfavUnit_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles KfavUnit.SelectedIndexChanged
        Dim Fac As Decimal, I As Integer
        KfavUnitLbl.Rtf = rtfKfavUnitLbl
        ' Without Shift the numbers are kept and simply read in the new unit, so only the stored
        ' unit name changes.
        If (sender.ModifierKeys And System.Windows.Forms.Keys.Shift) <> System.Windows.Forms.Keys.Shift Then
            aKfavUnit = KfavUnit.Text
            DataModified(True)
            Return
        End If
        ' Fac is old-unit factor over new-unit factor, so it must be taken before aKfavUnit is
        ' overwritten; factors of 2 and 0.5 give Fac = 4.
        Fac = ComSub.ConversionFactor("Kfav", aKfavUnit) / ComSub.ConversionFactor("Kfav", KfavUnit.Text)
        ' Only the first NumComp rows are converted; unused rows keep their text.
        For I = 1 To CInt(NumComp.Value)
            KfavTxt(I).Text = ComSub.RoundF8(CDec(KfavTxt(I).Text * Fac))
            ' Each converted box and its rounded text are handed to ChangeVar, as a typed value
            ' would be.
            ChangeVar(KfavTxt(I), KfavTxt(I).Text)
        Next
        aKfavUnit = KfavUnit.Text
        DataModified(True)

    End Sub

    Private Sub ConcUnit_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConcUnit.SelectedIndexChanged
        Dim Fac As Decimal, I As Integer
        Dim SplitArray() As String = Split(ConcUnit.Text, "/")  ' The old ConcUnit is in CUnit field 
        ' Checks the last character of the text before the first "/", so a numerator such as "g"
        ' or "kg" selects "kg" and one such as "mol" selects "mol". AUnit is set whether or not
        ' Shift is held.
        If Mid(SplitArray(0), SplitArray(0).Length, 1) = "g" Then
            AUnit = "kg"
        Else
            AUnit = "mol"
        End If

        ' Holding Shift converts feed, desorbent and initial concentrations; otherwise only the
        ' unit is relabelled.
        If (sender.ModifierKeys And System.Windows.Forms.Keys.Shift) <> System.Windows.Forms.Keys.Shift Then
            CUnit = ConcUnit.Text
            DataModified(True)
            Return
        End If
        ' Same ratio as for Kfav; CUnit still holds the previous unit at this point.
        Fac = ComSub.ConversionFactor("conc", CUnit) / ComSub.ConversionFactor("conc", ConcUnit.Text)
        For I = 1 To CInt(NumComp.Value)
            ConcF(I).Text = ComSub.RoundF8(CDec(ConcF(I).Text * Fac))
            ChangeVar(ConcF(I), ConcF(I).Text)
            ConcD(I).Text = ComSub.RoundF8(CDec(ConcD(I).Text * Fac))
            ChangeVar(ConcD(I), ConcD(I).Text)
            Conc0(I).Text = ComSub.RoundF8(CDec(Conc0(I).Text * Fac))
            ChangeVar(Conc0(I), Conc0(I).Text)
        Next
        CUnit = ConcUnit.Text
        DataModified(True)

    End Sub


    Private Sub ApparatusPage_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles ApparatusPage.Layout
        ' called when form is resized
        ' main things it determines are the height of the control window and the positions and widths of the items in the ZoneBox group box.
        If WindowState = System.Windows.Forms.FormWindowState.Minimized Then Return
        Dim ControlHeight As Integer
        Dim Ratio As Single
        Dim ControlPage1Height As Integer
        ' Heights scale from a design height of 199. A page 398 high gives Ratio 2, box heights of
        ' 76, the column box at 88 and the zone box at 320.
        Ratio = ApparatusPage.Height / 199
        ' ratio to reduce the height from the design height : same as height ratio.
        FlowRatePanel.Hide()
        ControlPage1Height = CInt(38 * Ratio)
        Dim AdsDesBoxTop As Integer = 4
        Dim ColumnBoxTop As Integer = CInt(44 * Ratio)
        Dim ZoneBoxTop As Integer = CInt(160 * Ratio)
        ' Controls and labels are centred vertically within a box of ControlPage1Height, offset 4
        ' pixels down.
        Dim LabelToControlTop As Integer = 4 + (ControlPage1Height - Diam.Height) \ 2
        Dim LabelTop As Integer = 4 + (ControlPage1Height - DiamLbl.Height) \ 2
        AdsDesBox.Top = AdsDesBoxTop
        AdsDesBox.Height = ControlPage1Height
        AdsDesBox.Width = ApparatusPage.Width - 8
        AdsNameLbl.Top = LabelTop
        AdsName.Top = LabelToControlTop
        DesNameLbl.Top = LabelTop
        ' The desorbent label starts 8 pixels past the middle of the box, and the adsorbent name
        ' stretches to 8 pixels short of it.
        DesNameLbl.Left = AdsDesBox.Width \ 2 + 8
        AdsName.Width = DesNameLbl.Left - AdsName.Left - 8
        DesName.Top = LabelToControlTop
        DesName.Left = DesNameLbl.Left + DesNameLbl.Width
        DesName.Width = AdsDesBox.Width - DesName.Left - 8
        ColumnBox.Top = ColumnBoxTop
        ColumnBox.Height = ControlPage1Height
        ColumnBox.Width = ApparatusPage.Width - 8

        DiamLbl.Top = LabelTop
        Diam.Top = LabelToControlTop
        DiamUnit.Top = LabelToControlTop
        LengLbl.Top = LabelTop
        Leng.Top = LabelToControlTop
        LengUnit.Top = LabelToControlTop
        PoroLbl.Top = LabelTop
        Poro.Top = LabelToControlTop
        ' Column Stuff
        Dim W2 As Integer = (ApparatusPage.Width - 400) \ 5 ' W2 spacing of 5 evenly spaced stuff
        Diam.Width = 44 + W2
        DiamUnit.Left = Diam.Left + Diam.Width + 4
        ' At width 800, W2 is 80, so each box is 124 wide and the length label starts at 316.
        LengLbl.Left = 156 + W2 * 2
        Leng.Left = LengLbl.Left + 40
        Leng.Width = 44 + W2
        LengUnit.Left = Leng.Left + Leng.Width + 4
        PoroLbl.Left = 292 + W2 * 4
        Poro.Left = PoroLbl.Left + 48
        Poro.Width = 44 + W2
        'ZoneBox is now used for equilibrium data 
        ZoneBox.Top = ZoneBoxTop
        ZoneBox.Height = ControlPage1Height
        ZoneBox.Width = ApparatusPage.Width - 8
        ' W2 is reused as a seventh of the spare width for the four zone controls, which is 57 at
        ' width 800.
        W2 = (ApparatusPage.Width - 400) \ 7
        nILbl.Top = LabelTop
        nI.Top = LabelToControlTop
        nI.Width = 40 + W2
        nIILbl.Top = LabelTop
        nIILbl.Left = 112 + W2 * 2
        nII.Top = LabelToControlTop
        nII.Left = 134 + W2 * 2
        nII.Width = 40 + W2
        nIIILbl.Top = LabelTop
        nIIILbl.Left = 188 + W2 * 4
        nIII.Top = LabelToControlTop
        nIII.Left = 211 + W2 * 4
        nIII.Width = 40 + W2
        nIVLbl.Top = LabelTop
        nIVLbl.Left = 267 + W2 * 6
        nIV.Top = LabelToControlTop
        nIV.Left = 288 + W2 * 6
        nIV.Width = 40 + W2
        nUnitLbl.Top = LabelTop
        ' The unit label is pinned 56 pixels from the zone box's right edge, whatever the width.
        nUnitLbl.Left = ZoneBox.Width - 56
        ApparatusPanel.SuspendLayout()
        ControlHeight = CInt(Ratio * 4)
        ' The panel fills the space between the column box and the zone box, with a ControlHeight
        ' margin on each side. At Ratio 2 it starts 172 below the page top and is 320-172-8 = 140
        ' high.
        ApparatusPanel.Top = ApparatusPage.Top + ColumnBoxTop + ControlPage1Height + ControlHeight
        ApparatusPanel.Width = ApparatusPage.Width - 4
        ApparatusPanel.Height = ApparatusPage.Top + ZoneBoxTop - ApparatusPanel.Top - ControlHeight
        ApparatusPanel.ResumeLayout()
        ApparatusPanel.Refresh()
        ApparatusPanel.Show()
    End Sub

    Private Sub n_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nI.Leave, nI.ValueChanged, nII.Leave, nII.ValueChanged, nIII.Leave, nIII.ValueChanged, nIV.Leave, nIV.ValueChanged
        Dim Index As Integer
        ' The four controls map in reverse order, so nIV fills n(1) and nI fills n(4).
        Select Case sender.name
            Case "nIV"
                Index = 1
            Case "nIII"
                Index = 2
            Case "nII"
                Index = 3
            Case "nI"
                Index = 4
        End Select
        ' Leave is handled too, so the comparison stops a focus change with no new value from
        ' marking the data modified.
        If n(Index) <> sender.Value Then
            n(Index) = CInt(sender.Value)
            DataModified(True)
            ' ApparatusPanel is repainted only when a stored count actually changed.
            ApparatusPanel.Refresh()
        End If
    End Sub

    Private Sub AdsName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AdsName.TextChanged
        DataModified(True)
    End Sub

    Private Sub Diam_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Diam.KeyPress
        ' Enter commits the value at once, and Handled keeps the key from being processed further.
        If e.KeyChar = Chr(13) Then
            ChangeDiam(Diam.Text)
            e.Handled = True
        End If
    End Sub

    Private Sub Diam_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Diam.Leave
        ' Enter followed by leaving the box calls ChangeDiam twice with the same text.
        ChangeDiam(Diam.Text)
    End Sub

    Private Sub ChangeDiam(ByVal NewText As String)
        ' S is the circular area pi*D*D/4, so a diameter of 2 gives about 3.1416; S and velocity2Q
        ' are updated only for an accepted diameter.
        If SetPositiveValue(Diameter, Diam, NewText) > 0 Then
            S = CDec(Math.PI * Diameter * Diameter / 4)
            velocity2Q()
        End If
    End Sub

    Private Sub DiamUnit_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DiamUnit.SelectedIndexChanged
        If (sender.ModifierKeys And System.Windows.Forms.Keys.Shift) = System.Windows.Forms.Keys.Shift Then

            ' With Shift the diameter is rescaled from DUnit into the new unit, so the physical
            ' size stays the same.
            Dim NewValue As Decimal = ComSub.ConversionFactor("length", DUnit) / ComSub.ConversionFactor("length", DiamUnit.Text) * Diameter
            If SetPositiveValue(Diameter, Diam, CStr(NewValue)) > 0 Then
                S = CDec(Math.PI * Diameter * Diameter / 4)
                DUnit = DiamUnit.Text
            Else
                ' If the rescaled value is refused, the list goes back to the previous unit, which
                ' leaves Diameter and DUnit unchanged.
                DiamUnit.Text = DUnit
            End If
        Else
            ' Without Shift the number is kept and read in the new unit before velocity2Q runs.
            DUnit = DiamUnit.Text
            velocity2Q()
            DataModified(True)
        End If


    End Sub

    Private Sub Leng_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Leng.KeyPress
        If e.KeyChar = Chr(13) Then
            ChangeLeng(Leng.Text)
            e.Handled = True
        End If
    End Sub

    Private Sub Leng_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Leng.Leave
        ChangeLeng(Leng.Text)
    End Sub

    Private Sub ChangeLeng(ByVal NewText As String)
        ' TShift is recalculated only when the new length is accepted.
        If SetPositiveValue(Length, Leng, NewText) > 0 Then TShift = CalcTshift()   ' change Tshift as length changes
    End Sub

    Private Sub LengUnit_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LengUnit.SelectedIndexChanged
        If (sender.ModifierKeys And System.Windows.Forms.Keys.Shift) = System.Windows.Forms.Keys.Shift Then

            ' Same rescaling as for the diameter, from LUnit into the newly chosen unit.
            Dim NewValue As Decimal = ComSub.ConversionFactor("length", LUnit) / ComSub.ConversionFactor("length", LengUnit.Text) * Length
            If SetPositiveValue(Length, Leng, CStr(NewValue)) > 0 Then
                LUnit = LengUnit.Text
            Else
                LengUnit.Text = LUnit
            End If
        Else
            LUnit = LengUnit.Text
            ' The number is kept in the new unit, so the shift time is recalculated from it.
            TShift = CalcTshift()
            DataModified(True)
        End If

    End Sub

    Private Sub Poro_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Poro.KeyPress
        If e.KeyChar = Chr(13) Then
            ' sender is the Poro box, so this reads the same text as the Leave handler.
            ChangePoro(sender.Text)
            e.Handled = True
        End If
    End Sub

    Private Sub Poro_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Poro.Leave
        ChangePoro(sender.Text)
    End Sub

    Private Sub ChangePoro(ByVal NewText As String)
        ' velocity2Q runs only when the porosity check returns above zero.
        If SetPositiveLessThanUnityValue(Porosity, Poro, NewText) > 0 Then velocity2Q()
    End Sub

    Private Sub SmbTmbPage_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles SmbPage.Layout, TmbPage.Layout
        ' Not called when restoring mdi child windows to the same size when another child is maximized 
        ' called three times when the maximized window is restored 
        If WindowState = System.Windows.Forms.FormWindowState.Minimized Then Return
        FlowRatePanel.SuspendLayout()
        ' The SMB and TMB pages share one flow-rate panel, which is sized to whichever page raised
        ' the layout and then shown.
        FlowRatePanel.Width = sender.Width
        FlowRatePanel.Height = sender.Height
        FlowRatePanel.ResumeLayout()
        FlowRatePanel.Refresh()
        FlowRatePanel.Show()
    End Sub


End Class

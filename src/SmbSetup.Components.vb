' Keeps the per-component rows of the setup form consistent with the chosen component count and
' each component's isotherm. Each row's controls carry a Tag holding the row index, which handlers
' use to reach the matching entries in control arrays such as IsothermCmb, Para2 and CompName2.
' SetIsothermList rebuilds every isotherm combo from Isotherms, and selecting an item runs
' Isotherm_SelectedIndexChanged, which chains into SetParaAndUnit and Para_Enter. Every user edit
' handled here ends by calling DataModified(True).
Option Explicit On

Partial Public Class SmbSetup
    Inherits System.Windows.Forms.Form


    Private Sub NumComp_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumComp.ValueChanged, NumComp.Leave
        Dim i As Integer
        Dim j As Integer

        ' While DoNotHandleEvents is set, no row changes state and DataModified is not called.
        If DoNotHandleEvents Then
            Exit Sub
        End If

        ' Rows 1 to NumComp are enabled and rows above it grayed, so with NumComp = 3 and
        ' MaxNumComp = 6, rows 1-3 become active and rows 4-6 are disabled.
        For i = 1 To MaxNumComp
            If i <= NumComp.Value Then
                CompLbl(i).enabled = True
                CompLbl(i).ForeColor = Color.Black
                CompName(i).Enabled = True
                IsothermCmb(i).Enabled = True
                Para1(i).Enabled = True
                Para1Unit(i).Enabled = True
                ' Para2 and Para2Unit are not enabled here because SetParaAndUnit decides that
                ' from the isotherm, leaving them disabled for Henry.
                Call SetParaAndUnit(i)
                CompLbl2(i).ForeColor = Color.Black
                CompName2(i).ForeColor = Color.Black
                CompName2(i).backColor = Color.FromArgb(224, 224, 224)
                KfavTxt(i).Enabled = True
                CompLbl3(i).ForeColor = Color.Black
                ConcF(i).Enabled = True
                Conc0(i).Enabled = True
                ConcD(i).Enabled = True
                CompLbl4(i).ForeColor = Color.Black
                CompName4(i).ForeColor = Color.Black
                CompName4(i).backColor = Color.FromArgb(224, 224, 224)
                Parameter(i).ForeColor = Color.Black
                Parameter(i).backColor = Color.FromArgb(224, 224, 224)
                ' AlphaBetaLbl is indexed by zone first and component second, so each component's
                ' column is shaded across zones 1 to nZone.
                For j = 1 To nZone
                    AlphaBetaLbl(j, i).BackColor = Color.FromArgb(224, 224, 224)
                Next j
            Else
                CompLbl(i).enabled = False
                CompLbl(i).ForeColor = Color.Gray
                CompName(i).Enabled = False
                IsothermCmb(i).Enabled = False
                Para1(i).Enabled = False
                Para1Unit(i).Enabled = False
                Para2(i).Enabled = False
                Para2Unit(i).Enabled = False
                CompLbl2(i).ForeColor = Color.Gray
                CompName2(i).ForeColor = Color.Gray
                CompName2(i).BackColor = SystemColors.Control
                KfavTxt(i).Enabled = False
                CompLbl3(i).ForeColor = Color.Gray
                ConcF(i).Enabled = False
                Conc0(i).Enabled = False
                ConcD(i).Enabled = False
                CompLbl4(i).ForeColor = Color.Gray
                CompName4(i).ForeColor = Color.Gray
                CompName4(i).BackColor = SystemColors.Control
                Parameter(i).ForeColor = Color.Gray
                Parameter(i).BackColor = SystemColors.Control
                For j = 1 To nZone
                    AlphaBetaLbl(j, i).BackColor = SystemColors.Control
                Next j
            End If
        Next i
        Call DataModified(True)
    End Sub

    Private Sub Para_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CompNameA.Enter, CompNameB.Enter, CompNameC.Enter, CompNameD.Enter, CompNameE.Enter, CompNameF.Enter, Para1A.Enter, Para1B.Enter, Para1C.Enter, Para1D.Enter, Para1E.Enter, Para1F.Enter, Para2A.Enter, Para2B.Enter, Para2C.Enter, Para2D.Enter, Para2E.Enter, Para2F.Enter, IsothermA.Enter, IsothermB.Enter, IsothermC.Enter, IsothermD.Enter, IsothermE.Enter, IsothermF.Enter
        ' The sender's Tag selects the row, so the equation panel always shows the isotherm of the
        ' row being entered. An isotherm name not listed below leaves the previous equation in
        ' place.
        Me.IsothermBox.Text = CStr(IsothermCmb(sender.Tag).Text)
        Select Case Me.IsothermBox.Text
            Case "Henry"
                Me.IsothermEq.Rtf = rtfHenryEq
            Case "Freundlich"
                Me.IsothermEq.Rtf = rtfFreundlichEq
            Case "Langmuir(indep.)"
                Me.IsothermEq.Rtf = rtfLangmuir_i_Eq
            Case "Langmuir"
                Me.IsothermEq.Rtf = rtfLangmuirEq
            Case "Langmuir[1]"
                Me.IsothermEq.Rtf = rtfLangmuir1Eq
            Case "Langmuir[2]"
                Me.IsothermEq.Rtf = rtfLangmuir2Eq
        End Select
    End Sub

    Private Sub CompName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompNameA.TextChanged, CompNameB.TextChanged, CompNameC.TextChanged, CompNameD.TextChanged, CompNameE.TextChanged, CompNameF.TextChanged
        ' The name typed on the first tab is mirrored into the read-only name fields of the same
        ' row on the other tabs.
        Me.CompName2(sender.tag).Text = sender.text
        Me.CompName4(sender.tag).Text = sender.text
        Call DataModified(True)
    End Sub

    Private Sub Isotherm_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IsothermA.SelectedIndexChanged, IsothermB.SelectedIndexChanged, IsothermC.SelectedIndexChanged, IsothermD.SelectedIndexChanged, IsothermE.SelectedIndexChanged, IsothermF.SelectedIndexChanged
        ' Units and Para2 state are updated before Para_Enter refreshes the equation panel. The
        ' combo is passed as the sender, and its Tag selects the row.
        Call SetParaAndUnit(CType(sender.tag, Integer))
        Call Para_Enter(sender, e)
        Call DataModified(True)
    End Sub


    ''' <summary>
    ''' Sets the unit texts for row i and decides whether Para2 is editable. An isotherm name not
    ''' handled below leaves the row's units and enabled state unchanged.
    ''' </summary>
    Private Sub SetParaAndUnit(ByVal i As Integer)
        Select Case IsothermCmb(i).Text
            Case "Henry"
                Para1Unit(i).Rtf = Me.rtfHenryPara1Unit
                ' A nonzero Para2 is saved before Henry forces it to "0", so switching back
                ' restores it. For example, with Para2 = "0.8", choosing Henry stores "0.8" in
                ' Para2NonZero(i) and shows "0", and choosing Freundlich afterwards puts "0.8"
                ' back.
                If Val(Para2(i).text) <> 0 Then
                    Para2NonZero(i) = Para2(i).Text
                End If
                Para2Unit(i).Rtf = Me.rtfHenryPara2Unit
                Para2(i).Text = "0"
                ' Every programmatic change of Para2 text is passed on to ChangeVar together with
                ' the control.
                Call ChangeVar(Para2(i), Para2(i).Text)
                Para2(i).Enabled = False
                Para2Unit(i).Enabled = False
            Case "Freundlich"
                ' The Freundlich Para1 unit is built around AUnit, so the displayed unit follows
                ' the current AUnit value.
                Para1Unit(i).Rtf = Me.rtfFreundlichPara1UnitA & AUnit & Me.rtfFreundlichPara1unitB
                Para2Unit(i).Rtf = Me.rtfFreundlichPara2Unit
                ' The stored value is restored only when Para2 is currently zero, empty or not
                ' numeric, so a nonzero value the user entered is kept.
                If Val(Para2(i).Text) = 0 Then
                    Para2(i).Text = Para2NonZero(i)
                    Call ChangeVar(Para2(i), Para2(i).Text)
                End If
                Para2(i).Enabled = True
                Para2Unit(i).Enabled = True
            ' All four Langmuir variants share the same units and the same restore rule as
            ' Freundlich. Here AUnit is embedded in the Para2 unit instead.
            Case "Langmuir(indep.)", "Langmuir", "Langmuir[1]", "Langmuir[2]"
                Para1Unit(i).Rtf = Me.rtfLangmuirPara1Unit
                Para2Unit(i).Rtf = Me.rtfLangmuirPara2UnitA & AUnit & Me.rtfLangmuirPara2UnitB
                If Val(Para2(i).Text) = 0 Then
                    Para2(i).Text = Para2NonZero(i)
                    Call ChangeVar(Para2(i), Para2(i).Text)
                End If
                Para2(i).Enabled = True
                Para2Unit(i).Enabled = True
        End Select
    End Sub

    Private Sub SetIsothermList()
        Dim i As Integer
        Dim j As Integer
        Dim HasHenry As Boolean
        Dim HasFreundlich As Boolean
        Dim HasLangmuir As Boolean
        Dim LSecPart As String
        Dim LFirstPart As String

        ' The first pass only records which isotherm families occur in Isotherms. Their symbols
        ' are later written in the fixed order Henry, Langmuir, Freundlich, whatever order
        ' Isotherms has.
        For i = 0 To UBound(Isotherms)
            Select Case Isotherms(i)
                Case "Henry"
                    HasHenry = True
                Case "Freundlich"
                    HasFreundlich = True
                Case "Langmuir", "Langmuir(indep.)", "Langmuir[1]", "Langmuir[2]"
                    HasLangmuir = True
            End Select
        Next i

        LFirstPart = ""
        LSecPart = ""
        ' The parameter symbols differ depending on whether SolidPhaseVar equals "Cs", but both
        ' branches follow the same structure.
        If StrComp(SolidPhaseVar, "Cs") = 0 Then
            If HasHenry Then
                LFirstPart &= "\i K\dn6 i\i0\up0 "
                ' The widths only ever grow through Math.Max and are not reset here. With Henry
                ' and Langmuir present, widPara2Unit becomes at least Max(15, 33) = 33.
                widPara1Unit = Math.Max(widPara1Unit, 15)
                widPara2Unit = Math.Max(widPara2Unit, 15)
            End If
            If HasLangmuir Then
                ' The separator " , " is added only when an earlier symbol already exists. The
                ' Langmuir text in LSecPart needs no check because Henry adds nothing to LSecPart.
                If StrComp(LFirstPart, "") <> 0 Then LFirstPart &= " , "
                LFirstPart &= "\i\f1 r\f0\i0\dn6\fs16 p" & _qmi & _ai & "\i0\up0 "
                LSecPart &= "\i a\dn6 i\i0\up0 "
                widPara1Unit = Math.Max(widPara1Unit, 15)
                widPara2Unit = Math.Max(widPara2Unit, 33)
            End If
            If HasFreundlich Then
                If StrComp(LFirstPart, "") <> 0 Then LFirstPart &= " , "
                LFirstPart &= "\i\f1 r\f0\i0\dn6\fs16 p\i\up0 k\dn6 i\i0\up0 "
                If StrComp(LSecPart, "") <> 0 Then LSecPart &= " , "
                LSecPart &= "\i n\i0\dn6\i i\i0\up0 "
                widPara1Unit = Math.Max(widPara1Unit, 77)
                widPara2Unit = Math.Max(widPara2Unit, 15)
            End If
        Else
            If HasHenry Then
                LFirstPart &= "\i H\dn6 i\i0\up0 "
                widPara1Unit = Math.Max(widPara1Unit, 36)
                widPara2Unit = Math.Max(widPara2Unit, 15)
            End If
            If HasLangmuir Then
                If StrComp(LFirstPart, "") <> 0 Then LFirstPart &= " , "
                LFirstPart &= _qmi & _ai & "\i0\up0 "
                LSecPart &= "\i a\dn6 i\i0\up0 "
                widPara1Unit = Math.Max(widPara1Unit, 38)
                widPara2Unit = Math.Max(widPara2Unit, 33)
            End If
            If HasFreundlich Then
                If StrComp(LFirstPart, "") <> 0 Then LFirstPart &= " , "
                LFirstPart &= "\i k\dn6 i\i0\up0 "
                If StrComp(LSecPart, "") <> 0 Then LSecPart &= " , "
                LSecPart &= "\i n\i0\dn6\i i\i0\up0 "
                widPara1Unit = Math.Max(widPara1Unit, 77)
                widPara2Unit = Math.Max(widPara2Unit, 15)
            End If
        End If
        LFirstPart = _Gothic_Symbol & "\fs18 " & LFirstPart & "\par}"
        Para1Lbl.Rtf = LFirstPart
        ' Para2Lbl gets a full header assembled from _pre, the font table and _view, while
        ' Para1Lbl depends on the _Gothic_Symbol prefix. Both end with \par} to close the text.
        LSecPart = _pre & "{\fonttbl" & _f0Gothic & "}" & _view & "\f0\fs18 " & LSecPart & "\par}"
        Para2Lbl.Rtf = LSecPart

        For i = 1 To MaxNumComp
            ' Empty entries in Isotherms are skipped, so a combo lists only the named isotherms.
            IsothermCmb(i).Items.Clear()
            For j = 0 To Isotherms.Length - 1
                If Isotherms(j) <> "" Then
                    IsothermCmb(i).Items.Add(Isotherms(j))
                End If
            Next j
            ' Setting SelectedIndex after Clear changes the index and raises SelectedIndexChanged.
            ' That event resets each row's units and Para2 through Isotherm_SelectedIndexChanged
            ' and also calls DataModified(True).
            IsothermCmb(i).SelectedIndex = 0
            Para1Unit(i).Width = widPara1Unit
            Para2Unit(i).Width = widPara2Unit
        Next i
    End Sub


End Class

' Holds the setup form's wiring and its public interface: MyInitialize gathers each group of six
' per-component controls into a collection, and the properties then configure the form and read
' values back from those collections. MyInitialize has to run first, since MaxNumComponents and
' every per-component getter index the collections it fills. The DirName and FileName setters
' refresh the shown data path, and the SupportedIsotherms and SolidPhaseVariable setters rebuild
' the isotherm list through SetIsothermList. The numeric getters pass a control's current text to
' ChangeVar, then read a backing array, scaling the result by ConversionFactor where a unit
' applies.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Security.Permissions
Imports System.Drawing.Printing
Imports Microsoft.Win32

Partial Public Class SmbSetup
    Inherits System.Windows.Forms.Form
    Sub MyInitialize()
        ' The flag is raised only while InitializeComponent runs, so code that checks it can tell
        ' designer setup apart from user edits; Modified is then cleared so that setup does not
        ' count as a change.
        DoNotHandleEvents = True
        Call InitializeComponent()
        DoNotHandleEvents = False
        Modified = False

        ' In each group the Tag equals the control's position, A = 1 through F = 6, so ParameterC
        ' gets Tag 3; this matches the 1 to 6 indices that MaxNumComponents uses on these
        ' collections.
        Dim tagNo As Integer = 1
        ' Declared as Object, so ctrl.Tag is resolved late-bound, which depends on Option Strict
        ' Off.
        Dim ctrl As Object
        For Each ctrl In New Object() {CompLblA, CompLblB, CompLblC, CompLblD, CompLblE, CompLblF}
            CompLbl.Add(ctrl)
            ctrl.Tag = tagNo
            tagNo = tagNo + 1
        Next
        tagNo = 1
        For Each ctrl In New Object() {CompNameA, CompNameB, CompNameC, CompNameD, CompNameE, CompNameF}
            CompName.Add(ctrl)
            ctrl.Tag = tagNo
            tagNo = tagNo + 1
        Next
        tagNo = 1
        For Each ctrl In New Object() {IsothermA, IsothermB, IsothermC, IsothermD, IsothermE, IsothermF}
            IsothermCmb.Add(ctrl)
            ctrl.Tag = tagNo
            tagNo = tagNo + 1
        Next
        tagNo = 1
        For Each ctrl In New Object() {Para1A, Para1B, Para1C, Para1D, Para1E, Para1F}
            Para1.Add(ctrl)
            ctrl.Tag = tagNo
            tagNo = tagNo + 1
        Next
        ' The unit controls are collected but get no Tag, unlike the other groups.
        For Each ctrl In New Object() {Para1UnitA, Para1UnitB, Para1UnitC, Para1UnitD, Para1UnitE, Para1UnitF}
            Para1Unit.Add(ctrl)
        Next
        tagNo = 1
        For Each ctrl In New Object() {Para2A, Para2B, Para2C, Para2D, Para2E, Para2F}
            Para2.Add(ctrl)
            ctrl.Tag = tagNo
            tagNo = tagNo + 1
        Next
        For Each ctrl In New Object() {Para2UnitA, Para2UnitB, Para2UnitC, Para2UnitD, Para2UnitE, Para2UnitF}
            Para2Unit.Add(ctrl)
        Next
        tagNo = 1
        For Each ctrl In New Object() {CompLbl2A, CompLbl2B, CompLbl2C, CompLbl2D, CompLbl2E, CompLbl2F}
            CompLbl2.Add(ctrl)
            ctrl.Tag = tagNo
            tagNo = tagNo + 1
        Next
        tagNo = 1
        For Each ctrl In New Object() {CompName2A, CompName2B, CompName2C, CompName2D, CompName2E, CompName2F}
            CompName2.Add(ctrl)
            ctrl.Tag = tagNo
            tagNo = tagNo + 1
        Next
        tagNo = 1
        For Each ctrl In New Object() {KfavA, KfavB, KfavC, KfavD, KfavE, KfavF}
            KfavTxt.Add(ctrl)
            ctrl.Tag = tagNo
            tagNo = tagNo + 1
        Next
        tagNo = 1
        For Each ctrl In New Object() {CompLbl3A, CompLbl3B, CompLbl3C, CompLbl3D, CompLbl3E, CompLbl3F}
            CompLbl3.Add(ctrl)
            ctrl.Tag = tagNo
            tagNo = tagNo + 1
        Next
        tagNo = 1
        For Each ctrl In New Object() {ConcFA, ConcFB, ConcFC, ConcFD, ConcFE, ConcFF}
            ConcF.Add(ctrl)
            ctrl.Tag = tagNo
            tagNo = tagNo + 1
        Next
        tagNo = 1
        For Each ctrl In New Object() {Conc0A, Conc0B, Conc0C, Conc0D, Conc0E, Conc0F}
            Conc0.Add(ctrl)
            ctrl.Tag = tagNo
            tagNo = tagNo + 1
        Next
        tagNo = 1
        For Each ctrl In New Object() {ConcDA, ConcDB, ConcDC, ConcDD, ConcDE, ConcDF}
            ConcD.Add(ctrl)
            ctrl.Tag = tagNo
            tagNo = tagNo + 1
        Next
        tagNo = 1
        For Each ctrl In New Object() {CompLbl4A, CompLbl4B, CompLbl4C, CompLbl4D, CompLbl4E, CompLbl4F}
            CompLbl4.Add(ctrl)
            ctrl.Tag = tagNo
            tagNo = tagNo + 1
        Next
        tagNo = 1
        For Each ctrl In New Object() {CompName4A, CompName4B, CompName4C, CompName4D, CompName4E, CompName4F}
            CompName4.Add(ctrl)
            ctrl.Tag = tagNo
            tagNo = tagNo + 1
        Next
        tagNo = 1
        For Each ctrl In New Object() {ParameterA, ParameterB, ParameterC, ParameterD, ParameterE, ParameterF}
            Parameter.Add(ctrl)
            ctrl.Tag = tagNo
            tagNo = tagNo + 1
        Next

        ' Builds the label as RTF: an italic K followed by a lowered f, then an italic a followed
        ' by a lowered v; \dn6 drops text by three points, and the \fs2 runs act as very narrow
        ' spaces.
        KfavLbl.Rtf = _pre + "{\fonttbl" + _f0Gothic + "}" + _view _
                        + "\i\f0\fs18 K\i0\fs2  \fs16\dn6 f\up0\fs2  \fs18\i a\i0\fs2  \fs18\dn6 v " + _post
        ' Places the panels at fixed offsets inside their container at runtime, whatever position
        ' the designer gave them.
        FlowRatePanel.Left = 4
        FlowRatePanel.Top = 21
        ApparatusPanel.Left = 4
        KfavBox.Text = "Vol. mass &transfer coef."
    End Sub

    Public Property DirName() As String
        Get
            DirName = DataDirName
        End Get
        Set(ByVal value As String)
            DataDirName = value
            ' Each change to the directory redraws the displayed path, and the FileName setter
            ' does the same.
            Call DispDataPath()
        End Set
    End Property

    Public Property FileName() As String
        Get
            FileName = DataFileName
        End Get
        Set(ByVal value As String)
            DataFileName = value
            Call DispDataPath()
        End Set
    End Property


    Public Property SupportedIsotherms() As String
        Get
            ' Joins the Isotherms entries with "|" and stops at the first empty slot; for example,
            ' entries "X", "Y", "" give "X|Y", and an empty first slot gives "".
            Dim i As Integer
            Dim str As String
            str = ""
            For i = 0 To UBound(Isotherms)
                If Isotherms(i) = "" Then Exit For
                If i > 0 Then str = str & "|"
                str = str & Isotherms(i)
            Next
            SupportedIsotherms = str
        End Get
        Set(ByVal value As String)
            Dim i As Integer
            Dim str As String, k As Integer
            ' The added trailing "|" flushes the last token through the same branch as the others,
            ' so "X|Y" is handled as "X|Y|".
            value += "|"
            ' Clears every slot first, so names from an earlier value do not survive when the new
            ' list is shorter.
            For i = 0 To UBound(Isotherms)
                Isotherms(i) = ""
            Next

            str = ""
            k = 0
            For i = 1 To value.Length
                Dim s As String
                s = Mid(value, i, 1)
                If s = "|" Then
                    ' A token is kept only if it is non-empty, appears in IsothermTypes and is not
                    ' already stored; for example, "X||X|Z" with Z not a type stores just "X" in
                    ' slot 0.
                    If str <> "" Then
                        If Array.IndexOf(IsothermTypes, str) >= 0 Then
                            If Array.IndexOf(Isotherms, str) < 0 Then
                                Isotherms(k) = str
                                ' k counts accepted names, so they fill Isotherms from slot 0 with
                                ' no gaps; the getter relies on this when it stops at the first
                                ' empty slot.
                                k = k + 1
                            End If
                        End If
                        str = ""
                    End If
                Else
                    str = str & s
                End If
            Next
            ' Rebuilds the isotherm choices from the newly filtered Isotherms array.
            Call SetIsothermList()
        End Set
    End Property

    Public Property SolidPhaseVariable() As String
        Get
            SolidPhaseVariable = SolidPhaseVar
        End Get
        Set(ByVal value As String)
            ' Any value other than "Cs" or "q" is ignored, and the current variable and equation
            ' templates stay as they are.
            If value = "Cs" Or value = "q" Then
                SolidPhaseVar = value
                ' Swaps the whole set of RTF equation and unit templates as one unit so that every
                ' isotherm shows the same solid-phase variable.
                If SolidPhaseVar = "Cs" Then
                    rtfHenryEq = rtfHenryCsEq
                    rtfHenryPara1Unit = rtfHenryCsPara1Unit
                    rtfFreundlichEq = rtfFreundlichCsEq
                    rtfFreundlichPara1unitB = rtfFreundlichCsPara1UnitB
                    rtfLangmuir_i_Eq = rtfLangmuir_i_CsEq
                    rtfLangmuirEq = rtfLangmuirCsEq
                    rtfLangmuir1Eq = rtfLangmuir1CsEq
                    rtfLangmuir2Eq = rtfLangmuir2CsEq
                    rtfLangmuirPara1Unit = rtfLangmuirCsPara1Unit
                Else
                    rtfHenryEq = rtfHenryQEq
                    rtfHenryPara1Unit = rtfHenryQPara1Unit
                    rtfFreundlichEq = rtfFreundlichQEq
                    rtfFreundlichPara1unitB = rtfFreundlichQPara1UnitB
                    rtfLangmuir_i_Eq = rtfLangmuir_i_QEq
                    rtfLangmuirEq = rtfLangmuirQEq
                    rtfLangmuir1Eq = rtfLangmuir1QEq
                    rtfLangmuir2Eq = rtfLangmuir2QEq
                    rtfLangmuirPara1Unit = rtfLangmuirQPara1Unit
                End If
                ' The list is rebuilt after the swap so that it picks up the new templates.
                Call SetIsothermList()
            End If
        End Set
    End Property

    Public Property MaxNumComponents() As Integer
        Get
            MaxNumComponents = MaxNumComp
        End Get
        Set(ByVal value As Integer)
            ' Values above 6 are ignored because each control group holds six members; no lower
            ' bound is checked here.
            If value > 6 Then Exit Property
            MaxNumComp = value
            ' Caps NumComp so the user cannot choose more components than there are rows.
            NumComp.Maximum = value
            Dim i As Integer, k As Integer
            ' Rows up to the maximum are shown, and rows beyond it are disposed rather than
            ' hidden, which frees those controls.
            For i = 1 To 6
                If i <= MaxNumComp Then
                    CompLbl.Item(i).Show()
                    CompName.Item(i).Show()
                    IsothermCmb.Item(i).Show()
                    Para1.Item(i).Show()
                    Para1Unit.Item(i).Show()
                    Para2.Item(i).Show()
                    Para2Unit.Item(i).Show()
                    CompLbl2.Item(i).Show()
                    CompName2.Item(i).Show()
                    KfavTxt.Item(i).Show()
                    CompLbl3.Item(i).Show()
                    ConcF.Item(i).Show()
                    Conc0.Item(i).Show()
                    ConcD.Item(i).Show()
                    CompLbl4.Item(i).Show()
                    CompName4.Item(i).Show()
                    Parameter.Item(i).Show()
                Else
                    CompLbl.Item(i).Dispose()
                    CompName.Item(i).Dispose()
                    IsothermCmb.Item(i).Dispose()
                    Para1.Item(i).Dispose()
                    Para1Unit.Item(i).Dispose()
                    Para2.Item(i).Dispose()
                    Para2Unit.Item(i).Dispose()
                    CompLbl2.Item(i).Dispose()
                    CompName2.Item(i).Dispose()
                    KfavTxt.Item(i).Dispose()
                    CompLbl3.Item(i).Dispose()
                    ConcF.Item(i).Dispose()
                    Conc0.Item(i).Dispose()
                    ConcD.Item(i).Dispose()
                    CompLbl4.Item(i).Dispose()
                    CompName4.Item(i).Dispose()
                    Parameter.Item(i).Dispose()
                End If
            Next
            ' Both dimensions of AlphaBetaLbl start at 1 in use; row 0 and column 0 are never filled.
            ' Example: MaxNumComp = 3 gives indices (0..4, 0..3), with 4 × 3 labels created.
            ReDim AlphaBetaLbl(nZone, MaxNumComp)
            For i = 1 To MaxNumComp
                ' Creates one label per zone and component and adds it to DirectionPanel; only
                ' size, font, border and alignment are set here, so the Location stays at its
                ' default.
                For k = 1 To nZone
                    AlphaBetaLbl(k, i) = New Label
                    AlphaBetaLbl(k, i).Size = New System.Drawing.Size(66, 20)
                    AlphaBetaLbl(k, i).Font = New System.Drawing.Font("MS UI Gothic", 9, FontStyle.Regular)
                    AlphaBetaLbl(k, i).BorderStyle = BorderStyle.Fixed3D
                    AlphaBetaLbl(k, i).TextAlign = ContentAlignment.MiddleCenter
                    DirectionPanel.Controls.Add(AlphaBetaLbl(k, i))
                Next
            Next
        End Set
    End Property

    Public Property NumComponents() As Integer
        Get
            NumComponents = NumComp.Value
        End Get
        Set(ByVal value As Integer)
            ' A count outside 1 to MaxNumComp is ignored without any message.
            If value > 0 AndAlso value <= MaxNumComp Then
                NumComp.Value = value
            End If
        End Set
    End Property

    Public ReadOnly Property ComponentName(ByVal iCom As Integer) As String
        Get
            ' Valid indices run from 1 to the current NumComp.Value, so a row that exists but is
            ' beyond the chosen count also gets the fallback text.
            If iCom >= 1 AndAlso iCom <= NumComp.Value Then
                ComponentName = CompName(iCom).Text
            Else
                ComponentName = "Undefined component"
            End If
        End Get
    End Property

    Public ReadOnly Property Isotherm(ByVal iCom As Integer) As String
        Get
            If iCom >= 1 AndAlso iCom <= NumComp.Value Then
                Isotherm = IsothermCmb(iCom).Text
            Else
                Isotherm = "Undefined component"
            End If
        End Get
    End Property

    Public ReadOnly Property IsothermParameter1(ByVal iCom As Integer) As Double
        Get
            If iCom >= 1 AndAlso iCom <= NumComp.Value Then
                ' ChangeVar receives the box and its current text before Parameter1 is read, so
                ' the value returned follows the box's present contents; an index out of range
                ' returns 0.
                Call ChangeVar(Para1(iCom), Para1(iCom).text)
                IsothermParameter1 = Parameter1(iCom)
            Else
                IsothermParameter1 = 0
            End If
        End Get
    End Property

    Public ReadOnly Property IsothermParameter2(ByVal iCom As Integer) As Double
        Get
            If iCom >= 1 AndAlso iCom <= NumComp.Value Then
                ' Follows the same order as IsothermParameter1, but for the second parameter box
                ' and the Parameter2 array.
                Call ChangeVar(Para2(iCom), Para2(iCom).text)
                IsothermParameter2 = Parameter2(iCom)
            Else
                IsothermParameter2 = 0
            End If
        End Get
    End Property

    Public ReadOnly Property Kfav(ByVal iCom As Integer) As Double
        Get
            If iCom >= 1 AndAlso iCom <= NumComp.Value Then
                Call ChangeVar(KfavTxt(iCom), KfavTxt(iCom).text)
                ' The stored coefficient is multiplied by the factor for the selected unit; for
                ' example, a factor of 2 and a stored 0.5 give 1.
                Kfav = ConversionFactor("Kfav", aKfavUnit) * aKfav(iCom)
            Else
                Kfav = 0
            End If
        End Get
    End Property

    Public ReadOnly Property ConcFeed(ByVal iCom As Integer) As Double
        Get
            If iCom >= 1 AndAlso iCom <= NumComp.Value Then
                Call ChangeVar(ConcF(iCom), ConcF(iCom).text)
                ' Uses the shared concentration unit CUnit, so the feed and precharge values are
                ' scaled by the same factor.
                ConcFeed = ConversionFactor("conc", CUnit) * CF(iCom)
            Else
                ConcFeed = 0
            End If
        End Get
    End Property

    Public ReadOnly Property ConcPrecharge(ByVal iCom As Integer) As Double
        Get
            If iCom >= 1 AndAlso iCom <= NumComp.Value Then
                Call ChangeVar(Conc0(iCom), Conc0(iCom).text)
                ' Works like ConcFeed but reads the Conc0 boxes and the C0 array, and returns 0
                ' for an index out of range.
                ConcPrecharge = ConversionFactor("conc", CUnit) * C0(iCom)
            Else
                ConcPrecharge = 0
            End If
        End Get
    End Property

End Class

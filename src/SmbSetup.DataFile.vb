Imports System.IO     'Reference for Class:StreamReader, StreamWriter
Imports System.Math   'Reference for Functions:Exp,Cos,Sin

Partial Public Class SmbSetup
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

#End Region

    'Cyclic Process for Wsasd

    'parameters and variables in initial state(t =0, t = Infinity)
    '1. Component Concentrations
    Public ReadOnly Property ConcDesorbent(ByVal iCom As Integer) As Double
        Get
            ' Any index outside 1 to the current component count gives 0 rather than an error.
            ' ConcD(iCom) is passed its own text first, so a value the user typed is applied
            ' before CD is converted.
            If iCom >= 1 AndAlso iCom <= NumComp.Value Then
                ChangeVar(ConcD(iCom), ConcD(iCom).text)
                Return ConversionFactor("conc", CUnit) * CD(iCom)
            Else
                Return 0
            End If
        End Get
    End Property
    Public ReadOnly Property AdsorbentName() As String
        Get
            Return AdsName.Text
        End Get
    End Property
    Public ReadOnly Property DesorbentName() As String
        Get
            Return DesName.Text
        End Get
    End Property

    Public ReadOnly Property ColDiameter() As Decimal
        Get
            ' Diam.Text is passed through ChangeDiam before every read, so the result reflects
            ' unconfirmed edits. The length unit used here is DUnit, which NewData sets to "cm".
            ChangeDiam(Diam.Text)
            Return ConversionFactor("length", DUnit) * Diameter
        End Get
    End Property
    Public ReadOnly Property ColLength() As Decimal
        Get
            ChangeLeng(Leng.Text)
            Return ConversionFactor("length", LUnit) * Length
        End Get
    End Property
    Public ReadOnly Property BedPorosity() As Decimal      'nondimensional
        Get
            ChangePoro(Poro.Text)
            Return Porosity
        End Get
    End Property

    ''' <summary>
    ''' Valid zones run from 1 to nZone, and any other index returns -1 instead of raising an error.
    ''' Callers must check for -1.
    ''' </summary>
    Public ReadOnly Property ColsInZone(ByVal iZone As Integer) As Integer
        Get
            If (1 <= iZone AndAlso iZone <= nZone) Then
                Return n(iZone)
            Else
                Return -1
            End If
        End Get
    End Property
    Public ReadOnly Property ColsInZoneI() As Integer
        Get
            Return n(4)
        End Get
    End Property
    Public ReadOnly Property ColsInZoneII() As Integer
        Get
            Return n(3)
        End Get
    End Property
    Public ReadOnly Property ColsInZoneIII() As Integer
        Get
            Return n(2)
        End Get
    End Property
    Public ReadOnly Property ColsInZoneIV() As Integer
        Get
            Return n(1)
        End Get
    End Property

    Public ReadOnly Property FlowRate(ByVal iZone As Integer) As Decimal    'in the FUnit
        Get
            Return ConversionFactor("flowrate", QUnit) * Q(iZone)
        End Get
    End Property
    Public ReadOnly Property FlowRateI() As Decimal
        Get
            Return FlowRate(4)
        End Get
    End Property
    Public ReadOnly Property FlowRateII() As Decimal
        Get
            Return FlowRate(3)
        End Get
    End Property
    Public ReadOnly Property FlowRateIII() As Decimal
        Get
            Return FlowRate(2)
        End Get
    End Property
    Public ReadOnly Property FlowRateIV() As Decimal
        Get
            Return FlowRate(1)
        End Get
    End Property

    Public ReadOnly Property FluidRecycle() As Boolean
        Get
            Return Recycle.Checked
        End Get
    End Property

    ''' <summary>
    ''' With the NewData defaults of 52 and 44, recycling gives a desorbent rate of 52 - 44 = 8.
    ''' Without recycling, the whole Q(1) = 52 is counted as desorbent.
    ''' </summary>
    Public ReadOnly Property FlowRateDesorbent() As Decimal
        Get
            If Recycle.Checked Then
                Return ConversionFactor("flowrate", QUnit) * (Q(1) - Q(4))
            Else
                Return ConversionFactor("flowrate", QUnit) * Q(1)
            End If
        End Get
    End Property
    ''' <summary>
    ''' The extract rate is the drop between Q(1) and Q(2). With the defaults this is 52 - 46 = 6.
    ''' </summary>
    Public ReadOnly Property FlowRateExtract() As Decimal
        Get
            Return ConversionFactor("flowrate", QUnit) * (Q(1) - Q(2))
        End Get
    End Property
    ''' <summary>
    ''' The feed rate is the rise from Q(2) to Q(3). With the defaults this is 49 - 46 = 3.
    ''' </summary>
    Public ReadOnly Property FlowRateFeed() As Decimal
        Get
            Return ConversionFactor("flowrate", QUnit) * (Q(3) - Q(2))
        End Get
    End Property
    ''' <summary>
    ''' The raffinate rate is the drop from Q(3) to Q(4). With the defaults this is 49 - 44 = 5, so
    ''' desorbent plus feed (8 + 3) equals extract plus raffinate (6 + 5).
    ''' </summary>
    Public ReadOnly Property FlowRateRaffinate() As Decimal
        Get
            Return ConversionFactor("flowrate", QUnit) * (Q(3) - Q(4))
        End Get
    End Property
    Public ReadOnly Property FlowRateEffluent() As Decimal
        Get
            Return ConversionFactor("flowrate", QUnit) * Q(4)
        End Get
    End Property

    Public ReadOnly Property ShiftInterval() As Decimal    'in the TUnit
        Get
            'Return the switching interval, the required time for translocation
            '*   of one column seen from the inlet/outlet port.
            Return ConversionFactor("time", TUnit) * TShift
        End Get
    End Property

    ''' <summary>
    ''' As the default property, this lets a caller write form(iZone) to get the fluid velocity of a
    ''' zone in uUnit. It reads v, which Q2velocity fills.
    ''' </summary>
    Default Public ReadOnly Property TmbFluidVelocity(ByVal iZone As Integer) As Decimal
        Get
            Return ConversionFactor("velocity", uUnit) * v(iZone)
        End Get
    End Property
    Public ReadOnly Property TmbSolidVelocity() As Decimal
        Get
            Return ConversionFactor("velocity", uUnit) * vS
        End Get
    End Property

    ''' <summary>
    ''' Alpha and Beta are returned as stored, with no unit conversion, unlike the velocity and flow
    ''' properties.
    ''' </summary>
    Public ReadOnly Property TmbAlpha(ByVal iZone As Integer, ByVal iCom As Integer) As Decimal
        Get
            Return Alpha(iZone, iCom)
        End Get
    End Property
    Public ReadOnly Property TmbBeta(ByVal iZone As Integer, ByVal iCom As Integer) As Decimal
        Get
            Return Beta(iZone, iCom)
        End Get
    End Property

    Public ReadOnly Property MemoText() As String
        Get
            Return MemoBox.Text
        End Get
    End Property

    ''' <summary>
    ''' Modified is set through DataModified. NewData and LoadData both clear it when they finish.
    ''' </summary>
    Public ReadOnly Property DataChanged() As Boolean
        Get
            Return Modified
        End Get
    End Property

    Public ReadOnly Property Help() As String
        Get
            Return Name + vbNewLine + "(SmbSetup 1.09)" + vbNewLine + _
            "(C) 2005 Jun Tanaka"
        End Get
    End Property

    ''' <summary>
    ''' Resets every field to a fixed two-component default. When running as a standalone form with
    ''' unsaved changes, it first offers to save. The return value is never assigned.
    ''' </summary>
    Public Function NewData()
        Dim Com As Integer

        ' The save prompt appears only when the form has no MDI parent. The result of SaveDataAs
        ' is ignored, so a failed or canceled save still goes on to clear the data.
        If MdiParent Is Nothing AndAlso Modified Then
            If MsgBox("Save change?", MsgBoxStyle.YesNo Or _
                          MsgBoxStyle.Question, Text) = MsgBoxResult.Yes Then
                SaveDataAs()
            End If
        End If
        ' Clearing these two fields makes the next LoadData show the open dialog instead of
        ' reloading the previous file.
        DataDirName = ""
        DataFileName = ""

        MemoBox.Text = ""

        'Cyclic Process for Jalnovia
        'Time Unit
        TUnit = TimeUnit(DefaultTimeUnit)
        'Flowrate Unit
        QUnit = "cm3/min"
        'Fluid Velocity Unit
        uUnit = VelocityUnit(DefaultVelocityUnit)
        DUnit = "cm"
        'Componet Data
        NumComp.Maximum = MaxNumComp
        NumComp.Value = 2
        ' All MaxNumComp slots are filled, not just the two active ones. Raising NumComp later
        ' therefore exposes initialized rows.
        For Com = 1 To MaxNumComp
            'Component Name
            CompName(Com).Text = "Comp " & CStr(Com)
            'Saturation Constant
            If SolidPhaseVar = "Cs" Then
                ' Each later component gets a constant 0.1 lower (or 0.0001 for other solid-phase
                ' variables). For example, with MaxNumComp = 4, components 1 and 2 get (6 - 1 +
                ' 1)/10 = 0.6 and (6 - 2 + 1)/10 = 0.5.
                ChangeVar(Para1(Com), CStr((1.5 * MaxNumComp - Com + 1.0) / 10))
            Else
                ChangeVar(Para1(Com), CStr((1.5 * MaxNumComp - Com + 1.0) / 10000))
            End If
            'Variable Saturation Constant
            ChangeVar(Para2(Com), CStr(0))
            Para2NonZero(Com) = 0.001

            'Adsorption Equilibrium Constant
            ChangeVar(KfavTxt(Com), "1.0")
            'Charge Feed Concentration
            ChangeVar(ConcF(Com), "1.0")
            'Desorbent Concentration
            ChangeVar(ConcD(Com), "0")
            'Pre-charge Colon Concentration
            ChangeVar(Conc0(Com), "0")
        Next
        'Isotherm Model
        SetIsothermList()
        'Kfav Unit
        KfavUnit.Text = "min-1"
        'Concentration Unit
        ConcUnit.Text = "mol/m3"
        'Column Diameter
        ChangeDiam("2.0")
        DiamUnit.Text = "cm"
        'Column Length
        ChangeLeng("100")
        LengUnit.Text = "cm"
        'Switching Interval
        TShift = 5.0
        'Bed Porosity
        ChangePoro("0.46")
        'Fluid and Solid Flow Rate
        Q(1) = 52
        ' Together with Q(1) = 52, these defaults are in internal units. With QUnit "cm3/min",
        ' they give desorbent 8, extract 6, feed 3 and raffinate 5.
        Q(2) = 46
        Q(3) = 49
        Q(4) = 44
        ' Each zone starts with two columns.
        nI.Text = CStr(2)
        nII.Text = CStr(2)
        nIII.Text = CStr(2)
        nIV.Text = CStr(2)
        ' vS is computed before Q2velocity runs, so it is already set to match the new defaults
        ' when the zone velocities are derived.
        FUnit.Text = QUnit
        'Solids Superficial Velocity
        vS = CalcvS()
        'Fluid Velocity
        Q2velocity("TmbInt")

        MemoBox.Text = ""
        TabControl.SelectedIndex = 0
        ' The default state counts as unmodified, so closing right after NewData does not prompt.
        DataModified(False)
    End Function

    ''' <summary>
    ''' Reads a data file whose first line must match one of two headers. Each later line is a
    ''' key=value pair, optionally prefixed by a one-digit component number, until a "Memo:" line;
    ''' everything after it becomes the memo. Values carrying units are brought to internal units
    ''' while reading, then converted once into the last unit seen for each quantity.
    ''' </summary>
    Public Function LoadData() As String
        Dim PathName As String
        'Cyclic Process for Jalnovia
        Dim QConv As String
        Dim KfavConv, ConcConv As String
        Dim iCom As Integer
        Dim ConvRatio As Decimal
        ' The stored path is combined before NewData runs, because NewData clears DataDirName and
        ' DataFileName. On either branch the form is reset even if the dialog is then canceled.
        If DataFileName = "" Then
            NewData()
            With OpenFileDialog
                .Filter = "データファイル (*.dat)|*.dat"
                .AddExtension = True
                .DefaultExt = "dat"
                .FileName = ""
            End With
            If ParentForm Is Nothing Then
                OpenFileDialog.ShowDialog(Me)
            Else
                OpenFileDialog.ShowDialog(ParentForm)
            End If
            PathName = OpenFileDialog.FileName
        Else
            PathName = System.IO.Path.Combine(DataDirName, DataFileName)
            NewData()
        End If
        ' A canceled OpenFileDialog leaves FileName as "" because it was cleared above.
        If PathName = "" Then
            Return "Open file dialog canceled."
        End If

        ' DirName and FileName, not DataDirName and DataFileName, receive the opened path.
        ' SaveDataAs later uses them to preset its dialog.
        DirName = System.IO.Path.GetDirectoryName(PathName)
        FileName = System.IO.Path.GetFileName(PathName)

        'Assume one file is equivalent to one system.
        QConv = "cm3/min"
        ' These defaults apply when the file has no Kfav, concentration or flow-rate line, so the
        ' later conversion back uses the same units NewData set.
        KfavConv = "min-1"
        ConcConv = "mol/m3"
        Dim DataLine As String
        Dim Reader As StreamReader = Nothing
        Try
            Reader = New StreamReader(PathName)
            DataLine = Reader.ReadLine
            ' Either header version is accepted. Any other first line closes the reader and aborts
            ' before any field changes beyond the NewData defaults.
            If DataLine <> DataFileDescription And DataLine <> DataFileDescription0 Then
                Reader.Close()
                Return "Illegal data format."
            End If
            Do
                DataLine = Reader.ReadLine
                ' In VB, comparing a string to Nothing is also true for "", so a blank line ends
                ' parsing just like end of file. The rest of the file after it then goes into the
                ' memo.
                If DataLine = Nothing Then Exit Do '20091021
                DataLine = LTrim(DataLine)
                Dim First As String = Mid(DataLine, 1, 1)
                If First = "#" Then
                    '//Previous comment line
                ElseIf Mid(DataLine, 1, 5) = "Memo:" Then
                    Exit Do
                Else
                    Dim Com As Integer
                    ' Only a single leading digit is read as the component number, and the next
                    ' character (its separator) is dropped. A line without a digit keeps the Com
                    ' from an earlier line, because a block Dim without an initializer is not
                    ' reset on each pass.
                    If IsNumeric(First) Then
                        Com = Val(First)
                        DataLine = Mid(DataLine, 3)
                    End If
                    Dim Item, Value As String
                    Dim SS() As String
                    ' Only the first "=" splits the line, so a value may itself contain "=". A
                    ' line with no "=" has no SS(1) and throws, which the Catch reports as the
                    ' returned message.
                    SS = Split(DataLine, "=", 2)
                    Item = RTrim(SS(0))
                    Value = Trim(SS(1))
                    'Cyclic Process for Jalnovia
                    Select Case Item
                        Case "SupportedIsotherms"
                            SupportedIsotherms = Value
                        Case "SolidPhaseVariable"
                            SolidPhaseVariable = Value
                        Case "NumComponents"
                            NumComp.Value = Value
                        Case "Component"
                            CompName(Com).Text = Value
                        Case "Isotherm"
                            IsothermCmb(Com).Text = Value
                        Case "Parameter1"
                            Dim SS2() As String
                            SS2 = Split(Value, " ", 2)
                            ChangeVar(Para1(Com), RTrim(SS2(0)))
                        Case "Parameter2"
                            Dim SS2() As String
                            SS2 = Split(Value, " ", 2)
                            ChangeVar(Para2(Com), RTrim(SS2(0)))
                        ' Kfav, the three concentrations and the flow rates are "number unit"
                        ' pairs. The number is multiplied by the factor for its own unit, and the
                        ' unit is remembered, so the last unit read decides how all values of that
                        ' kind are shown later.
                        Case "Kfav"
                            Dim SS2() As String
                            SS2 = Split(Value, " ", 2)
                            KfavConv = LTrim(SS2(1))
                            aKfav(Com) = ConversionFactor("Kfav", KfavConv) * Val(RTrim(SS2(0)))
                        Case "C.Feed"
                            Dim SS2() As String
                            SS2 = Split(Value, " ", 2)
                            ConcConv = LTrim(SS2(1))
                            CF(Com) = ConversionFactor("conc", ConcConv) * Val(RTrim(SS2(0)))
                        Case "C.Desorbent"
                            Dim SS2() As String
                            SS2 = Split(Value, " ", 2)
                            ConcConv = LTrim(SS2(1))
                            CD(Com) = ConversionFactor("conc", ConcConv) * Val(RTrim(SS2(0)))
                        Case "C.Precharge"
                            Dim SS2() As String
                            SS2 = Split(Value, " ", 2)
                            ConcConv = LTrim(SS2(1))
                            C0(Com) = ConversionFactor("conc", ConcConv) * Val(RTrim(SS2(0)))
                        Case "Desorbent"
                            DesName.Text = Value
                        Case "Adsorbent"
                            AdsName.Text = Value
                        Case "ColDiameter"
                            Dim SS2() As String
                            SS2 = Split(Value, " ", 2)
                            ChangeDiam(RTrim(SS2(0)))
                            DiamUnit.Text = LTrim(SS2(1))
                            ' A unit not in the combo's list leaves SelectedIndex at -1. In that
                            ' case the default length unit is selected instead.
                            If DiamUnit.SelectedIndex < 0 Then
                                DiamUnit.SelectedIndex = DefaultLengthUnit
                            End If
                        Case "ColLength"
                            Dim SS2() As String
                            SS2 = Split(Value, " ", 2)
                            ChangeLeng(RTrim(SS2(0)))
                            LengUnit.Text = LTrim(SS2(1))
                            If LengUnit.SelectedIndex < 0 Then
                                LengUnit.SelectedIndex = DefaultLengthUnit
                            End If
                        Case "BedPorosity"
                            ChangePoro(Value)
                        Case "ColsInZoneI"
                            SetValidValue(nI, Value, 1)
                        Case "ColsInZoneII"
                            SetValidValue(nII, Value, 1)
                        Case "ColsInZoneIII"
                            SetValidValue(nIII, Value, 1)
                        Case "ColsInZoneIV"
                            SetValidValue(nIV, Value, 1)
                        Case "FlowRateI"
                            Dim SS2() As String
                            SS2 = Split(Value, " ", 2)
                            QConv = LTrim(SS2(1))
                            ' The file's FlowRateI is stored in Q(4) and FlowRateIV in Q(1),
                            ' matching the reversed mapping of the FlowRate properties.
                            Q(4) = ConversionFactor("flowrate", QConv) * Val(RTrim(SS2(0)))
                        Case "FlowRateII"
                            Dim SS2() As String
                            SS2 = Split(Value, " ", 2)
                            QConv = LTrim(SS2(1))
                            Q(3) = ConversionFactor("flowrate", QConv) * Val(RTrim(SS2(0)))
                        Case "FlowRateIII"
                            Dim SS2() As String
                            SS2 = Split(Value, " ", 2)
                            QConv = LTrim(SS2(1))
                            Q(2) = ConversionFactor("flowrate", QConv) * Val(RTrim(SS2(0)))
                        Case "FlowRateIV"
                            Dim SS2() As String
                            SS2 = Split(Value, " ", 2)
                            QConv = LTrim(SS2(1))
                            Q(1) = ConversionFactor("flowrate", QConv) * Val(RTrim(SS2(0)))
                        Case "FluidRecycle"
                            ' The text is converted to Boolean by VB, so "True" or "False" work.
                            ' Any other text throws and ends the load through the Catch.
                            Recycle.Checked = Value
                        Case "ShiftInterval"
                            Dim SS2() As String
                            SS2 = Split(Value, " ", 2)
                            ' The number part is assigned to TShift by implicit conversion. The
                            ' time unit then comes from the second part of the value.
                            TShift = RTrim(SS2(0))
                            SetValidValue(Solid, TShift, 1)
                            TUnit = LTrim(SS2(1))
                            If TUnit = "" Then
                                TUnit = TimeUnit(DefaultTimeUnit)
                            End If
                    End Select
                End If
            Loop
            ' After a "Memo:" line this is the rest of the file. After end of file it is empty.
            MemoBox.Text = Reader.ReadToEnd
            Reader.Close()
        Catch e As Exception
            ' NewData has already run, so after a failure the form holds the defaults, overwritten
            ' by whatever lines were read before the error. The file is closed, not left locked.
            If Not Reader Is Nothing Then Reader.Close()
            Return e.Message
        End Try
        ' Each loaded Kfav was multiplied by its own unit's factor. Dividing by the factor of
        ' KfavConv converts them all into that one unit. For example, a value read in a unit with
        ' factor f and shown in a unit with factor g becomes value × f / g.
        aKfavUnit = KfavConv
        KfavUnit.Text = aKfavUnit
        ConvRatio = 1.0 / ConversionFactor("Kfav", KfavUnit.Text)
        For iCom = 1 To CInt(NumComp.Value)
            aKfav(iCom) = ConvRatio * aKfav(iCom)
            ChangeVar(KfavTxt(iCom), RoundF8(aKfav(iCom)))
        Next

        ConcUnit.Text = ConcConv
        ' One ConcUnit serves feed, desorbent and precharge, so all three are rescaled by the same
        ' ratio from the last concentration unit read.
        ConvRatio = 1.0 / ConversionFactor("conc", ConcUnit.Text)
        For iCom = 1 To CInt(NumComp.Value)
            CF(iCom) = ConvRatio * CF(iCom)
            ChangeVar(ConcF(iCom), RoundF8(CF(iCom)))
            CD(iCom) = ConvRatio * CD(iCom)
            ChangeVar(ConcD(iCom), RoundF8(CD(iCom)))
            C0(iCom) = ConvRatio * C0(iCom)
            ChangeVar(Conc0(iCom), RoundF8(C0(iCom)))
        Next

        QUnit = QConv
        FUnit.Text = QUnit
        ' An unrecognized flow-rate unit falls back to the default index. QUnit still holds the
        ' text from the file, and that text is what the ratio below uses.
        If FUnit.SelectedIndex < 0 Then
            FUnit.SelectedIndex = DefaultFlowRateUnit
        End If

        ' The velocity unit is built from the length and time units. For example, "cm" and "min"
        ' give "cm/min". This happens before vS and the zone velocities are recalculated.
        uUnit = LengUnit.Text & "/" & TUnit
        vS = CalcvS()

        ConvRatio = 1.0 / ConversionFactor("flowrate", QUnit)
        ' Each rate is rounded to the decimal places of the control for its Roman zone. Q(1) uses
        ' FluidIV and Q(4) uses FluidI.
        Q(1) = ComSub.RoundF(Q(1) * ConvRatio, FluidIV.DecimalPlaces)
        Q(2) = ComSub.RoundF(Q(2) * ConvRatio, FluidIII.DecimalPlaces)
        Q(3) = ComSub.RoundF(Q(3) * ConvRatio, FluidII.DecimalPlaces)
        Q(4) = ComSub.RoundF(Q(4) * ConvRatio, FluidI.DecimalPlaces)
        Q2velocity("TmbInt")

        ' The window title becomes the bare file name. Clearing the modified flag means a freshly
        ' loaded file does not prompt to save.
        Text = FileName
        TabControl.SelectedIndex = 0
        DataModified(False)
        Return ""
    End Function

    ''' <summary>
    ''' Presets the save dialog with the current name and folder and asks before overwriting. It
    ''' returns SaveData's message, or "" when nothing is saved.
    ''' </summary>
    Public Function SaveDataAs() As String
        Dim PathName As String
        Dim Msg As String = ""
        Dim Result As DialogResult
        With SaveFileDialog
            .Filter = "データファイル (*.dat)|*.dat"
            .AddExtension = True
            .OverwritePrompt = True
            .DefaultExt = "dat"
            .FileName = FileName
            .InitialDirectory = DirName
        End With
        If ParentForm Is Nothing Then
            Result = SaveFileDialog.ShowDialog(Me)
        Else
            Result = SaveFileDialog.ShowDialog(ParentForm)
        End If
        PathName = SaveFileDialog.FileName
        ' A canceled dialog, or an empty name, returns "" without saving.
        If Result = DialogResult.OK AndAlso PathName <> "" Then
            ' DirName and FileName are updated before SaveData is called, so they already hold the
            ' chosen path when it runs. Later dialogs and LoadData's title also use them.
            DirName = System.IO.Path.GetDirectoryName(PathName)
            FileName = System.IO.Path.GetFileName(PathName)
            Msg = SaveData()
        End If
        Return (Msg)
    End Function

End Class

''' <summary>
''' Shows a per-component results table for up to six components on a form, with extract and
''' raffinate concentrations, purities and yields. MyInitialize gathers the designer's six-of-each
''' labels into 1-based Collections so that element k of each collection belongs to component k.
''' NumComponents then disposes the rows beyond the chosen count and sizes the form. Callers set the
''' feed and solvent concentrations and the four lambda flow factors, then call Display with current
''' arrays or StoreAverage with averages. Element 0 of the extract and raffinate arrays carries time
''' rather than a concentration.
''' </summary>
Public Class SmbTab

    Public Sub New()
        MyBase.New()

        'Builds the controls and the lookup collections.
        MyInitialize()
    End Sub

    Private TabTitle As String
    Private Const MaxNumComp As Integer = 6
    ''' <summary>
    ''' Counts the active components; rows 1 through NumComp are live and later rows are disposed by
    ''' the NumComponents setter.
    ''' </summary>
    Private NumComp As Integer = MaxNumComp
    ''' <summary>
    ''' These four factors scale concentrations to amounts in Display's yield sums: E and R for the
    ''' extract and raffinate outputs, F and D for the feed and solvent supply.
    ''' </summary>
    Public lambdaE As Double
    Public lambdaR As Double
    Public lambdaD As Double
    Public lambdaF As Double

    'Stores the current concentrations at the various locations
    Private CD(MaxNumComp) As Double 'in solvent
    Private CF(MaxNumComp) As Double 'in feed
    Private C0(MaxNumComp) As Double 'in raffinate
    Private C1(MaxNumComp) As Double 'in extract

    Private P(MaxNumComp) As Double 'purities in selected stream
    Private Y(MaxNumComp) As Double 'yield
    ''' <summary>
    ''' Averages kept by StoreAverage, shown again when momentary output is switched off.
    ''' </summary>
    Private CEave(MaxNumComp) As Double
    Private CRave(MaxNumComp) As Double
    Public TimeFmt As String = "0000.000"  'Format for output of time

    Public CalledFrom As Object
    Private CompLbl As New Collection
    Public CompName As New Collection
    Private ConcE As New Collection
    Private ConcR As New Collection
    Private PurityE As New Collection
    Private PurityR As New Collection
    Public YieldE As New Collection
    Public YieldR As New Collection


    Public Sub MyInitialize()
        InitializeComponent()
        Dim x As Object
        Dim Index As Integer = 1

        ' Each row's Tag holds its 1-based component number, matching its position in the 1-based
        ' Collection.
        For Each x In New Object() {CompLblA, CompLblB, CompLblC, CompLblD, CompLblE, CompLblF}
            x.ForeColor = FigSub.CompColor(Index, False)
            x.BackColor = FigSub.CompColor(Index, True)
            CompLbl.Add(x, , , )
            x.Tag = Index
            Index = Index + 1
        Next

        Index = 1
        For Each x In New Object() {CompNameA, CompNameB, CompNameC, CompNameD, CompNameE, CompNameF}
            CompName.Add(x, , , )
            x.Tag = Index
            Index = Index + 1
        Next

        Index = 1
        For Each x In New Object() {CEA, CEB, CEC, CED, CEE, CEF}
            ConcE.Add(x, , , )
            x.Tag = Index
            Index = Index + 1
        Next

        Index = 1
        For Each x In New Object() {CRA, CRB, CRC, CRD, CRE, CRF}
            ConcR.Add(x, , , )
            x.Tag = Index
            Index = Index + 1
        Next

        Index = 1
        For Each x In New Object() {PEA, PEB, PEC, PED, PEE, PEF}
            PurityE.Add(x, , , )
            x.Tag = Index
            Index = Index + 1
        Next

        Index = 1
        For Each x In New Object() {PRA, PRB, PRC, PRD, PRE, PRF}
            PurityR.Add(x, , , )
            x.Tag = Index
            Index = Index + 1
        Next

        Index = 1
        For Each x In New Object() {YEA, YEB, YEC, YED, YEE, YEF}
            YieldE.Add(x, , , )
            x.Tag = Index
            Index = Index + 1
        Next

        Index = 1
        For Each x In New Object() {YRA, YRB, YRC, YRD, YRE, YRF}
            YieldR.Add(x, , , )
            x.Tag = Index
            Index = Index + 1
        Next

    End Sub

    Public Property NumComponents() As Integer
        Get
            Return NumComp
        End Get
        Set(ByVal Val As Integer)
            Dim k As Integer
            ' Values above six are ignored, so the previous count stays. For four components the
            ' height becomes 19*4+51 = 127.
            If Val <= MaxNumComp Then
                NumComp = Val
                Me.Height = 19 * NumComp + 51
                ' Disposes rows NumComp+1 to six in every column, so they are gone from the form.
                For k = NumComp + 1 To MaxNumComp
                    CompLbl(k).Dispose()
                    CompName(k).Dispose()
                    ConcE(k).Dispose()
                    ConcR(k).Dispose()
                    PurityE(k).Dispose()
                    PurityR(k).Dispose()
                    YieldE(k).Dispose()
                    YieldR(k).Dispose()
                Next
            End If
        End Set
    End Property


    Public Property ComponentName(ByVal k As Integer) As String
        Get
            ' Component numbers beyond the active count read as an empty name, and writes to them
            ' are dropped.
            If k > NumComp Then Return ""
            Return CompName(k).Text
        End Get
        Set(ByVal Name As String)
            If k > NumComp Then Exit Property
            CompName(k).Text = Name
        End Set
    End Property

    Default Public Property ConcD(ByVal k As Integer) As Double
        Get
            ' Index 0 can be read but the setter refuses it, so only component slots 1 to NumComp
            ' can be written.
            If k < 0 OrElse k > NumComp Then Return 0
            Return CD(k)
        End Get
        Set(ByVal Conc As Double)
            If k <= 0 OrElse k > NumComp Then Exit Property
            CD(k) = Conc
        End Set
    End Property

    Public Property ConcF(ByVal k As Integer) As Double
        Get
            If k < 0 OrElse k > NumComp Then Return 0
            Return CF(k)
        End Get
        Set(ByVal Conc As Double)
            If k <= 0 OrElse k > NumComp Then Exit Property
            CF(k) = Conc
        End Set
    End Property

    Private Sub SmbTab_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TabTitle = Me.Text
    End Sub

    Private Sub SmbTab_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LocationChanged
        ' Late-bound call, so CalledFrom must be set to an object with a RelocateTable method
        ' before the form can move.
        CalledFrom.RelocateTable(Me.Left, Me.Top)
    End Sub

    Private Sub MomentaryOutput_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MomentaryOutput.CheckedChanged
        If Not MomentaryOutput.Checked Then
            ' Unchecking shows the stored averages in place of the latest momentary values.
            Display(CEave, CRave)
        End If
        Me.Refresh()
    End Sub


    Public Sub StoreAverage(ByRef CE() As Double, ByRef CR() As Double)
        Dim i As Integer
        ' Starts at 0 so the time held in element 0 is copied along with the concentrations.
        For i = 0 To NumComp
            CEave(i) = CE(i)
            CRave(i) = CR(i)
        Next
    End Sub

    Public Sub Display(ByRef CE() As Double, ByRef CR() As Double)
        Dim supply As Double
        Static CEtot As Double
        Static pur As Double
        Static CRtot As Double
        Static yld As Double
        Static k As Integer

        ' CE(0) is a time in seconds, shown here in minutes. CE(0)/CR(0) is shown as t/Ts, so
        ' CR(0) must be nonzero.
        Me.Text = TabTitle & "  t = " & Format(CE(0) / 60, TimeFmt) _
                & " min (t/Ts = " & ComSub.Approx(CE(0) / CR(0), 3) & ")"

        For k = 1 To NumComp
            ConcE(k).Text = ComSub.Approx(CE(k), 4)
            ConcR(k).Text = ComSub.Approx(CR(k), 4)
        Next

        'Purity
        CEtot = 0
        CRtot = 0
        For k = 1 To NumComp
            CEtot = CEtot + CE(k)
            CRtot = CRtot + CR(k)
        Next
        ' Purity is each component's share of its stream's total. For extract values 2 and 6, the
        ' total is 8, giving 25.00 and 75.00. The format drops to one decimal only at 100 or more.
        For k = 1 To NumComp
            ' A zero stream total skips the division, so an all-zero stream shows "100" instead
            ' of dividing by a zero total.
            If CEtot = 0 Then
                PurityE(k).Text = "100"
            Else
                pur = CE(k) / CEtot * 100
                If pur >= 100 Then
                    PurityE(k).Text = Format(pur, "0.0")
                Else
                    PurityE(k).Text = Format(pur, "0.00")
                End If
            End If
            If CRtot = 0 Then
                PurityR(k).Text = "100"
            Else
                pur = CR(k) / CRtot * 100
                If pur >= 100 Then
                    PurityR(k).Text = Format(pur, "0.0")
                Else
                    PurityR(k).Text = Format(pur, "0.00")
                End If
            End If
        Next

        'calculate yield, normalize with supply for each solvent
        For k = 1 To NumComp
            ' Supply is the feed plus solvent input of component k. With CF=1, lambdaF=2 and CD=0,
            ' supply is 2. An extract value of 0.5 with lambdaE=3 then gives a yield of
            ' 0.5*3/2*100 = 75.00.
            supply = CF(k) * lambdaF + CD(k) * lambdaD
            ' With no supply, both yields show "100" and no division takes place.
            If supply = 0 Then
                YieldE(k).Text = "100"
                YieldR(k).Text = "100"
            Else
                yld = CE(k) * lambdaE / supply * 100
                If yld >= 100 Then
                    YieldE(k).Text = Format(yld, "0.0")
                Else
                    YieldE(k).Text = Format(yld, "0.00")
                End If
                yld = CR(k) * lambdaR / supply * 100
                If yld >= 100 Then
                    YieldR(k).Text = Format(yld, "0.0")
                Else
                    YieldR(k).Text = Format(yld, "0.00")
                End If
            End If

        Next

        ' Processes pending window messages so the new text paints while the caller's computation
        ' keeps running.
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Public Sub DisplayTime(ByRef time As Double, ByRef TShift As Double, ByRef ntot As Integer)
        ' The title shows time in minutes and the number of elapsed shifts, time/TShift, against
        ' the total ntot. TShift must be nonzero.
        Me.Text = TabTitle & "  t = " & Format(time / 60, TimeFmt) _
                & " min (" & ComSub.Approx(time / TShift, 3) _
                & "/" & ntot & " cycles)"

        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub CEA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CEA.Click

    End Sub
End Class

''' <summary>
''' Holds the inputs for a simulation described in its results file as the "continuous moving bed
''' model", and shows the computed results: yield and purity labels plus a concentration-profile
''' plot. A caller sets the component count, concentrations, Alpha/Beta, velocities, ColLength and
''' zone lengths, then calls Calculate. Calculate derives Kap and Eta, solves the boundary values
''' through SimulationBoundaries, and samples the profile into Ctmb. Painting the profile panel
''' starts a short timer whose tick runs DrawTmbProFigure, which may rescale and repaint itself.
''' SaveResults writes the inputs and a recomputed profile to a tab-separated text file.
''' </summary>
Public Class TmbRes
    Inherits System.Windows.Forms.Form

    Const Ver As String = "1.09"
    Const Nzone As Integer = 4
    Const MaxNumComp As Integer = 6
    ''' <summary>
    ''' Highest profile point index, so Ctmb holds 82 sample points, 0 to 81.
    ''' </summary>
    Const MaxMemLoc As Integer = 81
    Const ResultsFileDescription = "# SMB numerical simulation by the continuous moving bed model"

    Public Sub New()
        MyBase.New()

        MyInitialize()

    End Sub

    Private TextFontNormal As New Font("MS UI Gothic", 9)
    Private TextFontBold As New Font("MS UI Gothic", 9, FontStyle.Bold)

    Dim NormalFont As New Font("Arial", 10, FontStyle.Bold)
    Dim SmallFont As New Font("Arial", 8, FontStyle.Bold)

    Dim TitleText As String

    ''' <summary>
    ''' When set, closing the form unchecks AutoCalc on CalledFrom.
    ''' </summary>
    Public NeedNotice As Boolean
    Public CalledFrom As SmbSetup

    Dim ResultsDirName As String
    Dim ResultsFileName As String
    Dim DataFilePath As String

    ''' <summary>
    ''' Number of components in use, 1 to MaxNumComp. Arrays are sized for MaxNumComp and use index
    ''' 0 only for special values.
    ''' </summary>
    Dim NumComp As Integer = MaxNumComp
    Dim CompName(MaxNumComp) As String
    Public FluidRecycle As Boolean
    ''' <summary>
    ''' Port labels indexed by position in column lengths. ZoneLength rebuilds this, and
    ''' DrawTmbProFigure reads it for the X axis.
    ''' </summary>
    Dim ColLabel(1) As String

    ''' <summary>
    ''' Alpha and Beta are indexed (zone 1..4, component 1..NumComp). Zone index n is printed as
    ''' Roman numeral 5−n through ZoneRoman, so zone 4 is written as "I".
    ''' </summary>
    Public Alpha(Nzone, MaxNumComp) As Double
    Public Beta(Nzone, MaxNumComp) As Double
    ''' <summary>
    ''' CD and CF are the desorbent and feed concentrations per component. Calculate also uses them
    ''' for scaling and for the yield denominator.
    ''' </summary>
    Public CD(MaxNumComp) As Double
    Public CF(MaxNumComp) As Double
    ''' <summary>
    ''' Interstitial fluid velocity per zone. Calculate derives port flows from differences such as
    ''' v(3) − v(2).
    ''' </summary>
    Public v(Nzone) As Double
    Public vS As Double

    Public Length(Nzone) As Double              ' ゾーンの長さ
    Public ColLength As Double
    ''' <summary>
    ''' TotalLength, Ldown (zones 3 + 4) and Lup (zones 1 + 2) are recalculated whenever a zone
    ''' length is set.
    ''' </summary>
    Private TotalLength As Double
    Private Ldown As Double
    Private Lup As Double

    ''' <summary>
    ''' Cmax(k) normalises component k on the plot, as the larger of CD and CF, or 1 when both are
    ''' zero. Cmax(0) is the current upper bound of the Y axis.
    ''' </summary>
    Private Cmax(MaxNumComp) As Double
    ''' <summary>
    ''' Kap and Eta are derived from Alpha and Beta in Calculate and feed both the boundary system
    ''' and the profile formulas.
    ''' </summary>
    Private Kap(Nzone, MaxNumComp) As Double
    Private Eta(Nzone, MaxNumComp) As Double
    ''' <summary>
    ''' Column 0 holds the position of each sample point and columns 1..NumComp hold concentrations.
    ''' Ctmb(1, 0) = -1 means no profile has been calculated yet.
    ''' </summary>
    Private Ctmb(MaxMemLoc, 1) As Double
    ''' <summary>
    ''' Boundary concentrations (Cbc) and their gradient terms (dCbc) at boundaries 0..5, per
    ''' component. Both are filled by SimulationBoundaries.
    ''' </summary>
    Private Cbc(Nzone + 1, MaxNumComp) As Double
    Private dCbc(Nzone + 1, MaxNumComp) As Double

    ''' <summary>
    ''' Maps a zone index to the boundary whose values start that zone: zone 4 → 0, 3 → 1, 2 → 3, 1
    ''' → 4. This mapping matches the four loops in Calculate.
    ''' </summary>
    Private bc() As Integer = New Integer() {5, 4, 3, 1, 0}

    Private CompAlph As String() = New String() {"", "A", "B", "C", "D", "E", "F"}
    ''' <summary>
    ''' Index 1 gives "IV" and index 4 gives "I", which reverses the internal zone numbering for
    ''' display.
    ''' </summary>
    Private ZoneRoman As String() = New String() {"", "IV", "III", "II", "I"}

#Region " Labels in profiling panel "
    ''' <summary>
    ''' Each collection holds one label per component in A..F order, so the 1-based Collection index
    ''' equals the component number.
    ''' </summary>
    Private CompLbl As New Collection
    Private YieldR As New Collection
    Private YieldE As New Collection
    Private CompLbl2 As New Collection
    Private PurityR As New Collection
    Private PurityE As New Collection
    ''' <summary>
    ''' Runs the designer setup and then fills the six label collections. The header labels get
    ''' component colours from FigSub.CompColor and their component number in Tag.
    ''' </summary>
    Public Sub MyInitialize()
        InitializeComponent()

        Dim Index As Integer
        Dim Obj As Object

        ' Yield rows
        Index = 1
        For Each Obj In New Object() {CompLblA, CompLblB, CompLblC, _
                                      CompLblD, CompLblE, CompLblF}
            With Obj
                .ForeColor = FigSub.CompColor(Index, False)
                .BackColor = FigSub.CompColor(Index, True)
            End With
            CompLbl.Add(Obj)
            Obj.Tag = Index
            Index += 1
        Next

        For Each Obj In New Object() {YRA, YRB, YRC, YRD, YRE, YRF}
            YieldR.Add(Obj)
        Next
        For Each Obj In New Object() {YEA, YEB, YEC, YED, YEE, YEF}
            YieldE.Add(Obj)
        Next

        ' Purity rows
        Index = 1
        For Each Obj In New Object() {CompLbl2A, CompLbl2B, CompLbl2C, _
                                      CompLbl2D, CompLbl2E, CompLbl2F}
            With Obj
                .ForeColor = FigSub.CompColor(Index, False)
                .BackColor = FigSub.CompColor(Index, True)
            End With
            CompLbl2.Add(Obj)
            Obj.Tag = Index
            Index += 1
        Next

        For Each Obj In New Object() {PRA, PRB, PRC, PRD, PRE, PRF}
            PurityR.Add(Obj)
        Next
        For Each Obj In New Object() {PEA, PEB, PEC, PED, PEE, PEF}
            PurityE.Add(Obj)
        Next
    End Sub
#End Region


    Public Property DirName() As String
        Get
            Return ResultsDirName
        End Get
        Set(ByVal Value As String)
            ResultsDirName = Value
        End Set
    End Property

    Public Property FileName() As String
        Get
            Return ResultsFileName
        End Get
        Set(ByVal fn As String)
            ResultsFileName = fn
        End Set
    End Property

    Public Property DataFile() As String
        Get
            Return DataFilePath
        End Get
        Set(ByVal path As String)
            DataFilePath = path
        End Set
    End Property

    ''' <summary>
    ''' Shows the rows for components 1..value and hides the rest. A value above MaxNumComp is
    ''' ignored, and setting the current value does nothing.
    ''' </summary>
    Public Property NumComponents() As Integer
        Get
            Return NumComp
        End Get
        Set(ByVal value As Integer)
            Dim Index As Integer
            If value = NumComp Then Exit Property
            If value <= MaxNumComp Then
                NumComp = value
                For Index = 1 To MaxNumComp
                    If Index <= NumComp Then
                        CompLbl(Index).Show()
                        YieldR(Index).Show()
                        YieldE(Index).Show()
                        CompLbl2(Index).Show()
                        PurityR(Index).Show()
                        PurityE(Index).Show()
                    Else
                        CompLbl(Index).Hide()
                        YieldR(Index).Hide()
                        YieldE(Index).Hide()
                        CompLbl2(Index).Hide()
                        PurityR(Index).Hide()
                        PurityE(Index).Hide()
                    End If
                Next
            End If
        End Set
    End Property

    ''' <summary>
    ''' Indices above NumComp read as "" and ignore writes, so names must be set after
    ''' NumComponents.
    ''' </summary>
    Default Public Property ComponentName(ByVal k As Integer) As String
        Get
            If k > NumComp Then Return ""
            Return CompName(k)
        End Get
        Set(ByVal Value As String)
            If k > NumComp Then Exit Property
            CompName(k) = Value
        End Set
    End Property

    ''' <summary>
    ''' Each set recalculates the length sums and rebuilds ColLabel. ColLength must therefore be
    ''' nonzero beforehand, and FluidRecycle must already hold its final value to get the "C"/"L"
    ''' end label.
    ''' </summary>
    Public Property ZoneLength(ByVal n As Integer) As Double
        Get
            Return Length(n)
        End Get
        Set(ByVal Value As Double)
            Length(n) = Value
            Ldown = Length(3) + Length(4)
            Lup = Length(1) + Length(2)
            TotalLength = Ldown + Lup
            ' Labels sit at port positions rounded to whole columns. Example: four 1 m zones with
            ' ColLength 1 give indices D 0, E 1, F 2, R 3 and C or L 4. Setting zones one at a
            ' time can leave overlapping labels until the last set.
            ReDim ColLabel(CInt(TotalLength / ColLength))
            ColLabel(0) = "D"
            ColLabel(CInt(Length(1) / ColLength)) = "E"
            ColLabel(CInt(Lup / ColLength)) = "F"
            ColLabel(CInt((Lup + Length(3)) / ColLength)) = "R"
            If FluidRecycle Then
                ColLabel(CInt(TotalLength / ColLength)) = "C"
            Else
                ColLabel(CInt(TotalLength / ColLength)) = "L"
            End If
        End Set
    End Property

    ''' <summary>
    ''' TitleText keeps the title that was in place before the stale mark was added, so an empty
    ''' TitleText means the results are current.
    ''' </summary>
    Public Property Newest() As Boolean
        Get
            Return TitleText = ""
        End Get
        Set(ByVal Value As Boolean)
            If Not Value Then
                ' 16 is the length of the mark, so marking twice does not append it again.
                If Strings.Right(Me.Text, 16) <> " * Not updated *" Then
                    TitleText = Me.Text
                    Me.Text &= " * Not updated *"
                End If
            Else
                If TitleText <> "" Then
                    Me.Text = TitleText
                    TitleText = ""
                End If
            End If
        End Set
    End Property


#Region "Description"
    Public Property Description() As String
        Get
            Return Conditions.Text
        End Get
        Set(ByVal Str As String)
            Dim Index As Integer
            ' Passing vbCrLf asks for a generated summary. Beta (two decimals) and then Alpha (one
            ' decimal) are listed per component in zone order 4, 3, 2, 1. After each odd-numbered
            ' component "; " follows, and after each even one a line feed, so two components share
            ' a line.
            If Str = vbCrLf Then
                Conditions.Text = ""
                For Index = 1 To NumComp
                    Conditions.Text &= "bet" & CompAlph(Index) & " "
                    Conditions.Text &= Format(Beta(4, Index), "0.00") & ", "
                    Conditions.Text &= Format(Beta(3, Index), "0.00") & ", "
                    Conditions.Text &= Format(Beta(2, Index), "0.00") & ", "
                    Conditions.Text &= Format(Beta(1, Index), "0.00")
                    If Index < NumComp Then
                        If Index Mod 2 Then
                            Conditions.Text &= "; "
                        Else
                            Conditions.Text &= vbLf
                        End If
                    End If
                Next
                Conditions.Text &= vbLf
                For Index = 1 To NumComp
                    Conditions.Text &= "alp" & CompAlph(Index) & " "
                    Conditions.Text &= Format(Alpha(4, Index), "0.0") & ", "
                    Conditions.Text &= Format(Alpha(3, Index), "0.0") & ", "
                    Conditions.Text &= Format(Alpha(2, Index), "0.0") & ", "
                    Conditions.Text &= Format(Alpha(1, Index), "0.0")
                    If Index < NumComp Then
                        If Index Mod 2 Then
                            Conditions.Text &= "; "
                        Else
                            Conditions.Text &= vbLf
                        End If
                    End If
                Next
            Else
                Conditions.Text = Str
            End If
        End Set
    End Property
#End Region
    ''' <summary>
    ''' Builds a text from the form name and Ver for display.
    ''' </summary>
    Public ReadOnly Property Help() As String
        Get
            Help = Me.Name & vbCrLf & "(Tmb " & Ver & ")" & vbCrLf _
             & "(C) 2005 Taro Example"
        End Get
    End Property

    Private Sub TmbRes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Sets the "not calculated" marker so the first paint draws only the empty frame, and
        ' starts the Y axis at 1.
        Ctmb(1, 0) = -1
        Cmax(0) = 1
    End Sub

    Private Sub TmbRes_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        If Me.NeedNotice Then Me.CalledFrom.AutoCalc.Checked = False
    End Sub

    ''' <summary>
    ''' Keeps the form at least at its minimum size. A maximized window that is smaller than the
    ''' minimum is restored to normal.
    ''' </summary>
    Private Sub TmbRes_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles MyBase.Layout
        If Me.WindowState = FormWindowState.Normal Then
            If Me.Width < Me.MinimumSize.Width Then
                ' Suspends the parent form's layout while the width is corrected.
                Me.ParentForm.SuspendLayout()
                Me.Width = Me.MinimumSize.Width
                Me.ParentForm.ResumeLayout()
            End If
            If Me.Height < Me.MinimumSize.Height Then
                Me.Height = Me.MinimumSize.Height
            End If
        ElseIf Me.WindowState = FormWindowState.Maximized Then
            If Me.Width < Me.MinimumSize.Width Or _
               Me.Height < Me.MinimumSize.Height Then
                Me.WindowState = FormWindowState.Normal
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any panel layout forces a repaint, which restarts the draw timer unless the form is
    ''' minimized.
    ''' </summary>
    Private Sub ProfilePanel_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles ProfilePanel.Layout
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        ProfilePanel.Refresh()
    End Sub

    ''' <summary>
    ''' Drawing is deferred: the paint only arms a 200 ms timer, and the tick draws onto the panel
    ''' through CreateGraphics.
    ''' </summary>
    Private Sub ProfilePanel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ProfilePanel.Paint
        Timer.Interval = 200
        Timer.Enabled = True
    End Sub
    ''' <summary>
    ''' Disabling the timer first makes each armed timer draw once.
    ''' </summary>
    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick
        Timer.Enabled = False
        DrawTmbProFigure()
    End Sub

    ''' <summary>
    ''' For each component, builds a 12-row three-band system whose unknowns alternate C and dC at
    ''' boundaries 0..5 (row 2b is Cbc(b), row 2b+1 is dCbc(b)). It solves the system twice with the
    ''' same coefficients and combines the two solutions so the recycle closure also holds.
    ''' </summary>
    Private Sub SimulationBoundaries(ByRef Cbc(,) As Double, ByRef dCbc(,) As Double)
        Dim Comp As Integer
        Dim Row As Integer
        Dim d1 As Double
        For Comp = 1 To NumComp
            ' The arrays are declared inside the loop, so every component starts from zeroed
            ' coefficients and right-hand sides.
            Dim AA(11), BB(11), CC(11), DD(11) As Double
            Dim AA2(11), BB2(11), CC2(11), UU(11) As Double

            For Row = 1 To 11
                AA(Row) = 1
            Next
            ' Even rows couple to the zone's Kap and odd rows to its Eta, going through zones 4,
            ' 3, 2, 1.
            AA(2) = Kap(4, Comp)
            AA(4) = Kap(3, Comp)
            AA(8) = Kap(2, Comp)
            AA(10) = Kap(1, Comp)

            BB(0) = 1
            BB(1) = Eta(4, Comp)
            BB(3) = Eta(3, Comp)
            ' Rows 5 and 6 are the feed junction, where the fraction (v3 − v2)/v3 of the flow is
            ' fresh feed. Example: v2 = 1 and v3 = 1.5 give 1/3.
            BB(6) = (1 - v(2) / v(3))
            BB(7) = Eta(2, Comp)
            BB(9) = Eta(1, Comp)

            For Row = 1 To 10
                CC(Row) = -1
            Next
            CC(5) = -v(2) / v(3)

            ' The second system gets its own copies of the coefficients, so the two solves do not
            ' share coefficient arrays.
            For Row = 0 To 11
                AA2(Row) = AA(Row)
                BB2(Row) = BB(Row)
                CC2(Row) = CC(Row)
            Next

            ' Right-hand side 1: the feed terms, and the desorbent term in row 11. Right-hand side
            ' UU puts 1 in row 0, so its solution is the response to a unit C at boundary 0.
            DD(5) = (1 - v(2) / v(3)) * CF(Comp)
            DD(6) = DD(5)
            UU(0) = 1
            ' With fluid recycle only the share 1 − v4/v1 of the inlet is fresh desorbent, and
            ' v4/v1 of the outlet returns through row 11.
            If FluidRecycle Then
                DD(11) = (1 - v(4) / v(1)) * CD(Comp)
                UU(11) = v(4) / v(1)
            Else
                DD(11) = CD(Comp)
                UU(11) = 0
            End If
            Trid.Solve(AA, BB, CC, DD, 11)
            Trid.Solve(AA2, BB2, CC2, UU, 11)
            ' The code reads DD and UU back as the two solutions.
            If FluidRecycle Then
                d1 = 1 - v(4) / v(1)
            Else
                d1 = 1
            End If

            ' Chooses C0 so the combined solution meets d1·C0 − dC0 + dC5 = d1·CD. This uses DD(1)
            ' and DD(11) from before the update below.
            DD(0) = (d1 * CD(Comp) + DD(1) - DD(11)) / (d1 - UU(1) + UU(11))
            ' Superposes the unit response scaled by C0. Row 0 is skipped because DD(0) already
            ' holds C0.
            For Row = 1 To 11
                DD(Row) = DD(Row) + UU(Row) * DD(0)
            Next

            ' Unpacks the alternating rows: even row 2b becomes Cbc(b) and odd row 2b+1 becomes
            ' dCbc(b).
            Cbc(0, Comp) = DD(0)
            dCbc(0, Comp) = DD(1)
            Cbc(1, Comp) = DD(2)
            dCbc(1, Comp) = DD(3)
            Cbc(2, Comp) = DD(4)
            dCbc(2, Comp) = DD(5)
            Cbc(3, Comp) = DD(6)
            dCbc(3, Comp) = DD(7)
            Cbc(4, Comp) = DD(8)
            dCbc(4, Comp) = DD(9)
            Cbc(5, Comp) = DD(10)
            dCbc(5, Comp) = DD(11)
        Next
    End Sub

    ''' <summary>
    ''' Recomputes everything from the public inputs. Steps: scaling, Kap/Eta, boundary values, the
    ''' 82-point profile into Ctmb, then yields and purities into the labels. The form then
    ''' refreshes, and the paint redraws the plot with the Y axis reset to 1.
    ''' </summary>
    Public Sub Calculate()
        Dim Comp As Integer         ' 成分番号
        Dim Zone As Integer         ' ゾーン番号
        Dim Mem As Integer
        Dim x1 As Double
        Dim z As Double
        Dim z1 As Double
        Dim z2 As Double
        Dim z3 As Double
        Dim PositionE As Integer
        Dim LeadCompR As Integer
        Dim LeadCompE As Integer
        Dim dz1 As Double
        Dim dz2 As Double
        Dim MaxConcentrationR As Double
        Dim MaxConcentrationE As Double

        Dim CirculatedAmountRaff As Double  ' ラフィネートポートより流出する成分量
        Dim CirculatedAmountExt As Double   ' エクストラクトポートより流出する成分量
        Dim DesorbentFlow As Double
        Dim ExtractFlow As Double
        Dim FeedFlow As Double
        Dim RaffinateFlow As Double
        Dim Amount As Double

        ' Resets the plot state, so each new calculation starts from Y axis scale 1.
        Ctmb(1, 0) = -1
        Cmax(0) = 1

        For Comp = 1 To NumComp
            If CD(Comp) > CF(Comp) Then
                Cmax(Comp) = CD(Comp)
            Else
                Cmax(Comp) = CF(Comp)
            End If
            ' A component with zero CD and CF gets scale 1, which prevents division by zero when
            ' plotting.
            If Cmax(Comp) = 0 Then Cmax(Comp) = 1
        Next

        ' ・アルファ，ベータをもとに基本的な平衡定数カッパ，およびその他の指数を計算
        '   （式[5.30],[5.31]）
        '
        For Comp = 1 To NumComp
            For Zone = 1 To Nzone
                ' Kap = exp(α(1 − β)) and Eta = (Kap − 1)/(1 − β). At β = 1 these become Kap 1 and
                ' Eta α, their limits. Example: α 2 and β 0.5 give Kap e ≈ 2.718 and Eta ≈ 3.437.
                If Beta(Zone, Comp) <> 1 Then
                    Kap(Zone, Comp) = _
                        Math.Exp(Alpha(Zone, Comp) * (1 - Beta(Zone, Comp)))
                    Eta(Zone, Comp) = _
                        (Kap(Zone, Comp) - 1) / (1 - Beta(Zone, Comp))
                Else
                    Kap(Zone, Comp) = 1
                    Eta(Zone, Comp) = Alpha(Zone, Comp)
                End If
            Next
        Next
        ' ・モデルの0境界面の濃度，濃度勾配の計算．
        SimulationBoundaries(Cbc, dCbc)
        ' Resizes to the current component count. The profile loops below then fill every point,
        ' which also replaces the -1 marker with a real position.
        ReDim Ctmb(MaxMemLoc, NumComp)

        ' ・TMBモデルの計算：
        Dim ChangePoint As Integer = (MaxMemLoc - 1) * Ldown / (Ldown + Lup)
        ' ChangePoint splits the 81 intervals by length. Points 0..ChangePoint cover Ldown (zones
        ' 4 and 3) in steps of dLdown, and points ChangePoint+1..81 cover Lup (zones 2 and 1) in
        ' steps of dLup. Example: Ldown = Lup gives ChangePoint 40, with dLdown = Ldown/40 and
        ' dLup = Lup/40. Ldown and Lup must both be large enough that ChangePoint lies between 1
        ' and 79.
        Dim dLdown As Double = Ldown / ChangePoint
        Dim dLup As Double = Lup / (MaxMemLoc - ChangePoint - 1)
        ' LastInZone4 is the last point inside zone 4, and PositionE the last point inside zone 2.
        Dim LastInZone4 As Integer = Int(Length(4) / dLdown)

        PositionE = ChangePoint + 1 + Int(Length(2) / dLup)
        ' dz1, dz2, x1 and z3 convert a point step into a fraction of its zone. z1 and z2 shift
        ' the second zone of each half, so z runs from 0 to 1 inside each zone.
        dz1 = dLdown / Length(4)
        z1 = -Length(4) / Length(3)
        dz2 = dLdown / Length(3)
        x1 = dLup / Length(2)
        z2 = -Length(2) / Length(1)
        z3 = dLup / Length(1)

        ' Zone 4 starts at boundary 0. Each point uses C = Cbc + (Kap^z − 1)/(1 − β)·dCbc, or Cbc
        ' + α·z·dCbc at β = 1. At z = 1 the factor equals Eta.
        For Mem = 0 To LastInZone4
            z = Mem * dz1
            Ctmb(Mem, 0) = Mem * dLdown
            For Comp = 1 To NumComp
                If Beta(4, Comp) <> 1 Then
                    Ctmb(Mem, Comp) = Cbc(0, Comp) + _
                                        (Kap(4, Comp) ^ z - 1) _
                                             / (1 - Beta(4, Comp)) * dCbc(0, Comp)
                Else
                    Ctmb(Mem, Comp) = Cbc(0, Comp) + _
                                        Alpha(4, Comp) * z * dCbc(0, Comp)
                End If
            Next
        Next
        ' Zone 3 starts from boundary 1, with z = (position − Length(4))/Length(3).
        For Mem = LastInZone4 + 1 To ChangePoint
            z = Mem * dz2 + z1
            Ctmb(Mem, 0) = Mem * dLdown
            For Comp = 1 To NumComp
                If Beta(3, Comp) <> 1 Then
                    Ctmb(Mem, Comp) = Cbc(1, Comp) + _
                                        (Kap(3, Comp) ^ z - 1) _
                                             / (1 - Beta(3, Comp)) * dCbc(1, Comp)
                Else
                    Ctmb(Mem, Comp) = _
                        Cbc(1, Comp) + Alpha(3, Comp) * z * dCbc(1, Comp)
                End If
            Next
        Next
        ' Zone 2 starts from boundary 3, the far side of the feed junction. Positions here
        ' continue from Ldown in steps of dLup.
        For Mem = ChangePoint + 1 To PositionE
            z = (Mem - ChangePoint - 1) * x1
            Ctmb(Mem, 0) = Ldown + (Mem - ChangePoint - 1) * dLup
            For Comp = 1 To NumComp
                If Beta(2, Comp) <> 1 Then
                    Ctmb(Mem, Comp) = Cbc(3, Comp) + _
                                        (Kap(2, Comp) ^ z - 1) _
                                            / (1 - Beta(2, Comp)) * dCbc(3, Comp)
                Else
                    Ctmb(Mem, Comp) = Cbc(3, Comp) + Alpha(2, Comp) * z * dCbc(3, Comp)
                End If
            Next
        Next
        ' Zone 1 starts from boundary 4. The last point, 81, should land at TotalLength.
        For Mem = PositionE + 1 To MaxMemLoc
            z = (Mem - ChangePoint - 1) * z3 + z2
            Ctmb(Mem, 0) = Ldown + (Mem - ChangePoint - 1) * dLup
            For Comp = 1 To NumComp
                If Beta(1, Comp) <> 1 Then
                    Ctmb(Mem, Comp) = Cbc(4, Comp) + _
                                        (Kap(1, Comp) ^ z - 1) _
                                            / (1 - Beta(1, Comp)) * dCbc(4, Comp)
                Else
                    Ctmb(Mem, Comp) = Cbc(4, Comp) + Alpha(1, Comp) * z * dCbc(4, Comp)
                End If
            Next
        Next

        ' Purity denominators: totals over all components at boundary 1 (raffinate side) and
        ' boundary 4 (extract side).
        CirculatedAmountRaff = 0
        CirculatedAmountExt = 0
        For Comp = 1 To NumComp
            CirculatedAmountRaff += Cbc(1, Comp)
            CirculatedAmountExt += Cbc(4, Comp)
        Next
        ' Port flows as velocity differences across each port, for example raffinate v3 − v4 and
        ' extract v1 − v2.
        RaffinateFlow = v(3) - v(4)

        FeedFlow = v(3) - v(2)
        ExtractFlow = v(1) - v(2)
        DesorbentFlow = v(1)
        If FluidRecycle Then DesorbentFlow = v(1) - v(4)
        MaxConcentrationR = 0
        MaxConcentrationE = 0
        ' The lead components start at 1, so component 1 is bolded when no component shows a
        ' positive outlet concentration.
        LeadCompR = 1
        LeadCompE = 1
        For Comp = 1 To NumComp
            ' Amount is what enters per component: feed flow v(3) − v(2) times CF, plus desorbent
            ' flow v(1), less the recycled v(4) with fluid recycle, times CD. Yield is outlet
            ' concentration × outlet flow / Amount. Example: Amount 1, Cbc(1) = 0.5 and v(3) − v(4)
            ' = 1.5 give 75.00. A zero Amount shows "-" in all four labels.
            Amount = CF(Comp) * FeedFlow + CD(Comp) * DesorbentFlow
            If Amount = 0 Then
                YieldR(Comp).Text = "-"
                YieldE(Comp).Text = "-"
                PurityR(Comp).Text = "-"
                PurityE(Comp).Text = "-"
            Else
                ' Shown as a percentage with two decimals. The larger of the two yields is then
                ' set in bold.
                YieldR(Comp).Text = Format(Cbc(1, Comp) * RaffinateFlow / Amount * 100, "0.00")
                YieldE(Comp).Text = Format(Cbc(4, Comp) * ExtractFlow / Amount * 100, "0.00")

                If Cbc(1, Comp) * RaffinateFlow / Amount > Cbc(4, Comp) * ExtractFlow / Amount Then
                    YieldR(Comp).Font = TextFontBold
                    YieldE(Comp).Font = TextFontNormal
                Else
                    YieldR(Comp).Font = TextFontNormal
                    YieldE(Comp).Font = TextFontBold
                End If

                ' Purity is this component's share of the summed outlet concentrations. Example:
                ' 0.3 out of a total of 1.2 gives 25.00.
                PurityR(Comp).Text = Format(Cbc(1, Comp) / CirculatedAmountRaff * 100, "0.00")
                PurityE(Comp).Text = Format(Cbc(4, Comp) / CirculatedAmountExt * 100, "0.00")
                If Cbc(1, Comp) > MaxConcentrationR Then
                    MaxConcentrationR = Cbc(1, Comp)
                    LeadCompR = Comp
                End If
                If Cbc(4, Comp) > MaxConcentrationE Then
                    MaxConcentrationE = Cbc(4, Comp)
                    LeadCompE = Comp
                End If
            End If
            PurityR(Comp).Font = TextFontNormal
            PurityE(Comp).Font = TextFontNormal
        Next
        ' Only the component with the highest concentration at each outlet is bolded for purity.
        PurityR(LeadCompR).Font = TextFontBold
        PurityE(LeadCompE).Font = TextFontBold
        Refresh()
    End Sub

    ''' <summary>
    ''' Draws the frame, axes, port labels and gridlines, then the normalised curves for every
    ''' component. If a curve rises above the current Y bound, the bound is raised and the panel
    ''' repainted, which runs this method again through Paint and the timer.
    ''' </summary>
    Sub DrawTmbProFigure()
        Dim Max As Double
        Dim Pen2 As Pen
        Dim g As Graphics = ProfilePanel.CreateGraphics()

        ' These Static values keep their last assignment between calls, but each call assigns them
        ' again from the current panel size.
        Static LeftEdge As Integer
        Static Width As Integer
        Static CenterX As Integer
        Static Height As Integer
        Static UpperEdge As Integer
        Static FrameHeight As Integer
        Static NegFrameHeight As Integer
        Static UpperMiddle As Integer
        Static OriginX As Integer
        Static OriginY As Integer
        Static Frame As Rectangle

        LeftEdge = 46
        Width = ProfilePanel.Width - 60
        CenterX = LeftEdge + Width \ 2
        Height = ProfilePanel.Height
        UpperEdge = 8
        FrameHeight = Height - 48
        NegFrameHeight = 0 - FrameHeight
        UpperMiddle = UpperEdge + FrameHeight \ 2
        Static White As New SolidBrush(Color.White)
        OriginX = LeftEdge
        OriginY = UpperEdge + FrameHeight

        Dim Comp As Integer
        Dim px1, py1, px2, py2 As Integer
        Dim Mem As Integer
        Dim Pen1 As Pen
        Dim tX0, tX1, tdX As Single
        Dim tY0, tY1, tdY As Single
        Dim ScaleX, ScaleY As Single
        Dim SX, LPx, LY, LPy, vx, vy, vx2, vy2 As Single
        Dim YLower, YUpper As Single
        Dim StrX As String
        Dim Xint As Integer
        Dim Yint As Integer

        Frame = New Rectangle(LeftEdge, UpperEdge, Width, FrameHeight)

        tX0 = 0     ' 表示範囲の下限
        tX1 = CSng(TotalLength)    ' 表示範囲の上限
        tdX = tX1 - tX0        ' 表示幅
        ' Maps positions 0..TotalLength onto the frame width. ScaleY below is negative because
        ' screen Y grows downward.
        ScaleX = Width / tdX

        ' 目盛線のピッチ
        LPx = CSng(ColLength)
        SX = CSng(ColLength)

        tY0 = 0
        tY1 = CSng(Cmax(0))
        tdY = tY1 - tY0
        ' Y方向の縮尺
        ScaleY = NegFrameHeight / tdY
        ' Y ticks use a step of about a tenth of the axis height, rounded by ComSub.Approx, and
        ' the labels appear on every fifth tick.
        LY = CSng(ComSub.Approx(tY1 * 0.1F, 1))
        LPy = LY * 5
        ' YLower and YUpper are the values at the panel's bottom and top edges. Points beyond them
        ' are clamped to the edge instead of being drawn off the panel.
        YLower = tY0 + (Height - OriginY) / ScaleY
        YUpper = tY0 + (0 - OriginY) / ScaleY
        ' The 1% slack on each loop limit lets a Single loop reach the last tick despite rounding.
        vx2 = CSng(0.01 * SX)
        vy2 = CSng(0.01 * LY)

        g.Clear(Color.Ivory)

        'フレームの描画
        g.FillRectangle(White, Frame)
        g.DrawRectangle(Pens.Black, Frame)

        DummyString.Font = NormalFont
        FigSub.HString("Position", DummyString, Brushes.Black, CenterX, OriginY + 24, g)

        FigSub.VString("C/C   [-]", DummyString, Brushes.Black, 12, UpperMiddle, g)

        DummyString.Font = SmallFont
        FigSub.VString("F", DummyString, Brushes.Black, 16, UpperMiddle, g)

        For vx = tX0 To tX1 + vx2 Step SX
            Xint = CInt(OriginX + (vx - tX0) * ScaleX)
            g.DrawLine(Pens.Black, Xint, OriginY, Xint, OriginY - 5)
            g.DrawLine(Pens.Black, Xint, OriginY + NegFrameHeight, Xint, OriginY + NegFrameHeight + 5)
        Next vx

        For vy = tY0 To tY1 + vy2 Step LY
            Yint = CInt(OriginY + (vy - tY0) * ScaleY)
            g.DrawLine(Pens.Black, OriginX, Yint, OriginX + 5, Yint)
            g.DrawLine(Pens.Black, OriginX + Width, Yint, OriginX + Width - 5, Yint)
        Next vy

        'メモリ線の描画
        Pen2 = New Pen(Color.LightGray)
        Pen2.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
        DummyString.Font = NormalFont
        For vx = tX0 To tX1 + vx2 Step LPx
            Xint = CInt(OriginX + (vx - tX0) * ScaleX)
            ' Labels are looked up from the right end, so position 0 shows the C/L label and
            ' TotalLength shows "D". A dotted line is drawn only at labelled interior positions.
            StrX = ColLabel(CInt((TotalLength - vx) / ColLength))
            FigSub.HString(StrX, DummyString, Brushes.Black, Xint, OriginY + 10, g)
            If StrX <> "" Then
                If vx > tX0 Then
                    If vx < tX1 Then
                        g.DrawLine(Pen2, Xint, OriginY, Xint, OriginY + NegFrameHeight)
                    End If
                End If
            End If
        Next vx

        For vy = tY0 To tY1 + vy2 Step LPy
            Yint = CInt(OriginY + (vy - tY0) * ScaleY)
            FigSub.HString(Format(vy, "0.#"), DummyString, Brushes.Black, 34, Yint, g)
        Next vy
        Application.DoEvents()
        Pen2.Dispose()
        ' The marker means nothing has been calculated, so only the empty frame is drawn.
        If Ctmb(1, 0) = -1 Then g.Dispose() : Exit Sub

        'ここからグラフ描画の処理
        Max = Cmax(0)
        For Comp = 1 To NumComp
            Pen1 = New Pen(FigSub.CompColor(Comp, False))
            '線の始点
            vy = CSng(Ctmb(0, Comp) / Cmax(Comp))
            ' Each curve starts at the left edge, and point 0 draws a zero-length segment.
            px1 = OriginX
            py1 = CInt(OriginY + (vy - tY0) * ScaleY)
            For Mem = 0 To MaxMemLoc
                vy = CSng(Ctmb(Mem, Comp) / Cmax(Comp))
                ' Max records the highest normalised value, which is used later to adjust the Y
                ' scale.
                If vy > Max Then Max = vy
                vx = CSng(Ctmb(Mem, 0))
                px2 = CInt(OriginX + (vx - tX0) * ScaleX)
                If vy < YLower Then
                    py2 = Height
                ElseIf vy > YUpper Then
                    py2 = 0
                Else
                    py2 = CInt(OriginY + (vy - tY0) * ScaleY)
                End If
                g.DrawLine(Pen1, px1, py1, px2, py2)
                px1 = px2
                py1 = py2
            Next
            Pen1.Dispose()
        Next
        g.Dispose()

        ' The bound is capped at 10 and otherwise rounded by ComSub.Approx. A change repaints the
        ' panel, which draws again with the new scale.
        If Max > 10 Then
            Max = 10
        Else
            Max = ComSub.Approx(Max, 2)
        End If
        If Max <> Cmax(0) Then
            Cmax(0) = Max
            ProfilePanel.Refresh()
        End If
        Application.DoEvents()
    End Sub


#Region "Results"
    ''' <summary>
    ''' Asks for a path, defaulting to the data file name with "_Tmb.txt" in DirName, and saves
    ''' there. It returns the error text, or "" when saved or cancelled.
    ''' </summary>
    Public Function SaveResultsAs() As String
        Dim ErrorText As String
        Dim DefaultFile As String
        Dim Result As DialogResult

        ErrorText = ""
        DefaultFile = DefaultFileName(DataFilePath)

        With SaveFileDialog
            .Filter = _
              "TSVファイル, テキストファイル (*.tsv,*.txt)|*.tsv;*.txt"
            .AddExtension = True
            .OverwritePrompt = True
            .DefaultExt = "txt"
            .FileName = DefaultFile
            .InitialDirectory = DirName
        End With
        ' The dialog is owned by the parent form when there is one, otherwise by this form.
        If ParentForm Is Nothing Then
            Result = SaveFileDialog.ShowDialog(Me)
        Else
            Result = SaveFileDialog.ShowDialog(ParentForm)
        End If
        If Result = DialogResult.OK Then
            DefaultFile = SaveFileDialog.FileName
        Else
            DefaultFile = ""
        End If

        If DefaultFile <> "" Then
            ResultsDirName = IO.Path.GetDirectoryName(DefaultFile)
            ResultsFileName = IO.Path.GetFileName(DefaultFile)
            ErrorText = SaveResults()
        End If
        Return ErrorText
    End Function

    ''' <summary>
    ''' Writes the inputs, port positions and a profile table to the current file. If no name has
    ''' been set, it uses the default name, which has no directory part, so the file lands in the
    ''' process's current directory. It returns the exception message, or "" on success.
    ''' </summary>
    Public Function SaveResults() As String
        Dim SrFilePath As String

        If FileName = "" Then
            SrFilePath = DefaultFileName(DataFilePath)
            ResultsDirName = IO.Path.GetDirectoryName(SrFilePath)
            ResultsFileName = IO.Path.GetFileName(SrFilePath)
        Else
            SrFilePath = IO.Path.Combine(ResultsDirName, ResultsFileName)
        End If

        Dim x As Double
        Dim y1 As Double, y2 As Double
        Dim Comp As Integer
        Dim Zone As Integer
        Dim rx As Double
        Dim rrx As Double
        Dim LoopLen As Double
        Dim re As Double

        Try
            Using SrFile As New IO.StreamWriter(SrFilePath)
                With SrFile
                    .WriteLine(ResultsFileDescription)
                    .WriteLine("")
                    .WriteLine("DataFile =" & vbTab & DataFilePath)
                    .WriteLine("")
                    .WriteLine("Number of components =" & vbTab & NumComp)
                    .WriteLine("")
                    For Comp = 1 To NumComp
                        .WriteLine( _
                           "Component [" & CompAlph(Comp) & "] =" & _
                           vbTab & CompName(Comp))
                        .WriteLine( _
                              "C Feed [" & CompAlph(Comp) & "] =" & _
                              vbTab & CF(Comp) & vbTab & "mol/m3 or kg/m3")
                        .WriteLine( _
                              "C Desorbent [" & CompAlph(Comp) & "] =" & _
                              vbTab & CD(Comp) & vbTab & "mol/m3 or kg/m3")
                    Next
                    ' Alpha and Beta are written in zone order 4 down to 1, labelled "I" to "IV"
                    ' through ZoneRoman.
                    For Comp = 1 To NumComp
                        For Zone = Nzone To 1 Step -1
                            .WriteLine( _
                                "alpha [" & CompAlph(Comp) & "," & ZoneRoman(Zone) & "] =" & _
                                 vbTab & Alpha(Zone, Comp))
                        Next
                    Next
                    For Comp = 1 To NumComp
                        For Zone = Nzone To 1 Step -1
                            .WriteLine( _
                                "beta [" & CompAlph(Comp) & "," & ZoneRoman(Zone) & "] =" & _
                                 vbTab & Beta(Zone, Comp))
                        Next
                    Next
                    .WriteLine("Fluid recycle =" & vbTab & FluidRecycle)
                    .WriteLine("")
                    For Zone = Nzone To 1 Step -1
                        .WriteLine("Length in zone " & ZoneRoman(Zone) & " =" _
                                   & vbTab & ZoneLength(Zone) & vbTab & "m")
                    Next Zone
                    For Zone = Nzone To 1 Step -1
                        .WriteLine("Interstitial fluid velocity in zone " & ZoneRoman(Zone) & " =" _
                                   & vbTab & v(Zone) & vbTab & "m/s")
                    Next Zone
                    .WriteLine("Interstitial solid velocity = " & vbTab & vS & vbTab & "m/s")
                    .WriteLine("")
                    .WriteLine("The following 'Position' is a distance from the solid inlet of zone I towards the upstream of the fluid.")

                    ' Port positions match the cumulative zone ends used in Calculate: Length(4),
                    ' Ldown, Ldown + Length(2) and TotalLength.
                    .WriteLine("The raffinate port is located between zones I and II at Position = " _
                          & Length(4) & " m.")
                    .WriteLine("The feed port is located between zones II and III at Position = " _
                          & Ldown & " m.")
                    .WriteLine("The extract port is located between zones III and IV at Position = " _
                          & Ldown + Length(2) & " m.")
                    .WriteLine("The desorbent port is located between zones IV and I at Position = " _
                          & Ldown + Lup & " m.")
                    .WriteLine("")
                    .WriteLine("Concentration profiles")
                    .Write("Position")
                    For Comp = 1 To NumComp
                        .Write(vbTab & "C [" & CompAlph(Comp) & "]")
                    Next
                    For Comp = 1 To NumComp
                        .Write(vbTab & "C* [" & CompAlph(Comp) & "]")
                    Next
                    .WriteLine("")
                    .Write("[m]")
                    For Comp = 1 To NumComp
                        .Write(vbTab & "[mol/m3 or kg/m3]")
                    Next
                    For Comp = 1 To NumComp
                        .Write(vbTab & "[mol/m3 or kg/m3]")
                    Next
                    .WriteLine("")

                    ' rrx adds up the lengths of the zones already written, so x continues across
                    ' zones.
                    rrx = 0
                    For Zone = Nzone To 1 Step -1

                        ' The 1% slack includes the end point of zones 3 and 1 but leaves it out
                        ' for zones 4 and 2. The 4/3 and 2/1 junctions are therefore written once,
                        ' while the feed junction between zones 3 and 2 is written for both sides.
                        If Zone = 3 OrElse Zone = 1 Then
                            re = 0.01 * ColLength
                        Else
                            re = -0.01 * ColLength
                        End If

                        ' Samples every tenth of a column length. Unlike Ctmb, each value is
                        ' recomputed from the zone's starting boundary, found through bc.
                        For LoopLen = 0 To Length(Zone) + re Step ColLength / 10
                            x = rrx + LoopLen
                            rx = LoopLen / Length(Zone)
                            .Write(x)
                            For Comp = 1 To NumComp
                                If Beta(Zone, Comp) = 1 Then
                                    ' Same profile formula as in Calculate, with rx as the
                                    ' fraction of the zone.
                                    y1 = Cbc(bc(Zone), Comp) + Alpha(Zone, Comp) * dCbc(bc(Zone), Comp) * rx
                                Else
                                    y1 = Cbc(bc(Zone), Comp) + (Kap(Zone, Comp) ^ rx - 1) / (1 - Beta(Zone, Comp)) * dCbc(bc(Zone), Comp)
                                End If
                                .Write(vbTab & y1)
                            Next

                            For Comp = 1 To NumComp
                                If Beta(Zone, Comp) = 1 Then
                                    ' The C* column uses Cbc − (1 − Kap^rx·β)/(1 − β)·dCbc, or the
                                    ' β = 1 form. At rx = 0 both forms give Cbc − dCbc.
                                    y2 = Cbc(bc(Zone), Comp) - (1 - Alpha(Zone, Comp) * rx) * dCbc(bc(Zone), Comp)
                                Else
                                    y2 = Cbc(bc(Zone), Comp) - (1 - Kap(Zone, Comp) ^ rx * Beta(Zone, Comp)) / (1 - Beta(Zone, Comp)) * dCbc(bc(Zone), Comp)
                                End If
                                .Write(vbTab & y2)
                            Next
                            .WriteLine("")

                        Next
                        rrx += Length(Zone)
                    Next

                    .Close()
                End With
            End Using
        Catch e As Exception
            ' The title is left unchanged when writing fails.
            Return e.Message
        End Try
        ' The title shows the file name only after a successful save. A stale mark stays, and
        ' clearing it restores the file name.
        Me.Text = FileName
        If Not Newest Then TitleText = "" : Newest = False
        Return ""
    End Function

    ''' <summary>
    ''' Takes the base name without directory or extension and appends "_Tmb.txt". Example: a data
    ''' file "run1.dat" gives "run1_Tmb.txt".
    ''' </summary>
    Private Function DefaultFileName(ByVal BaseFileName As String) _
                              As String
        Dim Name As String
        Name = IO.Path.GetFileNameWithoutExtension(BaseFileName)
        Name &= "_Tmb.txt"
        Return Name
    End Function
#End Region

End Class

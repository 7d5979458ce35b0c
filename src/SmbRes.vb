' Shows the results of a simulated moving bed run. Callers set the operating conditions through
' the properties, then call SetTmax, which derives the zone velocities and the simulated time and
' fills the grid-quality list; choosing a quality sets Nx and Nt. StartCalc runs Calculate, which
' sizes the shared result arrays, marks them empty with -1, and hands them, this form and a new
' SmbTab window to KfavSmbCol.StartSmbCalc. After each paint, a timer redraws three figures from
' those arrays: the profile along the column train and the extract and raffinate histories.
' SaveResults writes conditions and results as tab-separated text.
Imports VB = Microsoft.VisualBasic
Imports System.IO

Public Class SmbRes : Inherits System.Windows.Forms.Form

#Region " コード内で作成、コード内からのみ使われる変数 "

    Const Ver = "1.09"
    ''' <summary>
    ''' Upper bound for the per-component arrays, which are used from index 1; CompAlph supplies one
    ''' letter for each of these six components.
    ''' </summary>
    Const MaxNumComp = 6
    Const MaxMemTime = 20
    Const nZone = 4
    ''' <summary>
    ''' Multipliers applied to the minimum grid NxMin x NtMin for the Coarse, Medium and Fine
    ''' entries of the Quality list; Medium (2) is the one SetMinNxNt selects.
    ''' </summary>
    Const CoefCoarse = 1
    Const CoefMedium = 2
    Const CoefFine = 4
    ''' <summary>
    ''' Written as the first line of every results file.
    ''' </summary>
    Const ResultsFileDescription = "# SMB numerical simulation by the intermittent moving bed model"

    Dim NormalFont As New Font("Arial", 10, FontStyle.Bold)
    Dim SmallFont As New Font("Arial", 8, FontStyle.Bold)
    Public CalledFrom As SmbSetup
    Public InCalc As Boolean = False
    ''' <summary>
    ''' Splitter positions stored as fractions: profile panel width over client width, and extract
    ''' panel width over both transient panels together; SmbRes_Layout rescales the panels from
    ''' them.
    ''' </summary>
    Private xSpl1, xSpl2 As Single
    Private Nx, Nt, NxMin, NtMin As Integer
    ''' <summary>
    ''' Port letters indexed by column boundary, rebuilt by the ColsInZone setter and read by
    ''' DrawProFigure.
    ''' </summary>
    Private ColLabel(1) As String
    ''' <summary>
    ''' Momentary profile indexed by point within a column, column and component; reallocated in
    ''' Calculate, so these bounds only matter before the first run.
    ''' </summary>
    Private Cmom(10, 4, 1) As Double
    ''' <summary>
    ''' Profile snapshots with a fourth index per shift interval. Element (1,0,0,it) is -1 until
    ''' snapshot it is filled, (0,0,0,it) holds its time and (m,n,0,0) a grid position, as read by
    ''' the drawing and saving code.
    ''' </summary>
    Private Cpro(10, 4, 1, 1) As Double
    ''' <summary>
    ''' Outlet histories: column 0 holds the time in seconds, or -1 for a row not yet filled, and
    ''' columns 1..NumComp hold concentrations.
    ''' </summary>
    Private CtraExt(24, 1), CtraRaf(24, 1) As Double
    ''' <summary>
    ''' Cmax(k) normalizes component k, while Cmax(0) is the upper limit of the y axis shared by all
    ''' three figures; lambda holds the interstitial velocity of each zone.
    ''' </summary>
    Private Cmax(1), lambda(nZone) As Double
    Private dx, dt As Double
    Public Tmax As Double
    ''' <summary>
    ''' Tmax as computed by SetTmax or entered by the user, handed to the NumCond dialog as its
    ''' starting value.
    ''' </summary>
    Private Tmax0 As Double
    ''' <summary>
    ''' Number of stored points per column and number of stored snapshots, fixed in Calculate.
    ''' </summary>
    Private NxMem, NtMem As Integer
    Private tabConc As SmbTab
    ''' <summary>
    ''' Offset of the table window from this form's top-left corner, kept so the table follows the
    ''' form when it moves.
    ''' </summary>
    Private TabRelLocX, TabRelLocY As Integer
    ''' <summary>
    ''' Makes RelocateTable and Quality_SelectedIndexChanged return at once while this class moves
    ''' the table or sets the list selection itself.
    ''' </summary>
    Private DoNotHandleEvents As Boolean
    Dim CompAlph() As String = {"", "A", "B", "C", "D", "E", "F"}
    ''' <summary>
    ''' Maps internal zone indices 1..4 to the names IV..I used in the results file; internal zone 1
    ''' runs from the desorbent port to the extract port.
    ''' </summary>
    Dim ZoneRoman() As String = {"", "IV", "III", "II", "I"}

#End Region

#Region " プロパティとして実現されているもの "

    Dim ResultsDirName As String
    Dim ResultsFileName As String
    Dim DataFilePath As String
    ' プロジェクトファイルのパス
    Dim NumComp As Integer '成分の数
    Dim CompName(MaxNumComp) As String '成分名
    Dim IsothermType(MaxNumComp) As String '吸着等温式
    Dim Parameter1(MaxNumComp) As Double '吸着等温式の1つめのパラメータ
    Dim Parameter2(MaxNumComp) As Double '吸着等温式の2つめのパラメータ
    Dim aKfav(MaxNumComp) As Double '物質移動係数(Kfav)
    Dim CF(MaxNumComp) As Double 'フィード濃度
    Dim CD(MaxNumComp) As Double 'デソーベント濃度
    Dim C0(MaxNumComp) As Double '充填濃度
    Dim AdsName As String '吸着剤の名称
    Dim DesName As String 'デソーベントの名称
    Dim Diameter As Double 'カラム直径（m）
    Dim Length As Double 'カラム長（m）
    Dim Porosity As Double 'カラム空隙率
    ''' <summary>
    ''' Filled through ColsInZone for indices 1..4; index 0 is unused.
    ''' </summary>
    Dim nCol(nZone) As Integer 'ゾーンごとのカラム数
    Dim ntot As Integer 'カラム総数
    Dim Q(nZone) As Double 'ゾーンごとの流量（m3/s)
    Dim TShift As Double 'デバイスシフト（s)
    ''' <summary>
    ''' -1 before any calculation, 1 after Calculate, 0 after a successful save; exposed through
    ''' ResultsChanged.
    ''' </summary>
    Dim Modified As Integer = -1
    Public FluidRecycle As Boolean 'フルイド・リサイクル

#End Region

#Region " VB6_fromによって作成、自分では書き込めない部分 "

#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region

#End Region

#Region " プロパティとその浸透メソッドの定義 "

    Property DirName() As String
        Get
            DirName = ResultsDirName
        End Get
        Set(ByVal Value As String)
            ResultsDirName = Value
        End Set
    End Property

    Property FileName() As String
        Get
            FileName = ResultsFileName
        End Get
        Set(ByVal Value As String)
            ResultsFileName = Value
        End Set
    End Property

    Property DataFile() As String
        Get
            DataFile = DataFilePath
        End Get
        Set(ByVal Value As String)
            DataFilePath = Value
        End Set
    End Property

    Property NumComponent() As Integer
        Get
            NumComponent = NumComp
        End Get
        Set(ByVal Value As Integer)
            NumComp = Value
        End Set
    End Property

    ''' <summary>
    ''' Default property, so the form can be indexed by component number; like the other
    ''' per-component properties it has no range check.
    ''' </summary>
    Default Property ComponentName(ByVal iCom As Integer) As String
        Get
            ComponentName = CompName(iCom)
        End Get
        Set(ByVal Value As String)
            CompName(iCom) = Value
        End Set
    End Property

    Property Isotherm(ByVal iCom As Integer) As String
        Get
            Isotherm = IsothermType(iCom)
        End Get
        Set(ByVal Value As String)
            IsothermType(iCom) = Value
        End Set
    End Property

    Property IsothermParameter1(ByVal iCom As Integer) As Double
        Get
            IsothermParameter1 = Parameter1(iCom)
        End Get
        Set(ByVal Value As Double)
            Parameter1(iCom) = Value
        End Set
    End Property

    Property IsothermParameter2(ByVal iCom As Integer) As Double
        Get
            IsothermParameter2 = Parameter2(iCom)
        End Get
        Set(ByVal Value As Double)
            Parameter2(iCom) = Value
        End Set
    End Property

    Property Kfav(ByVal iCom As Integer) As Double
        Get
            Kfav = aKfav(iCom)
        End Get
        Set(ByVal Value As Double)
            aKfav(iCom) = Value
        End Set
    End Property

    Property ConcFeed(ByVal iCom As Integer) As Double
        Get
            ConcFeed = CF(iCom)
        End Get
        Set(ByVal Value As Double)
            CF(iCom) = Value
        End Set
    End Property

    Property ConcDesorbent(ByVal iCom As Integer) As Double
        Get
            ConcDesorbent = CD(iCom)
        End Get
        Set(ByVal Value As Double)
            CD(iCom) = Value
        End Set
    End Property

    Property ConcPrecharge(ByVal iCom As Integer) As Double
        Get
            ConcPrecharge = C0(iCom)
        End Get
        Set(ByVal Value As Double)
            C0(iCom) = Value
        End Set
    End Property

    Property DesorbentName() As String
        Get
            DesorbentName = DesName
        End Get
        Set(ByVal Value As String)
            DesName = Value
        End Set
    End Property

    Property AdsorbentName() As String
        Get
            AdsorbentName = AdsName
        End Get
        Set(ByVal Value As String)
            AdsName = Value
        End Set
    End Property

    Property ColDiameter() As Double
        Get
            ColDiameter = Diameter
        End Get
        Set(ByVal Value As Double)
            Diameter = Value
        End Set
    End Property

    Property ColLength() As Double
        Get
            ColLength = Length
        End Get
        Set(ByVal Value As Double)
            Length = Value
        End Set
    End Property

    Property BedPorosity() As Double
        Get
            BedPorosity = Porosity
        End Get
        Set(ByVal Value As Double)
            Porosity = Value
        End Set
    End Property

    Property ColsInZone(ByVal n As Integer) As Integer
        Get
            ColsInZone = nCol(n)
        End Get
        Set(ByVal Value As Integer)
            ' Indices outside 1..4 are ignored. Each call recomputes ntot and rebuilds every label
            ' from all four zone counts, so the labels are right only once all zones are set.
            ' FluidRecycle must already be set for the last label to read C rather than L.
            If (1 <= n And n <= nZone) Then
                nCol(n) = Value
                ntot = nCol(1) + nCol(2) + nCol(3) + nCol(4)
                ReDim ColLabel(ntot)
                ' Example with 2 columns per zone: ntot = 8, with D at 0, E at 2, F at 4, R at 6
                ' and C or L at 8; all other entries stay empty and get no port line in the
                ' profile figure.
                ColLabel(0) = "D"
                ColLabel(nCol(1)) = "E"
                ColLabel(nCol(1) + nCol(2)) = "F"
                ColLabel(nCol(1) + nCol(2) + nCol(3)) = "R"
                If (FluidRecycle) Then
                    ColLabel(ntot) = "C"
                Else
                    ColLabel(ntot) = "L"
                End If
            End If
        End Set
    End Property

    Property FlowRate(ByVal n As Integer) As Double
        Get
            FlowRate = Q(n)
        End Get
        Set(ByVal Value As Double)
            Q(n) = Value
        End Set
    End Property

    Property ShiftInterval() As Double
        Get
            ShiftInterval = TShift
        End Get
        Set(ByVal Value As Double)
            TShift = Value
        End Set
    End Property

    Property Description() As String
        Get
            Description = Conditions.Text
        End Get
        Set(ByVal Value As String)
            ' Assigning vbCrLf builds a summary from the first isotherm parameter and the Kfav of
            ' each component, one line each; any other value replaces the text as it is.
            If (Value = vbCrLf) Then
                Conditions.Text = "K = " & ComSub.Approx(Parameter1(1), 4)
                Dim i As Integer
                For i = 2 To NumComp
                    Conditions.Text &= ", " & ComSub.Approx(Parameter1(i), 4)
                Next
                Conditions.Text &= vbCrLf
                Conditions.Text &= "Kfav = " & ComSub.Approx(aKfav(1), 4)
                For i = 2 To NumComp
                    Conditions.Text &= ", " & ComSub.Approx(aKfav(i), 4)
                Next
                Conditions.Text &= " s-1" & vbCrLf
            Else
                Conditions.Text = Value
            End If
        End Set
    End Property

    ReadOnly Property ResultsChanged() As Integer
        Get
            ResultsChanged = Modified
        End Get
    End Property

    ReadOnly Property Help() As String
        Get
            Help = Me.Name + vbCrLf + "(Smb " + Ver + ")" + vbCrLf + _
                "(C) 2005 Hanako Sample"
        End Get
    End Property

#End Region

#Region " プロパティに関連したメソッド "

    ''' <summary>
    ''' Uses flow rates, diameter, porosity, column counts and TShift, so all of them must be set
    ''' first; SetMinNxNt then relies on the lambda computed here.
    ''' </summary>
    Sub SetTmax()
        Dim j As Integer
        For j = 1 To nZone
            ' Interstitial velocity is flow over the cross-section pi D^2/4, divided by porosity.
            ' Example: Q = 1e-6 m3/s and D = 0.01 m give 7.854e-5 m2 and 0.01273 m/s, which is
            ' 0.0318 m/s at porosity 0.4.
            lambda(j) = Q(j) / (Math.PI * Diameter * Diameter / 4) / Porosity
        Next

        ' Simulated time covers ten full cycles of ntot shifts; for example, 8 columns with 600 s
        ' shifts give 48000 s.
        Tmax = ntot * TShift * 10
        Tmax0 = Tmax
        SetMinNxNt()
    End Sub

    ''' <summary>
    ''' Calculate does not return until the run ends, so the button shows Stop and InCalc stays true
    ''' for that whole time; Quality is locked so the grid cannot change during the run.
    ''' </summary>
    Sub StartCalc()
        Quality.Enabled = False
        Calc.Text = "&Stop"
        Calc.ImageIndex = 1
        Calc.Refresh()
        InCalc = True
        Calculate()
        Quality.Enabled = True
        Calc.Text = "&Start"
        Calc.ImageIndex = 0
        Calc.Enabled = True
        InCalc = False
    End Sub

    ''' <summary>
    ''' Only clears InCalc and disables the button; the run ends inside Calculate, and StartCalc
    ''' re-enables the button afterwards.
    ''' </summary>
    Sub StopCalc()
        InCalc = False
        Calc.Enabled = False
    End Sub

#End Region

#Region " RelocateTable "

    ''' <summary>
    ''' Records the table window's offset from this form. It does nothing before a table exists or
    ''' while SmbRes_LocationChanged is moving the table itself.
    ''' </summary>
    Sub RelocateTable(ByVal TabLeft As Integer, ByVal TabTop As Integer)
        If (tabConc Is Nothing) Then Exit Sub
        If (DoNotHandleEvents) Then Exit Sub
        TabRelLocX = TabLeft - Me.Left
        TabRelLocY = TabTop - Me.Top
    End Sub

#End Region

#Region " フォーム関係のイベントハンドラ "

    Private Sub SmbRes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The width beside the profile panel and both splitters is shared evenly between the two
        ' transient panels, and the resulting fractions are stored for SmbRes_Layout.
        TransientExtPanel.Width = _
            (ClientRectangle.Width - ProfilePanel.Width - Splitter1.Width - Splitter2.Width) \ 2
        xSpl1 = ProfilePanel.Width / ClientRectangle.Width
        xSpl2 = TransientExtPanel.Width / (TransientRafPanel.Width + TransientExtPanel.Width)
        Quality.Text = "Medium"
        ' These -1 markers and Cmax(0) = 1 let the figures draw empty axes from 0 to 1 before any
        ' calculation.
        Cpro(1, 0, 0, 0) = -1
        CtraExt(0, 0) = -1
        CtraRaf(0, 0) = -1
        Cmax(0) = 1
        Description = vbCrLf
    End Sub

    Private Sub SmbRes_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles MyBase.Layout
        ' Below the minimum size, a normal window is enlarged and a maximized one is set back to
        ' normal.
        If (Me.WindowState = FormWindowState.Normal) Then
            If Width < MinimumSize.Width Then
                ParentForm.SuspendLayout()
                Width = MinimumSize.Width
                ParentForm.ResumeLayout()
            End If
            If Height < MinimumSize.Height Then
                Height = MinimumSize.Height
            End If
        ElseIf (Me.WindowState = FormWindowState.Maximized) Then
            If (Width < MinimumSize.Width Or Height < MinimumSize.Height) Then
                Me.WindowState = FormWindowState.Normal
            End If
        End If
        ' Panel widths are rescaled from the stored fractions, so the split keeps its proportions
        ' as the form is resized.
        ProfilePanel.Width = ClientRectangle.Width * xSpl1
        TransientExtPanel.Width = (TransientRafPanel.Width + TransientExtPanel.Width) * xSpl2
        Conditions.Width = ClientRectangle.Width - Conditions.Left
    End Sub

    Private Sub SmbRes_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LocationChanged
        If (tabConc Is Nothing) Then Exit Sub
        ' The table is minimized together with this form; otherwise it is restored and moved by
        ' the stored offset, with DoNotHandleEvents set so that RelocateTable does not overwrite
        ' the offset during the move.
        If (Me.WindowState = FormWindowState.Minimized) Then
            tabConc.WindowState = FormWindowState.Minimized
        Else
            tabConc.WindowState = FormWindowState.Normal
            DoNotHandleEvents = True
            tabConc.Location = _
                New Point(Me.Left + TabRelLocX, Me.Top + TabRelLocY)
            DoNotHandleEvents = False
        End If
    End Sub

    Private Sub SmbRes_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' While a run is active, closing is refused and only the stop signal is given; the form
        ' can be closed once Calculate has returned.
        If (InCalc) Then
            InCalc = False
            Calc.Enabled = False
            Quality.Enabled = False
            e.Cancel = True
        End If
    End Sub

    Private Sub Calc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Calc.Click
        If (InCalc = True) Then
            StopCalc()
        Else
            StartCalc()
        End If
    End Sub

#End Region

#Region " パネル関係のイベントハンドラ "

    Private Sub Panels_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles TransientExtPanel.Layout, ProfilePanel.Layout, TransientRafPanel.Layout
        ' This runs after a splitter is dragged: it evens out the transient panels again and
        ' stores the new fractions. It is skipped while minimized so the stored fractions are
        ' kept.
        If (Me.WindowState = FormWindowState.Minimized) Then Exit Sub
        TransientExtPanel.Width = _
            (ClientRectangle.Width - ProfilePanel.Width - Splitter1.Width - Splitter2.Width) \ 2
        xSpl1 = ProfilePanel.Width / ClientRectangle.Width
        xSpl2 = TransientExtPanel.Width / (TransientRafPanel.Width + TransientExtPanel.Width)
    End Sub

    Private Sub Panels_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TransientExtPanel.Paint, ProfilePanel.Paint, TransientRafPanel.Paint
        ' Paint only arms the timer; all three figures are drawn on its next tick, so paints that
        ' arrive within 250 ms lead to a single redraw.
        Timer.Interval = 250
        Timer.Enabled = True
    End Sub

    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick
        ' Disabled first so that each arming produces only one redraw.
        Timer.Enabled = False
        DrawProFigure()
        DrawTraExtFigure()
        DrawTraRafFigure()
    End Sub

#End Region

    Sub Calculate()

        ' Passes the grid chosen through the Quality list; Quality_SelectedIndexChanged compares
        ' Nt after this same call, so the values used below may differ from those passed.
        KfavSmbCol.SetPara1L(NumComp, IsothermType, Parameter1, Parameter2, CF, aKfav, lambda, _
                 Porosity, Length, TShift, Nx, Nt)
        Dim k As Integer
        Dim it, i As Integer
        ' The decimal exponent of Tmax sets the table's time format: 36000 s gives k = 4 and
        ' "#####.0", 500 s gives k = 2 and "###.000", and k of 5 or more gives no decimals.
        k = VB.Int(Math.Log10(Tmax))
        ' A new table window is opened for each run and passed to StartSmbCalc; it is hidden and
        ' disposed once the run returns.
        tabConc = New SmbTab()
        With tabConc
            .MdiParent = Me.MdiParent
            .CalledFrom = Me
            .NumComponents = NumComp
            For i = 1 To NumComp
                .CompName(i).Text = CompName(i)
            Next
            .Text = Me.Text & " (" & Nx & "x" & Nt & ")"
            If (k < 5) Then
                .TimeFmt = StrDup(k + 1, "#") + "." + StrDup(5 - k, "0")
            Else
                .TimeFmt = StrDup(k + 1, "#")
            End If
            Dim x0, y0 As Integer
            x0 = Me.Left + Conditions.Left
            ' The table goes 24 pixels above this form. When that is above the screen top it is
            ' set to 0, unless that leaves less than 16 pixels between the two; then it sits
            ' exactly 16 pixels above the form's top.
            y0 = Me.Top - 24
            If (y0 < 0) Then
                y0 = 0
                If (Me.Top - y0 < 16) Then
                    y0 = Me.Top - 16
                End If
            End If
            .Location = New Point(x0, y0)
            .Show()
        End With
        Calc.Focus()
        ' NxMem is Nx divided by the smallest n that brings it to 100 or less, plus one when Nx is
        ' not a multiple of n. Example: Nx = 250 gives n = 3 and 250 \ 3 = 83, and the remainder
        ' of 1 makes NxMem 84.
        Dim n As Integer = 1
        NxMem = Nx \ n
        While (NxMem > 100)
            n += 1
            NxMem = Nx \ n
        End While
        If (Nx Mod n <> 0) Then
            NxMem += 1
        End If
        ' One snapshot per shift interval; with the Tmax from SetTmax this is 10 * ntot.
        NtMem = Math.Ceiling(Tmax / TShift)
        ' ReDim discards the previous run's results, and these new arrays are the ones handed to
        ' StartSmbCalc below.
        ReDim Cmom(NxMem, ntot, NumComp)
        ReDim Cpro(NxMem, ntot, NumComp, NtMem)
        ReDim CtraExt(NtMem, NumComp)
        ReDim CtraRaf(NtMem, NumComp)
        ReDim Cmax(NumComp)

        ' Marks every snapshot and every outlet row as unfilled; drawing and saving stop at the
        ' first -1.
        For it = 0 To NtMem
            Cpro(1, 0, 0, it) = -1
        Next it
        For i = 0 To CtraExt.GetUpperBound(0)
            CtraExt(i, 0) = -1
            CtraRaf(i, 0) = -1
        Next i
        Cmax(0) = 1
        ' Each component is normalized by the larger of its desorbent and feed concentrations, or
        ' by 1 when both are zero, so the drawing code never divides by zero.
        For i = 1 To NumComp
            If (CD(i) > CF(i)) Then
                Cmax(i) = CD(i)
            Else
                Cmax(i) = CF(i)
            End If
            If Cmax(i) = 0 Then Cmax(i) = 1
        Next
        ' Receives all result arrays, this form and the table; Calculate continues only after it
        ' returns.
        KfavSmbCol.StartSmbCalc("", Me.Text, NumComp, IsothermType, Parameter1, _
                   Parameter2, aKfav, lambda, FluidRecycle, Porosity, nCol, _
                   Length, TShift, Tmax, Nx, Nt, _
                   NxMem, NtMem, C0, CD, CF, Cmom, Cpro, CtraExt, CtraRaf, Me, tabConc)
        With tabConc
            .Hide()
            .Dispose()
        End With
        ' Marks the results as unsaved for ResultsChanged.
        Modified = 1
    End Sub

    Sub DrawProFigure()
        ' Draws the profile along the column train from Cmom or Cpro, normalized by Cmax, with x
        ' running from 0 to ntot column lengths and y from 0 to Cmax(0).
        Dim GR As Graphics = ProfilePanel.CreateGraphics
        Static cLeft, cWidth, cCenter, pHeight, rTop, rHeight, rNeg, rCenter, scaleC0, scaleR0 As Integer
        Static rectFG As Rectangle
        Static AllSnapshotsFilled, LastOne As Boolean
        Dim x1, y1, x2, y2, k, n, m, it, col As Integer
        Dim x, y As Single
        Dim xLow, xHigh, xRange, dxpix, dxTick, dxLabel, xEps As Single
        Dim yLow, yHigh, yRange, dypix, dyTick, dyLabel, yEps, yClipLow, yClipHigh As Single
        Dim YMax As Double
        Dim DotPen, Pen1 As Pen
        Dim label0 As String
        cLeft = 46  'The left margin of a figure in pixels
        cWidth = ProfilePanel.Width - 60
        cCenter = cLeft + cWidth \ 2
        pHeight = ProfilePanel.Height
        rTop = 8  'The upper margin of a figure in pixels
        rHeight = pHeight - 48
        rNeg = 0 - rHeight
        rCenter = rTop + rHeight \ 2
        Static bg As New SolidBrush(Color.White)
        scaleC0 = cLeft
        scaleR0 = rTop + rHeight
        rectFG = New Rectangle(cLeft, rTop, cWidth, rHeight)
        'Calculate x and y increments.
        xLow = 0
        xHigh = ntot
        xRange = xHigh - xLow
        dxpix = cWidth / xRange
        dxLabel = 1
        dxTick = 1
        yLow = 0
        yHigh = CSng(Cmax(0))
        yRange = yHigh - yLow
        ' dypix is negative because screen y grows downward: with rHeight = 200 and Cmax(0) = 1, a
        ' value of 0.5 lands 100 pixels above the axis line at scaleR0.
        dypix = rNeg / yRange
        ' Tick spacing is ComSub.Approx of a tenth of the y range, with a label on every fifth
        ' tick.
        dyTick = CSng(ComSub.Approx(yHigh / 10, 1))
        dyLabel = dyTick * 5
        ' yClipLow and yClipHigh are the values at the panel's bottom and top edges. scaleR0 is 40
        ' pixels above the bottom, so a 248-pixel panel with Cmax(0) = 1 gives -0.2 and 1.04.
        yClipLow = yLow + (pHeight - scaleR0) / dypix
        yClipHigh = yLow + (0 - scaleR0) / dypix
        ' Small tolerances let the loops over Single values reach the last tick despite rounding.
        xEps = 0.01 * dxTick
        yEps = 0.01 * dyTick
        With GR
            .Clear(Color.Ivory)
            .FillRectangle(bg, rectFG)
            .DrawRectangle(System.Drawing.Pens.Black, rectFG)
            DummyString.Font = NormalFont
            FigSub.HString("Position", DummyString, Brushes.Black, cCenter, scaleR0 + 24, GR)
            FigSub.VString("C/C   [-]", DummyString, Brushes.Black, 12, rCenter, GR)
            DummyString.Font = SmallFont
            ' A small F is drawn beside the axis title as the subscript of C.
            FigSub.VString("F", DummyString, Brushes.Black, 16, rCenter, GR)
            'Scale marks on each axis
            For x = xLow To xHigh + xEps Step dxTick
                x1 = scaleC0 + (x - xLow) * dxpix
                .DrawLine(Pens.Black, x1, scaleR0, x1, scaleR0 - 5)
                .DrawLine(Pens.Black, x1, scaleR0 + rNeg, x1, scaleR0 + rNeg + 5)
            Next 'x
            For y = yLow To yHigh + yEps Step dyTick
                y1 = scaleR0 + (y - yLow) * dypix
                .DrawLine(Pens.Black, scaleC0, y1, scaleC0 + 5, y1)
                .DrawLine(Pens.Black, scaleC0 + cWidth, y1, scaleC0 + cWidth - 5, y1)
            Next 'y
        End With
        DotPen = New Pen(Color.LightGray)
        DotPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
        With GR
            DummyString.Font = NormalFont
            For x = xLow To xHigh + xEps Step dxLabel
                x1 = scaleC0 + (x - xLow) * dxpix
                ' Labels are read at index ntot - x, so boundary j of ColLabel is drawn at x =
                ' ntot - j: D at the right edge and C or L at the left. Non-empty labels inside
                ' the axis also get a dotted vertical line.
                label0 = ColLabel(CInt(ntot - x))
                FigSub.HString(label0, DummyString, Brushes.Black, x1, scaleR0 + 10, GR)
                If (label0 <> "" AndAlso x > xLow AndAlso x < xHigh) Then
                    .DrawLine(DotPen, x1, scaleR0, x1, scaleR0 + rNeg)
                End If
            Next 'x
            For y = yLow To yHigh + yEps Step dyLabel
                y1 = scaleR0 + (y - yLow) * dypix
                FigSub.HString(Format(y, "0.#"), DummyString, Brushes.Black, 34, y1, GR)
            Next 'y
        End With 'GR
        DotPen.Dispose()
        Application.DoEvents()
        ' Before a run, or before its first snapshot, only the frame is drawn.
        If (Cpro(1, 0, 0, 0) = -1) Then GR.Dispose() : Exit Sub
        With GR
            ' The checkbox in the table window chooses the momentary profile Cmom over the stored
            ' snapshots.
            If tabConc.MomentaryOutput.Checked Then
                YMax = Cmax(0)
                For k = 1 To NumComp
                    Pen1 = New Pen(FigSub.CompColor(k, False))
                    y = Cmom(0, 1, k) / Cmax(k)
                    x1 = scaleC0 + cWidth
                    y1 = scaleR0 + (y - yLow) * dypix
                    For n = 1 To ntot
                        ' Column n spans x from ntot - n + 1 down to ntot - n, with point m at
                        ' fraction m / NxMem from its right end, so column 1 is rightmost; one
                        ' polyline runs through all columns starting at the right edge.
                        col = ntot - n + 1
                        For m = 0 To NxMem
                            y = Cmom(m, n, k) / Cmax(k)
                            ' YMax keeps the largest normalized value seen, for the rescaling
                            ' after the loops.
                            If (y > YMax) Then YMax = y
                            x = col - m / NxMem
                            x2 = scaleC0 + (x - xLow) * dxpix
                            ' Values beyond the clip limits get a fixed panel-edge coordinate
                            ' instead of being scaled.
                            If (y < yClipLow) Then
                                y2 = 0
                            ElseIf (y > yClipHigh) Then
                                y2 = pHeight
                            Else
                                y2 = scaleR0 + (y - yLow) * dypix
                            End If
                            .DrawLine(Pen1, x1, y1, x2, y2)
                            x1 = x2
                            y1 = y2
                        Next
                    Next
                    Pen1.Dispose()
                Next
            Else
                ' Once the last snapshot is filled, every snapshot is drawn; until then only the
                ' latest filled one is drawn, recognized as the one followed by -1 or at the final
                ' index.
                AllSnapshotsFilled = Cpro(1, 0, 0, NtMem) >= 0
                YMax = Cmax(0)
                For it = 0 To NtMem
                    If (Cpro(1, 0, 0, it) < 0) Then Exit For
                    LastOne = (it = NtMem) OrElse (Cpro(1, 0, 0, it + 1) < 0)
                    If (LastOne OrElse AllSnapshotsFilled) Then
                        For k = 1 To NumComp
                            ' When every snapshot is drawn, the colour flag is true for all
                            ' snapshots except the final one.
                            Pen1 = New Pen(FigSub.CompColor(k, AllSnapshotsFilled And it < NtMem))
                            y = Cpro(0, 1, k, it) / Cmax(k)
                            x1 = scaleC0 + cWidth
                            y1 = scaleR0 + (y - yLow) * dypix
                            For n = 1 To ntot
                                col = ntot - n + 1
                                For m = 0 To NxMem
                                    y = Cpro(m, n, k, it) / Cmax(k)
                                    If (y > YMax) Then YMax = y
                                    x = col - m / NxMem
                                    x2 = scaleC0 + (x - xLow) * dxpix
                                    If (y < yClipLow) Then
                                        y2 = 0
                                    ElseIf (y > yClipHigh) Then
                                        y2 = pHeight
                                    Else
                                        y2 = scaleR0 + (y - yLow) * dypix
                                    End If
                                    .DrawLine(Pen1, x1, y1, x2, y2)
                                    x1 = x2
                                    y1 = y2
                                Next
                            Next
                            Pen1.Dispose()
                        Next
                    End If
                Next
            End If
            ' The new axis limit is capped at 10, otherwise it is ComSub.Approx of the largest
            ' value to 2. A change updates the shared Cmax(0) and repaints, which through the
            ' timer redraws all three figures with the new limit.
            If (YMax > 10) Then
                YMax = 10
            Else
                YMax = ComSub.Approx(YMax, 2)
            End If
            If (YMax <> Cmax(0)) Then
                Cmax(0) = YMax
                ProfilePanel.Refresh()
            End If
        End With
        GR.Dispose()
        Application.DoEvents()
    End Sub

    Sub DrawTraExtFigure()
        ' Plots extract concentrations over time from CtraExt, each normalized by its Cmax, on a
        ' time axis from 0 to Tmax labelled in minutes and a y axis shared with the other figures
        ' through Cmax(0).
        Dim GR As Graphics = TransientExtPanel.CreateGraphics
        Static cLeft, cWidth, cCenter, pHeight, rTop, rHeight, rNeg, rCenter, scaleC0, scaleR0 As Integer
        Static rectFG As Rectangle
        Dim x1, y1, x2, y2, k, i As Integer
        Dim tm, y As Single
        Dim tLow, tHigh, tRange, dxpix, dtTick, dtLabel, tEps As Single
        Dim yLow, yHigh, yRange, dypix, dyTick, dyLabel, yEps, yClipLow, yClipHigh As Single
        Dim Pen1 As Pen
        cLeft = 46  'The left margin of a figure in pixels
        cWidth = TransientExtPanel.Width - 60
        cCenter = cLeft + cWidth \ 2
        pHeight = TransientExtPanel.Height
        rTop = 8  'The upper margin of a figure in pixels
        rHeight = pHeight - 48
        rNeg = 0 - rHeight
        rCenter = rTop + rHeight \ 2
        Static bg As New SolidBrush(Color.White)
        scaleC0 = cLeft
        scaleR0 = rTop + rHeight
        rectFG = New Rectangle(cLeft, rTop, cWidth, rHeight)
        tLow = 0
        tHigh = CSng(Tmax)
        tRange = tHigh - tLow
        dxpix = cWidth / tRange
        ' The tick step is 60 s times a power of ten chosen for roughly 30 pixels per tick.
        ' Example: Tmax = 36000 s and cWidth = 500 give 36, whose log10 of 1.56 rounds to 2, so
        ' ticks are 6000 s (100 min) apart.
        dtTick = CSng(60 * 10 ^ Math.Round(Math.Log10(Tmax / cWidth * 30 / 60)))
        With GR
            DummyString.Font = NormalFont
            ' The largest label is put into DummyString and its width is measured; the label step
            ' is the number of ticks that width plus 20% needs. Ticks 6000 s apart are 83.3 pixels
            ' apart, so a label under 69 pixels gives one label per tick.
            DummyString.Text = Math.Round(tHigh / dtTick, 0) * dtTick
            tm = cWidth / tHigh * dtTick
            tm = Math.Ceiling(DummyString.Width / tm * 1.2)
            If (tm <= 2) Then
                dtLabel = dtTick * tm
            Else
                ' Above two ticks per label, the count is rounded up to a multiple of 5 and
                ' limited to what fits in the time range.
                dtLabel = dtTick * Math.Ceiling(tm / 5) * 5
                If (dtLabel > tRange) Then dtLabel = dtTick * VB.Int(tRange / dtTick)
            End If
            ' Ticks more than 50 pixels apart are halved after the label step is fixed, so in the
            ' example the labels fall on every second 3000 s tick.
            If (dtTick * cWidth / tHigh > 50) Then
                dtTick = dtTick / 2
            End If
            yLow = 0
            yHigh = CSng(Cmax(0))
            yRange = yHigh - yLow
            dypix = rNeg / yRange
            dyTick = CSng(ComSub.Approx(yHigh / 10, 1))
            dyLabel = dyTick * 5
            yClipLow = yLow + (pHeight - scaleR0) / dypix
            yClipHigh = yLow + (0 - scaleR0) / dypix
            tEps = 0.01 * dtTick
            yEps = 0.01 * dyTick
            .Clear(Color.Ivory)
            .FillRectangle(bg, rectFG)
            .DrawRectangle(Pens.Black, rectFG)
            DummyString.Font = NormalFont
            FigSub.HString("time [min]", DummyString, Brushes.Black, cCenter, scaleR0 + 24, GR)
            FigSub.VString("C  /C   [-]", DummyString, Brushes.Black, 12, rCenter, GR)
            DummyString.Font = SmallFont
            FigSub.VString("E", DummyString, Brushes.Black, 16, rCenter + 16, GR)
            FigSub.VString("F", DummyString, Brushes.Black, 16, rCenter - 5, GR)
            'Scale marks on each axis
            For tm = tLow To tHigh + tEps Step dtTick
                x1 = scaleC0 + (tm - tLow) * dxpix
                x2 = x1
                y1 = scaleR0
                y2 = y1 - 5
                .DrawLine(Pens.Black, x1, y1, x2, y2)
                y1 = scaleR0 + rNeg
                y2 = y1 + 5
                .DrawLine(Pens.Black, x1, y1, x2, y2)
            Next 'tm
            For y = yLow To yHigh + yEps Step dyTick
                y1 = scaleR0 + (y - yLow) * dypix
                y2 = y1
                x1 = scaleC0
                x2 = x1 + 5
                .DrawLine(Pens.Black, x1, y1, x2, y2)
                x1 = scaleC0 + cWidth
                x2 = x1 - 5
                .DrawLine(Pens.Black, x1, y1, x2, y2)
            Next 'y
            'Labels on each axis
            DummyString.Font = NormalFont
            For tm = tLow To tHigh + tEps Step dtLabel
                x1 = scaleC0 + (tm - tLow) * dxpix
                FigSub.HString(Format(tm / 60, "0.#"), DummyString, Brushes.Black, x1, scaleR0 + 10, GR)
            Next 'tm
            For y = yLow To yHigh + yEps Step dyLabel
                y1 = scaleR0 + (y - yLow) * dypix
                FigSub.HString(Format(y, "0.#"), DummyString, Brushes.Black, 34, y1, GR)
            Next 'y
        End With
        Application.DoEvents()
        If (CtraExt(0, 0) = -1) Then GR.Dispose() : Exit Sub
        For k = 1 To NumComp
            Pen1 = New Pen(FigSub.CompColor(k, False))
            x1 = scaleC0
            ' Each curve starts at the left edge with the concentration in row 0, then follows
            ' rows until the first whose time is -1.
            y1 = scaleR0 + (CtraExt(0, k) / Cmax(k) - yLow) * dypix
            For i = 1 To CtraExt.GetUpperBound(0)
                If (CtraExt(i, 0) = -1) Then Exit For
                ' The time column is converted to pixels with the same scale as the ticks.
                x2 = scaleC0 + (CtraExt(i, 0) - tLow) * dxpix
                y = CtraExt(i, k) / Cmax(k)
                If (y < yClipLow) Then
                    y2 = 0
                ElseIf (y > yClipHigh) Then
                    y2 = pHeight
                Else
                    y2 = scaleR0 + (y - yLow) * dypix
                End If
                With GR
                    .DrawLine(Pen1, x1, y1, x2, y2)
                    x1 = x2
                    y1 = y2
                End With
            Next i
            Pen1.Dispose()
        Next k
        GR.Dispose()
        Application.DoEvents()
    End Sub

    Sub DrawTraRafFigure()
        ' Same layout, scaling and clipping as DrawTraExtFigure, applied to CtraRaf on
        ' TransientRafPanel with R in place of E in the axis title; a change to one figure's
        ' scaling needs the same change here.
        Dim GR As Graphics = TransientRafPanel.CreateGraphics
        Static cLeft, cWidth, cCenter, pHeight, rTop, rHeight, rNeg, rCenter, scaleC0, scaleR0 As Integer
        Static rectFG As Rectangle
        Dim x1, y1, x2, y2, k, i As Integer
        Dim tm, y As Single
        Dim tLow, tHigh, tRange, dxpix, dtTick, dtLabel, tEps As Single
        Dim yLow, yHigh, yRange, dypix, dyTick, dyLabel, yEps, yClipLow, yClipHigh As Single
        Dim Pen1 As Pen
        cLeft = 46  'The left margin of a figure in pixels
        cWidth = TransientRafPanel.Width - 60
        cCenter = cLeft + cWidth \ 2
        pHeight = TransientRafPanel.Height
        rTop = 8  'The upper margin of a figure in pixels
        rHeight = pHeight - 48
        rNeg = 0 - rHeight
        rCenter = rTop + rHeight \ 2
        Static bg As New SolidBrush(Color.White)
        scaleC0 = cLeft
        scaleR0 = rTop + rHeight
        rectFG = New Rectangle(cLeft, rTop, cWidth, rHeight)
        tLow = 0
        tHigh = CSng(Tmax)
        tRange = tHigh - tLow
        dxpix = cWidth / tRange
        dtTick = CSng(60 * 10 ^ Math.Round(Math.Log10(Tmax / cWidth * 30 / 60)))
        With GR
            DummyString.Font = NormalFont
            DummyString.Text = Math.Round(tHigh / dtTick, 0) * dtTick
            tm = cWidth / tHigh * dtTick
            tm = Math.Ceiling(DummyString.Width / tm * 1.2)
            If (tm <= 2) Then
                dtLabel = dtTick * tm
            Else
                dtLabel = dtTick * Math.Ceiling(tm / 5) * 5
                If (dtLabel > tRange) Then dtLabel = dtTick * VB.Int(tRange / dtTick)
            End If
            If (dtTick * cWidth / tHigh > 50) Then dtTick = dtTick / 2
            yLow = 0
            yHigh = CSng(Cmax(0))
            yRange = yHigh - yLow
            dypix = rNeg / yRange
            dyTick = CSng(ComSub.Approx(yHigh / 10, 1))
            dyLabel = dyTick * 5
            yClipLow = yLow + (pHeight - scaleR0) / dypix
            yClipHigh = yLow + (0 - scaleR0) / dypix
            tEps = 0.01 * dtTick
            yEps = 0.01 * dyTick
            .Clear(Color.Ivory)
            .FillRectangle(bg, rectFG)
            .DrawRectangle(Pens.Black, rectFG)
            DummyString.Font = NormalFont
            FigSub.HString("time [min]", DummyString, Brushes.Black, cCenter, scaleR0 + 24, GR)
            FigSub.VString("C  /C   [-]", DummyString, _
              Brushes.Black, 12, rCenter, GR)
            DummyString.Font = SmallFont
            FigSub.VString("R", DummyString, Brushes.Black, 16, rCenter + 16, GR)
            FigSub.VString("F", DummyString, Brushes.Black, 16, rCenter - 5, GR)
            'Scale marks on each axis
            For tm = tLow To tHigh + tEps Step dtTick
                x1 = scaleC0 + (tm - tLow) * dxpix
                x2 = x1
                y1 = scaleR0
                y2 = y1 - 5
                .DrawLine(Pens.Black, x1, y1, x2, y2)
                y1 = scaleR0 + rNeg
                y2 = y1 + 5
                .DrawLine(Pens.Black, x1, y1, x2, y2)
            Next 'tm
            For y = yLow To yHigh + yEps Step dyTick
                y1 = scaleR0 + (y - yLow) * dypix
                y2 = y1
                x1 = scaleC0
                x2 = x1 + 5
                .DrawLine(Pens.Black, x1, y1, x2, y2)
                x1 = scaleC0 + cWidth
                x2 = x1 - 5
                .DrawLine(Pens.Black, x1, y1, x2, y2)
            Next 'y
            'Labels on each axis
            DummyString.Font = NormalFont
            For tm = tLow To tHigh + tEps Step dtLabel
                x1 = scaleC0 + (tm - tLow) * dxpix
                FigSub.HString(Format(tm / 60, "0.#"), DummyString, Brushes.Black, x1, scaleR0 + 10, GR)
            Next 'tm
            For y = yLow To yHigh + yEps Step dyLabel
                y1 = scaleR0 + (y - yLow) * dypix
                FigSub.HString(Format(y, "0.#"), DummyString, Brushes.Black, 34, y1, GR)
            Next 'y
        End With ' Gr
        Application.DoEvents()
        If (CtraRaf(0, 0) = -1) Then GR.Dispose() : Exit Sub
        For k = 1 To NumComp
            Pen1 = New Pen(FigSub.CompColor(k, False))
            x1 = scaleC0
            y1 = scaleR0 + (CtraRaf(0, k) / Cmax(k) - yLow) * dypix
            For i = 1 To CtraRaf.GetUpperBound(0)
                If (CtraRaf(i, 0) = -1) Then Exit For
                x2 = scaleC0 + (CtraRaf(i, 0) - tLow) * dxpix
                y = CtraRaf(i, k) / Cmax(k)
                If (y < yClipLow) Then
                    y2 = 0
                ElseIf (y > yClipHigh) Then
                    y2 = pHeight
                Else
                    y2 = scaleR0 + (y - yLow) * dypix
                End If
                With GR
                    .DrawLine(Pen1, x1, y1, x2, y2)
                    x1 = x2
                    y1 = y2
                End With
            Next i
            Pen1.Dispose()
        Next k
        GR.Dispose()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Returns what SaveResults returns; a canceled dialog or an empty file name saves nothing and
    ''' returns an empty string.
    ''' </summary>
    Function SaveResultsAs() As String
        Dim TempString As String
        Dim Result As DialogResult
        SaveResultsAs = ""
        ' The suggested name is the data file's base name plus the grid: "run1.dat" with Nx = 200
        ' and Nt = 40 gives "run1_200x40.txt".
        TempString = DefaultFileName(DataFilePath)
        With SaveFileDialog
            .Filter = "TSVファイル, テキストファイル (*.tsv,*.txt)|*.tsv;*.txt"
            .AddExtension = True
            .OverwritePrompt = True
            .DefaultExt = "txt"
            .FileName = TempString
            .InitialDirectory = DirName
        End With
        ' The dialog is owned by the parent form when there is one.
        If (Me.ParentForm Is Nothing) Then
            Result = SaveFileDialog.ShowDialog(Me)
        Else
            Result = SaveFileDialog.ShowDialog(Me.ParentForm)
        End If
        TempString = SaveFileDialog.FileName
        If (Result = DialogResult.OK AndAlso TempString <> "") Then
            ' The chosen path replaces the stored directory and file name before SaveResults uses
            ' them.
            ResultsDirName = System.IO.Path.GetDirectoryName(TempString)
            ResultsFileName = System.IO.Path.GetFileName(TempString)
            SaveResultsAs = SaveResults()
        End If
    End Function

    ''' <summary>
    ''' Returns an empty string on success or the exception message on failure; only success updates
    ''' the window title and clears Modified.
    ''' </summary>
    Function SaveResults() As String
        Dim FullPath As String
        ' With no file name yet, the default name is used; it carries no directory, so the stream
        ' resolves it against the current directory.
        If (FileName = "") Then
            FullPath = DefaultFileName(DataFilePath)
            ResultsDirName = System.IO.Path.GetDirectoryName(FullPath)
            ResultsFileName = System.IO.Path.GetFileName(FullPath)
        Else
            FullPath = System.IO.Path.Combine(ResultsDirName, ResultsFileName)
        End If
        Try
            Using sw As New System.IO.StreamWriter(FullPath)
                sw.WriteLine(ResultsFileDescription)
                sw.WriteLine("")
                sw.WriteLine("DataFile =" + vbTab + DataFilePath)
                sw.WriteLine("")
                sw.WriteLine("Number of components =" & vbTab & NumComp)
                sw.WriteLine("")
                For i As Integer = 1 To NumComp
                    sw.WriteLine("Component [" + CompAlph(i) + "] =" + vbTab + CompName(i))
                    sw.WriteLine("Isotherm [" + CompAlph(i) + "] =" + vbTab + IsothermType(i))
                    sw.WriteLine("Parameter 1 [" & CompAlph(i) & "] =" & vbTab & Parameter1(i))
                    sw.WriteLine("Parameter 2 [" & CompAlph(i) & "] =" & vbTab & Parameter2(i) & vbTab & "m3/mol or m3/kg")
                    sw.WriteLine("Kfav [" & CompAlph(i) & "] = " & vbTab & aKfav(i) & vbTab & "s-1")
                    sw.WriteLine("C Feed [" & CompAlph(i) & "] =" & vbTab & CF(i) & vbTab & "mol/m3 or kg/m3")
                    sw.WriteLine("C Desorbent [" & CompAlph(i) & "] =" & vbTab & CD(i) & vbTab & "mol/m3 or kg/m3")
                    sw.WriteLine("C Precharge [" & CompAlph(i) & "] =" & vbTab & C0(i) & vbTab & "mol/m3 or kg/m3")
                Next
                sw.WriteLine("")
                sw.WriteLine("Desorbent =" + vbTab + DesName)
                sw.WriteLine("Adsorbent =" + vbTab + AdsName)
                sw.WriteLine("Column diameter =" & vbTab & Diameter & vbTab & "m")
                sw.WriteLine("Column length =" & vbTab & Length & vbTab & "m")
                sw.WriteLine("Bed porosity =" & vbTab & Porosity)
                sw.WriteLine("")
                For i As Integer = nZone To 1 Step -1
                    sw.WriteLine("Number of columns in zone " & ZoneRoman(i) & " =" & vbTab & nCol(i))
                Next
                For i As Integer = nZone To 1 Step -1
                    sw.WriteLine("Flow rate in zone " & ZoneRoman(i) & " =" & vbTab & Q(i) & vbTab & "m3/s")
                Next
                sw.WriteLine("Fluid recycle =" & vbTab & FluidRecycle)
                sw.WriteLine("")
                sw.WriteLine("Shift interval =" & vbTab & TShift & vbTab & "s")
                sw.WriteLine("")
                ' Increments are reported as column length over Nx and shift interval over Nt.
                sw.WriteLine("Spatial increment =" & vbTab & Length / Nx & vbTab & "m" & vbTab & Nx & " increments")
                sw.WriteLine("Temporal increment =" & vbTab & TShift / Nt & vbTab & "s" & vbTab & Nt & " increments")
                sw.WriteLine("")
                sw.WriteLine("The following 'Position' is a distance from the solid inlet of zone I towards the upstream of the fluid.")
                ' Port positions are counted in column lengths from zone I; with 0.5 m columns and
                ' 2 per zone they are raffinate 1 m, feed 2 m, extract 3 m and desorbent 4 m.
                sw.WriteLine("The raffinate port is located between zones I and II at Position = " & Length * nCol(4) & " m.")
                sw.WriteLine("The feed port is located between zones II and III at Position = " & Length * (nCol(4) + nCol(3)) & " m.")
                sw.WriteLine("The extract port is located between zones III and IV at Position = " & Length * (nCol(4) + nCol(3) + nCol(2)) & " m.")
                sw.WriteLine("The desorbent port is located between zones IV and I at Position = " & Length * ntot & " m.")
                sw.WriteLine("")
                sw.WriteLine("Concentration profiles (time-averaged over a shift interval)")
                sw.WriteLine()
                ' One block per filled snapshot, stopping at the first one marked -1; each block
                ' is headed by its time from Cpro(0,0,0,it).
                For it As Integer = 0 To NtMem
                    If Cpro(1, 0, 0, it) < 0 Then
                        Exit For
                    End If
                    sw.Write("Time =" & vbTab & Cpro(0, 0, 0, it) & vbTab & "s")
                    sw.Write(vbTab + "Position")
                    For i As Integer = 1 To NumComp
                        sw.Write(vbTab + "C [" + CompAlph(i) + "]")
                    Next
                    sw.WriteLine()
                    sw.Write(vbTab + vbTab + vbTab + "[m]")
                    For i As Integer = 1 To NumComp
                        sw.Write(vbTab + "[mol/m3 or kg/m3]")
                    Next
                    sw.WriteLine()
                    For n As Integer = ntot To 1 Step -1
                        For m As Integer = NxMem To 0 Step -1
                            ' Position in metres is the total length minus Cpro(m,n,0,0)
                            ' increments of Length / Nx; with 8 columns of 0.5 m and Nx = 100, a
                            ' value of 150 gives 4 - 0.75 = 3.25 m.
                            sw.Write(vbTab + vbTab + vbTab + CStr(Length * ntot - Cpro(m, n, 0, 0) * Length / Nx))
                            For i As Integer = 1 To NumComp
                                sw.Write(vbTab & Cpro(m, n, i, it))
                            Next
                            sw.WriteLine()
                        Next
                    Next
                    sw.WriteLine("")
                Next
                sw.WriteLine("Extract concentration change over time [mol/m3 or kg/m3]")
                sw.WriteLine("Time" + vbTab + "Concentration in extract [mol/m3 or kg/m3]")
                sw.Write("t [s]")
                For i As Integer = 1 To NumComp
                    sw.Write(vbTab + "CE [" + CompAlph(i) + "]")
                Next
                sw.WriteLine()
                ' Every row up to the upper bound is written, and rows never filled keep -1 in the
                ' time column.
                For m As Integer = 0 To CtraExt.GetUpperBound(0)
                    sw.Write(CtraExt(m, 0))
                    For i As Integer = 1 To NumComp
                        sw.Write(vbTab + CStr(CtraExt(m, i)))
                    Next
                    sw.WriteLine()
                Next
                sw.WriteLine("")
                sw.WriteLine("Raffinate concentration change over time [mol/m3 or kg/m3]")
                sw.WriteLine("Time" + vbTab + "Concentration in raffinate [mol/m3 or kg/m3]")
                sw.Write("t [s]")
                For i As Integer = 1 To NumComp
                    sw.Write(vbTab + "CR [" + CompAlph(i) + "]")
                Next
                sw.WriteLine()
                For m As Integer = 0 To CtraRaf.GetUpperBound(0)
                    sw.Write(CtraRaf(m, 0))
                    For i As Integer = 1 To NumComp
                        sw.Write(vbTab + CStr(CtraRaf(m, i)))
                    Next
                    sw.WriteLine()
                Next
                sw.WriteLine()
            End Using
        Catch ex As Exception
            Return ex.Message
        End Try
        ' The title now shows the saved file name.
        Me.Text = FileName
        Modified = 0
        Return ""
    End Function

    Private Function DefaultFileName(ByVal BaseFileName As String) As String
        ' Only the base name of BaseFileName is kept, and the grid size and .txt are appended to
        ' it.
        DefaultFileName = System.IO.Path.GetFileNameWithoutExtension(BaseFileName) & _
                          "_" & Nx & "x" & Nt & ".txt"
    End Function

#Region " SetQualityList "

    ''' <summary>
    ''' NxMin and NtMin are zeroed before SetPara1L receives them, and the list is built from the
    ''' values they hold afterwards. Selecting index 1 runs Quality_SelectedIndexChanged, which
    ''' makes Medium, twice the minimum, the current grid.
    ''' </summary>
    Private Sub SetMinNxNt()
        NxMin = 0
        NtMin = 0
        KfavSmbCol.SetPara1L(NumComp, IsothermType, Parameter1, Parameter2, CF, aKfav, lambda, _
                 Porosity, Length, TShift, NxMin, NtMin)
        SetQualityList(0, 0)
        Quality.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' The parameters shadow the Nx and Nt fields; zero in either gives the plain User... entry,
    ''' and otherwise the user's grid appears in the fourth entry.
    ''' </summary>
    Private Sub SetQualityList(ByVal Nx As Integer, ByVal Nt As Integer)
        Quality.Items.Clear()
        Quality.Items.Add("Coarse (" & NxMin * CoefCoarse & "x" & NtMin * CoefCoarse & ")")
        Quality.Items.Add("Medium (" & NxMin * CoefMedium & "x" & NtMin * CoefMedium & ")")
        Quality.Items.Add("Fine (" & NxMin * CoefFine & "x" & NtMin * CoefFine & ")")
        If (Nx = 0 Or Nt = 0) Then
            Quality.Items.Add("User...")
        Else
            Quality.Items.Add("User (" & Nx & "x" & Nt & ")...")
        End If
    End Sub

#End Region

    Private Sub Quality_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Quality.SelectedIndexChanged
        ' Events raised while this class sets the selection itself are ignored; an index of -1
        ' left by clearing the list matches no case.
        If (DoNotHandleEvents) Then Exit Sub
        Select Case Quality.SelectedIndex
            Case 0
                ' Preset grids are the minimum times the quality coefficient; for example, NxMin =
                ' 50 and NtMin = 20 give 100 x 40 for Medium.
                Nt = NtMin * CoefCoarse
                Nx = NxMin * CoefCoarse
            Case 1
                Nt = NtMin * CoefMedium
                Nx = NxMin * CoefMedium
            Case 2
                Nt = NtMin * CoefFine
                Nx = NxMin * CoefFine
            Case 3
                Dim old_Nt As Integer
                With New NumCond()
                    .StartPosition = FormStartPosition.Manual
                    ' Centres the dialog over this form, adding the MDI parent's position and a
                    ' small offset.
                    .Left = MdiParent.Left + Me.Left + 8 + (Me.Width - .Width) \ 2
                    .Top = MdiParent.Top + Me.Top + 32 + (Me.Height - .Height) \ 2
                    .Length = Length
                    .Ts = TShift
                    .Tmax = Tmax0
                    .Nt = Nt
                    .Nx = Nx
                    .ShowDialog()
                    ' TmaxTxt's text is converted implicitly to Double and becomes both the
                    ' current and the base Tmax.
                    Tmax = .TmaxTxt.Text
                    Tmax0 = Tmax
                    Nt = .Nt
                    Nx = .Nx
                End With
                ' old_Nt keeps the user's Nt so that a change made by SetPara1L can be reported.
                old_Nt = Nt
                KfavSmbCol.SetPara1L(NumComp, IsothermType, Parameter1, Parameter2, CF, aKfav, lambda, _
                         Porosity, Length, TShift, Nx, Nt)
                If (Nt <> old_Nt) Then
                    MsgBox("As the spatial increment is inappropriate," & vbLf & _
                           "it will be automatically modified.")
                End If
                ' Rebuilding the list clears the selection, so index 3 is selected again with
                ' events suppressed to keep the dialog from reopening.
                SetQualityList(Nx, Nt)
                DoNotHandleEvents = True
                Quality.SelectedIndex = 3
                DoNotHandleEvents = False
        End Select
    End Sub

End Class

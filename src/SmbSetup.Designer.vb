Partial Class SmbSetup
    Inherits System.Windows.Forms.Form

    Friend WithEvents Para1C As System.Windows.Forms.TextBox
    Friend WithEvents IsothermC As System.Windows.Forms.ComboBox
    Friend WithEvents CompNameC As System.Windows.Forms.TextBox
    Friend WithEvents CompLblB As System.Windows.Forms.Label
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents Para2B As System.Windows.Forms.TextBox
    Friend WithEvents Para1B As System.Windows.Forms.TextBox
    Friend WithEvents IsothermB As System.Windows.Forms.ComboBox
    Friend WithEvents CompNameB As System.Windows.Forms.TextBox
    Friend WithEvents IsothermLbl As System.Windows.Forms.Label
    Friend WithEvents CompNameLbl As System.Windows.Forms.Label
    Friend WithEvents IsothermBox As System.Windows.Forms.GroupBox
    Friend WithEvents Para1UnitA As System.Windows.Forms.RichTextBox
    Friend WithEvents Para2UnitA As System.Windows.Forms.RichTextBox
    Friend WithEvents Para2UnitB As System.Windows.Forms.RichTextBox
    Friend WithEvents Para1UnitB As System.Windows.Forms.RichTextBox
    Friend WithEvents Para1UnitC As System.Windows.Forms.RichTextBox
    Friend WithEvents Para1UnitD As System.Windows.Forms.RichTextBox
    Friend WithEvents Para1UnitE As System.Windows.Forms.RichTextBox
    Friend WithEvents Para1UnitF As System.Windows.Forms.RichTextBox
    Friend WithEvents Para2UnitC As System.Windows.Forms.RichTextBox
    Friend WithEvents Para2UnitD As System.Windows.Forms.RichTextBox
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Para2UnitE As System.Windows.Forms.RichTextBox
    Friend WithEvents Para2UnitF As System.Windows.Forms.RichTextBox
    Friend WithEvents IsothermEq As System.Windows.Forms.RichTextBox
    Friend WithEvents Para1Lbl As System.Windows.Forms.RichTextBox
    Friend WithEvents Para2Lbl As System.Windows.Forms.RichTextBox
    Friend WithEvents AdsNameLbl As System.Windows.Forms.Label
    Friend WithEvents ConcBox As System.Windows.Forms.GroupBox
    Friend WithEvents ConcFF As System.Windows.Forms.TextBox
    Friend WithEvents ConcFE As System.Windows.Forms.TextBox
    Friend WithEvents ConcFD As System.Windows.Forms.TextBox
    Friend WithEvents ConcFC As System.Windows.Forms.TextBox
    Friend WithEvents ConcFB As System.Windows.Forms.TextBox
    Friend WithEvents ConcFA As System.Windows.Forms.TextBox
    Friend WithEvents ConcFLbl As System.Windows.Forms.Label
    Friend WithEvents ConcUnitBox As System.Windows.Forms.GroupBox
    Friend WithEvents ConcUnit As System.Windows.Forms.ComboBox
    Friend WithEvents ConcUnitLbl As System.Windows.Forms.Label
    Friend WithEvents KfavF As System.Windows.Forms.TextBox
    Friend WithEvents KfavE As System.Windows.Forms.TextBox
    Friend WithEvents KfavD As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents KfavC As System.Windows.Forms.TextBox
    Friend WithEvents KfavB As System.Windows.Forms.TextBox
    Friend WithEvents KfavA As System.Windows.Forms.TextBox
    Friend WithEvents KfavUnitLbl As System.Windows.Forms.RichTextBox
    Friend WithEvents CompLbl3F As System.Windows.Forms.Label
    Friend WithEvents CompLbl3E As System.Windows.Forms.Label
    Friend WithEvents CompLbl3D As System.Windows.Forms.Label
    Friend WithEvents CompLbl3C As System.Windows.Forms.Label
    Friend WithEvents CompLbl3B As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.CompPage = New System.Windows.Forms.TabPage
        Me.KfavConcPage = New System.Windows.Forms.TabPage
        Me.ApparatusPage = New System.Windows.Forms.TabPage
        Me.SmbPage = New System.Windows.Forms.TabPage
        Me.TmbPage = New System.Windows.Forms.TabPage
        Me.AlphaBetaPage = New System.Windows.Forms.TabPage
        Me.MemoPage = New System.Windows.Forms.TabPage
        Me.FlowRatePanel = New System.Windows.Forms.Panel
        Me.ApparatusPanel = New System.Windows.Forms.Panel
        Me.Adso = New System.Windows.Forms.Label
        Me.Deso = New System.Windows.Forms.Label
        Me.Feed = New System.Windows.Forms.Label
        Me.Extr = New System.Windows.Forms.Label
        Me.Raff = New System.Windows.Forms.Label
        Me.Recycle = New System.Windows.Forms.CheckBox
        Me.AutoCalc = New System.Windows.Forms.CheckBox
        Me.ManCalc = New System.Windows.Forms.Button
        Me.Simulation = New System.Windows.Forms.Button
        Me.SolidPhaseBox = New System.Windows.Forms.GroupBox
        Me.SolLbl = New System.Windows.Forms.Label
        Me.Solid = New System.Windows.Forms.NumericUpDown
        Me.SUnit = New System.Windows.Forms.ComboBox
        Me.UnitBox = New System.Windows.Forms.GroupBox
        Me.FUnitLbl = New System.Windows.Forms.Label
        Me.FUnit = New System.Windows.Forms.ComboBox
        Me.ExternalBox = New System.Windows.Forms.GroupBox
        Me.QLLbl = New System.Windows.Forms.Label
        Me.QL = New System.Windows.Forms.NumericUpDown
        Me.QRLbl = New System.Windows.Forms.Label
        Me.QR = New System.Windows.Forms.NumericUpDown
        Me.QFLbl = New System.Windows.Forms.Label
        Me.QF = New System.Windows.Forms.NumericUpDown
        Me.QELbl = New System.Windows.Forms.Label
        Me.QE = New System.Windows.Forms.NumericUpDown
        Me.QDLbl = New System.Windows.Forms.Label
        Me.QD = New System.Windows.Forms.NumericUpDown
        Me.InternalBox = New System.Windows.Forms.GroupBox
        Me.BottomBox = New System.Windows.Forms.GroupBox
        Me.FluidILbl = New System.Windows.Forms.Label
        Me.FluidI = New System.Windows.Forms.NumericUpDown
        Me.FluidIILbl = New System.Windows.Forms.Label
        Me.FluidII = New System.Windows.Forms.NumericUpDown
        Me.FluidIIILbl = New System.Windows.Forms.Label
        Me.FluidIII = New System.Windows.Forms.NumericUpDown
        Me.FluidIVLbl = New System.Windows.Forms.Label
        Me.FluidIV = New System.Windows.Forms.NumericUpDown
        Me.FluUnit = New System.Windows.Forms.Label
        Me.BottomILbl = New System.Windows.Forms.Label
        Me.BottomI = New System.Windows.Forms.NumericUpDown
        Me.BottomIILbl = New System.Windows.Forms.Label
        Me.BottomII = New System.Windows.Forms.NumericUpDown
        Me.BottomIIILbl = New System.Windows.Forms.Label
        Me.BottomIII = New System.Windows.Forms.NumericUpDown
        Me.BottomIVLbl = New System.Windows.Forms.Label
        Me.BottomIV = New System.Windows.Forms.NumericUpDown
        Me.BtmUnit = New System.Windows.Forms.Label
        Me.DataPath = New System.Windows.Forms.Label
        Me.DummyDataPath = New System.Windows.Forms.Label
        Me.NumCompLbl = New System.Windows.Forms.Label
        Me.NumComp = New System.Windows.Forms.NumericUpDown
        Me.IsothermBox = New System.Windows.Forms.GroupBox
        Me.IsothermEq = New System.Windows.Forms.RichTextBox
        Me.CompBox = New System.Windows.Forms.GroupBox
        Me.CompNameLbl = New System.Windows.Forms.Label
        Me.IsothermLbl = New System.Windows.Forms.Label
        Me.Para1Lbl = New System.Windows.Forms.RichTextBox
        Me.Para2Lbl = New System.Windows.Forms.RichTextBox
        Me.CompLblA = New System.Windows.Forms.Label
        Me.CompNameA = New System.Windows.Forms.TextBox
        Me.IsothermA = New System.Windows.Forms.ComboBox
        Me.Para1A = New System.Windows.Forms.TextBox
        Me.Para1UnitA = New System.Windows.Forms.RichTextBox
        Me.Para2A = New System.Windows.Forms.TextBox
        Me.Para2UnitA = New System.Windows.Forms.RichTextBox
        Me.CompLblB = New System.Windows.Forms.Label
        Me.CompNameB = New System.Windows.Forms.TextBox
        Me.IsothermB = New System.Windows.Forms.ComboBox
        Me.Para1B = New System.Windows.Forms.TextBox
        Me.Para1UnitB = New System.Windows.Forms.RichTextBox
        Me.Para2B = New System.Windows.Forms.TextBox
        Me.Para2UnitB = New System.Windows.Forms.RichTextBox
        Me.CompLblC = New System.Windows.Forms.Label
        Me.CompNameC = New System.Windows.Forms.TextBox
        Me.IsothermC = New System.Windows.Forms.ComboBox
        Me.Para1C = New System.Windows.Forms.TextBox
        Me.Para1UnitC = New System.Windows.Forms.RichTextBox
        Me.Para2C = New System.Windows.Forms.TextBox
        Me.Para2UnitC = New System.Windows.Forms.RichTextBox
        Me.CompLblD = New System.Windows.Forms.Label
        Me.CompNameD = New System.Windows.Forms.TextBox
        Me.IsothermD = New System.Windows.Forms.ComboBox
        Me.Para1D = New System.Windows.Forms.TextBox
        Me.Para1UnitD = New System.Windows.Forms.RichTextBox
        Me.Para2D = New System.Windows.Forms.TextBox
        Me.Para2UnitD = New System.Windows.Forms.RichTextBox
        Me.CompLblE = New System.Windows.Forms.Label
        Me.CompNameE = New System.Windows.Forms.TextBox
        Me.IsothermE = New System.Windows.Forms.ComboBox
        Me.Para1E = New System.Windows.Forms.TextBox
        Me.Para1UnitE = New System.Windows.Forms.RichTextBox
        Me.Para2E = New System.Windows.Forms.TextBox
        Me.Para2UnitE = New System.Windows.Forms.RichTextBox
        Me.CompLblF = New System.Windows.Forms.Label
        Me.CompNameF = New System.Windows.Forms.TextBox
        Me.IsothermF = New System.Windows.Forms.ComboBox
        Me.Para1F = New System.Windows.Forms.TextBox
        Me.Para1UnitF = New System.Windows.Forms.RichTextBox
        Me.Para2F = New System.Windows.Forms.TextBox
        Me.Para2UnitF = New System.Windows.Forms.RichTextBox
        Me.KfavUnitBox = New System.Windows.Forms.GroupBox
        Me.KLbl = New System.Windows.Forms.Label
        Me.KfavUnitLbl = New System.Windows.Forms.RichTextBox
        Me.KfavUnit = New System.Windows.Forms.ComboBox
        Me.ConcUnitBox = New System.Windows.Forms.GroupBox
        Me.ConcUnitLbl = New System.Windows.Forms.Label
        Me.ConcUnit = New System.Windows.Forms.ComboBox
        Me.KfavBox = New System.Windows.Forms.GroupBox
        Me.ConcBox = New System.Windows.Forms.GroupBox
        Me.CompNameLbl2 = New System.Windows.Forms.Label
        Me.KfavLbl = New System.Windows.Forms.RichTextBox
        Me.ConcFLbl = New System.Windows.Forms.Label
        Me.ConcDLbl = New System.Windows.Forms.Label
        Me.Conc0Lbl = New System.Windows.Forms.Label
        Me.CompLbl2A = New System.Windows.Forms.Label
        Me.CompName2A = New System.Windows.Forms.Label
        Me.KfavA = New System.Windows.Forms.TextBox
        Me.CompLbl3A = New System.Windows.Forms.Label
        Me.ConcFA = New System.Windows.Forms.TextBox
        Me.ConcDA = New System.Windows.Forms.TextBox
        Me.Conc0A = New System.Windows.Forms.TextBox
        Me.CompLbl2B = New System.Windows.Forms.Label
        Me.CompName2B = New System.Windows.Forms.Label
        Me.KfavB = New System.Windows.Forms.TextBox
        Me.CompLbl3B = New System.Windows.Forms.Label
        Me.ConcFB = New System.Windows.Forms.TextBox
        Me.ConcDB = New System.Windows.Forms.TextBox
        Me.Conc0B = New System.Windows.Forms.TextBox
        Me.CompLbl2C = New System.Windows.Forms.Label
        Me.CompName2C = New System.Windows.Forms.Label
        Me.KfavC = New System.Windows.Forms.TextBox
        Me.CompLbl3C = New System.Windows.Forms.Label
        Me.ConcFC = New System.Windows.Forms.TextBox
        Me.ConcDC = New System.Windows.Forms.TextBox
        Me.Conc0C = New System.Windows.Forms.TextBox
        Me.CompLbl2D = New System.Windows.Forms.Label
        Me.CompName2D = New System.Windows.Forms.Label
        Me.KfavD = New System.Windows.Forms.TextBox
        Me.CompLbl3D = New System.Windows.Forms.Label
        Me.ConcFD = New System.Windows.Forms.TextBox
        Me.ConcDD = New System.Windows.Forms.TextBox
        Me.Conc0D = New System.Windows.Forms.TextBox
        Me.CompLbl2E = New System.Windows.Forms.Label
        Me.CompName2E = New System.Windows.Forms.Label
        Me.KfavE = New System.Windows.Forms.TextBox
        Me.CompLbl3E = New System.Windows.Forms.Label
        Me.ConcFE = New System.Windows.Forms.TextBox
        Me.ConcDE = New System.Windows.Forms.TextBox
        Me.Conc0E = New System.Windows.Forms.TextBox
        Me.CompLbl2F = New System.Windows.Forms.Label
        Me.CompName2F = New System.Windows.Forms.Label
        Me.KfavF = New System.Windows.Forms.TextBox
        Me.CompLbl3F = New System.Windows.Forms.Label
        Me.ConcFF = New System.Windows.Forms.TextBox
        Me.ConcDF = New System.Windows.Forms.TextBox
        Me.Conc0F = New System.Windows.Forms.TextBox
        Me.AdsDesBox = New System.Windows.Forms.GroupBox
        Me.AdsNameLbl = New System.Windows.Forms.Label
        Me.AdsName = New System.Windows.Forms.TextBox
        Me.DesNameLbl = New System.Windows.Forms.Label
        Me.DesName = New System.Windows.Forms.TextBox
        Me.ColumnBox = New System.Windows.Forms.GroupBox
        Me.DiamLbl = New System.Windows.Forms.Label
        Me.Diam = New System.Windows.Forms.TextBox
        Me.DiamUnit = New System.Windows.Forms.ComboBox
        Me.LengLbl = New System.Windows.Forms.Label
        Me.Leng = New System.Windows.Forms.TextBox
        Me.LengUnit = New System.Windows.Forms.ComboBox
        Me.PoroLbl = New System.Windows.Forms.Label
        Me.Poro = New System.Windows.Forms.TextBox
        Me.ZoneBox = New System.Windows.Forms.GroupBox
        Me.nILbl = New System.Windows.Forms.Label
        Me.nI = New System.Windows.Forms.NumericUpDown
        Me.nIILbl = New System.Windows.Forms.Label
        Me.nII = New System.Windows.Forms.NumericUpDown
        Me.nIIILbl = New System.Windows.Forms.Label
        Me.nIII = New System.Windows.Forms.NumericUpDown
        Me.nIVLbl = New System.Windows.Forms.Label
        Me.nIV = New System.Windows.Forms.NumericUpDown
        Me.nUnitLbl = New System.Windows.Forms.Label
        Me.ChooseBox = New System.Windows.Forms.GroupBox
        Me.AlphaMode = New System.Windows.Forms.RadioButton
        Me.AlphaLbl = New System.Windows.Forms.Label
        Me.BetaMode = New System.Windows.Forms.RadioButton
        Me.BetaLbl = New System.Windows.Forms.Label
        Me.GammaBox = New System.Windows.Forms.GroupBox
        Me.GammaI = New System.Windows.Forms.NumericUpDown
        Me.GammaII = New System.Windows.Forms.NumericUpDown
        Me.GammaIII = New System.Windows.Forms.NumericUpDown
        Me.GammaIV = New System.Windows.Forms.NumericUpDown
        Me.DimlessBox = New System.Windows.Forms.GroupBox
        Me.CompNameLbl4 = New System.Windows.Forms.Label
        Me.ParameterLbl = New System.Windows.Forms.RichTextBox
        Me.ZoneILbl = New System.Windows.Forms.Label
        Me.ZoneIILbl = New System.Windows.Forms.Label
        Me.ZoneIIILbl = New System.Windows.Forms.Label
        Me.ZoneIVLbl = New System.Windows.Forms.Label
        Me.CompLbl4A = New System.Windows.Forms.Label
        Me.CompName4A = New System.Windows.Forms.Label
        Me.ParameterA = New System.Windows.Forms.Label
        Me.CompLbl4B = New System.Windows.Forms.Label
        Me.CompName4B = New System.Windows.Forms.Label
        Me.ParameterB = New System.Windows.Forms.Label
        Me.CompLbl4C = New System.Windows.Forms.Label
        Me.CompName4C = New System.Windows.Forms.Label
        Me.ParameterC = New System.Windows.Forms.Label
        Me.CompLbl4D = New System.Windows.Forms.Label
        Me.CompName4D = New System.Windows.Forms.Label
        Me.ParameterD = New System.Windows.Forms.Label
        Me.CompLbl4E = New System.Windows.Forms.Label
        Me.CompName4E = New System.Windows.Forms.Label
        Me.ParameterE = New System.Windows.Forms.Label
        Me.CompLbl4F = New System.Windows.Forms.Label
        Me.CompName4F = New System.Windows.Forms.Label
        Me.ParameterF = New System.Windows.Forms.Label
        Me.DirectionPanel = New System.Windows.Forms.Panel
        Me.MemoBox = New System.Windows.Forms.TextBox
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.TabControl.SuspendLayout()
        Me.CompPage.SuspendLayout()
        Me.KfavConcPage.SuspendLayout()
        Me.ApparatusPage.SuspendLayout()
        Me.SmbPage.SuspendLayout()
        Me.TmbPage.SuspendLayout()
        Me.AlphaBetaPage.SuspendLayout()
        Me.MemoPage.SuspendLayout()
        Me.FlowRatePanel.SuspendLayout()
        Me.ApparatusPanel.SuspendLayout()
        Me.SolidPhaseBox.SuspendLayout()
        Me.UnitBox.SuspendLayout()
        Me.ExternalBox.SuspendLayout()
        Me.InternalBox.SuspendLayout()
        Me.BottomBox.SuspendLayout()
        Me.IsothermBox.SuspendLayout()
        Me.CompBox.SuspendLayout()
        Me.KfavUnitBox.SuspendLayout()
        Me.ConcUnitBox.SuspendLayout()
        Me.KfavBox.SuspendLayout()
        Me.ConcBox.SuspendLayout()
        Me.AdsDesBox.SuspendLayout()
        Me.ColumnBox.SuspendLayout()
        Me.ZoneBox.SuspendLayout()
        Me.ChooseBox.SuspendLayout()
        Me.GammaBox.SuspendLayout()
        Me.DimlessBox.SuspendLayout()
        CType(Me.Solid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FluidI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FluidII, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FluidIII, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FluidIV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomII, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomIII, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomIV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumComp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nII, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nIII, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nIV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GammaI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GammaII, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GammaIII, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GammaIV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageList
        '
        Me.ImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ImageList.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ImageList.Images.Add(New System.Drawing.Bitmap(16, 16))
        '
        'TabControl
        '
        Me.TabControl.Location = New System.Drawing.Point(0, 0)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.Size = New System.Drawing.Size(560, 356)
        Me.TabControl.TabIndex = 0
        '
        'CompPage
        '
        Me.CompPage.Location = New System.Drawing.Point(4, 22)
        Me.CompPage.Name = "CompPage"
        Me.CompPage.Size = New System.Drawing.Size(552, 330)
        Me.CompPage.TabIndex = 0
        Me.CompPage.Text = "Components"
        '
        'KfavConcPage
        '
        Me.KfavConcPage.Location = New System.Drawing.Point(4, 22)
        Me.KfavConcPage.Name = "KfavConcPage"
        Me.KfavConcPage.Size = New System.Drawing.Size(552, 330)
        Me.KfavConcPage.TabIndex = 1
        Me.KfavConcPage.Text = "Kfav / Conc."
        '
        'ApparatusPage
        '
        Me.ApparatusPage.Location = New System.Drawing.Point(4, 22)
        Me.ApparatusPage.Name = "ApparatusPage"
        Me.ApparatusPage.Size = New System.Drawing.Size(552, 330)
        Me.ApparatusPage.TabIndex = 2
        Me.ApparatusPage.Text = "Apparatus"
        '
        'SmbPage
        '
        Me.SmbPage.Location = New System.Drawing.Point(4, 22)
        Me.SmbPage.Name = "SmbPage"
        Me.SmbPage.Size = New System.Drawing.Size(552, 330)
        Me.SmbPage.TabIndex = 3
        Me.SmbPage.Text = "SMB"
        '
        'TmbPage
        '
        Me.TmbPage.Location = New System.Drawing.Point(4, 22)
        Me.TmbPage.Name = "TmbPage"
        Me.TmbPage.Size = New System.Drawing.Size(552, 330)
        Me.TmbPage.TabIndex = 4
        Me.TmbPage.Text = "TMB"
        '
        'AlphaBetaPage
        '
        Me.AlphaBetaPage.Location = New System.Drawing.Point(4, 22)
        Me.AlphaBetaPage.Name = "AlphaBetaPage"
        Me.AlphaBetaPage.Size = New System.Drawing.Size(552, 330)
        Me.AlphaBetaPage.TabIndex = 5
        Me.AlphaBetaPage.Text = "Alpha / Beta"
        '
        'MemoPage
        '
        Me.MemoPage.Location = New System.Drawing.Point(4, 22)
        Me.MemoPage.Name = "MemoPage"
        Me.MemoPage.Size = New System.Drawing.Size(552, 330)
        Me.MemoPage.TabIndex = 6
        Me.MemoPage.Text = "Memo"
        '
        'FlowRatePanel
        '
        Me.FlowRatePanel.Location = New System.Drawing.Point(4, 21)
        Me.FlowRatePanel.Name = "FlowRatePanel"
        Me.FlowRatePanel.Size = New System.Drawing.Size(552, 330)
        Me.FlowRatePanel.TabIndex = 1
        Me.FlowRatePanel.Visible = False
        '
        'ApparatusPanel
        '
        Me.ApparatusPanel.Location = New System.Drawing.Point(4, 130)
        Me.ApparatusPanel.Name = "ApparatusPanel"
        Me.ApparatusPanel.Size = New System.Drawing.Size(552, 100)
        Me.ApparatusPanel.TabIndex = 2
        Me.ApparatusPanel.Visible = False
        '
        'Adso
        '
        Me.Adso.AutoSize = True
        Me.Adso.Location = New System.Drawing.Point(20, 0)
        Me.Adso.Name = "Adso"
        Me.Adso.TabIndex = 0
        Me.Adso.Text = "A"
        '
        'Deso
        '
        Me.Deso.AutoSize = True
        Me.Deso.Location = New System.Drawing.Point(500, 0)
        Me.Deso.Name = "Deso"
        Me.Deso.TabIndex = 1
        Me.Deso.Text = "D"
        '
        'Feed
        '
        Me.Feed.AutoSize = True
        Me.Feed.Location = New System.Drawing.Point(270, 0)
        Me.Feed.Name = "Feed"
        Me.Feed.TabIndex = 2
        Me.Feed.Text = "F"
        '
        'Extr
        '
        Me.Extr.AutoSize = True
        Me.Extr.Location = New System.Drawing.Point(400, 84)
        Me.Extr.Name = "Extr"
        Me.Extr.TabIndex = 3
        Me.Extr.Text = "E"
        '
        'Raff
        '
        Me.Raff.AutoSize = True
        Me.Raff.Location = New System.Drawing.Point(140, 84)
        Me.Raff.Name = "Raff"
        Me.Raff.TabIndex = 4
        Me.Raff.Text = "R"
        '
        'Recycle
        '
        Me.Recycle.AutoSize = True
        Me.Recycle.Location = New System.Drawing.Point(0, 82)
        Me.Recycle.Name = "Recycle"
        Me.Recycle.Size = New System.Drawing.Size(72, 17)
        Me.Recycle.TabIndex = 5
        Me.Recycle.Text = "Recycle"
        '
        'AutoCalc
        '
        Me.AutoCalc.AutoSize = True
        Me.AutoCalc.Location = New System.Drawing.Point(40, 0)
        Me.AutoCalc.Name = "AutoCalc"
        Me.AutoCalc.Size = New System.Drawing.Size(96, 17)
        Me.AutoCalc.TabIndex = 6
        Me.AutoCalc.Text = "Auto preview"
        '
        'ManCalc
        '
        Me.ManCalc.Location = New System.Drawing.Point(140, 0)
        Me.ManCalc.Name = "ManCalc"
        Me.ManCalc.Size = New System.Drawing.Size(72, 23)
        Me.ManCalc.TabIndex = 7
        Me.ManCalc.Text = "Preview"
        '
        'Simulation
        '
        Me.Simulation.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Simulation.ImageIndex = 1
        Me.Simulation.ImageList = Me.ImageList
        Me.Simulation.Location = New System.Drawing.Point(488, 0)
        Me.Simulation.Name = "Simulation"
        Me.Simulation.Size = New System.Drawing.Size(64, 24)
        Me.Simulation.TabIndex = 8
        Me.Simulation.Text = "Run"
        Me.Simulation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SolidPhaseBox
        '
        Me.SolidPhaseBox.Location = New System.Drawing.Point(4, 4)
        Me.SolidPhaseBox.Name = "SolidPhaseBox"
        Me.SolidPhaseBox.Size = New System.Drawing.Size(228, 38)
        Me.SolidPhaseBox.TabIndex = 0
        Me.SolidPhaseBox.TabStop = False
        Me.SolidPhaseBox.Text = "Solid phase"
        '
        'SolLbl
        '
        Me.SolLbl.AutoSize = True
        Me.SolLbl.Location = New System.Drawing.Point(6, 16)
        Me.SolLbl.Name = "SolLbl"
        Me.SolLbl.TabIndex = 0
        Me.SolLbl.Text = "Shift interval"
        '
        'Solid
        '
        Me.Solid.DecimalPlaces = 3
        Me.Solid.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Solid.Location = New System.Drawing.Point(84, 13)
        Me.Solid.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Solid.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Solid.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.Solid.Name = "Solid"
        Me.Solid.Size = New System.Drawing.Size(62, 20)
        Me.Solid.TabIndex = 1
        '
        'SUnit
        '
        Me.SUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SUnit.Location = New System.Drawing.Point(150, 13)
        Me.SUnit.Name = "SUnit"
        Me.SUnit.Size = New System.Drawing.Size(72, 20)
        Me.SUnit.TabIndex = 2
        '
        'UnitBox
        '
        Me.UnitBox.Location = New System.Drawing.Point(236, 4)
        Me.UnitBox.Name = "UnitBox"
        Me.UnitBox.Size = New System.Drawing.Size(160, 38)
        Me.UnitBox.TabIndex = 1
        Me.UnitBox.TabStop = False
        Me.UnitBox.Text = "Unit"
        '
        'FUnitLbl
        '
        Me.FUnitLbl.AutoSize = True
        Me.FUnitLbl.Location = New System.Drawing.Point(8, 16)
        Me.FUnitLbl.Name = "FUnitLbl"
        Me.FUnitLbl.TabIndex = 0
        Me.FUnitLbl.Text = "Flow rate"
        '
        'FUnit
        '
        Me.FUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FUnit.Items.AddRange(New Object() {"cm3/s", "cm3/min", "cm3/h", "L/s", "L/min", "L/h", "m3/s", "m3/min", "m3/h"})
        Me.FUnit.Location = New System.Drawing.Point(80, 13)
        Me.FUnit.Name = "FUnit"
        Me.FUnit.Size = New System.Drawing.Size(72, 20)
        Me.FUnit.TabIndex = 1
        '
        'ExternalBox
        '
        Me.ExternalBox.Location = New System.Drawing.Point(4, 44)
        Me.ExternalBox.Name = "ExternalBox"
        Me.ExternalBox.Size = New System.Drawing.Size(392, 38)
        Me.ExternalBox.TabIndex = 2
        Me.ExternalBox.TabStop = False
        Me.ExternalBox.Text = "External flow rates"
        '
        'QLLbl
        '
        Me.QLLbl.AutoSize = True
        Me.QLLbl.Location = New System.Drawing.Point(4, 16)
        Me.QLLbl.Name = "QLLbl"
        Me.QLLbl.TabIndex = 0
        Me.QLLbl.Text = "Ef"
        '
        'QL
        '
        Me.QL.DecimalPlaces = 3
        Me.QL.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.QL.Location = New System.Drawing.Point(20, 13)
        Me.QL.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.QL.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.QL.Name = "QL"
        Me.QL.Size = New System.Drawing.Size(64, 20)
        Me.QL.TabIndex = 1
        '
        'QRLbl
        '
        Me.QRLbl.AutoSize = True
        Me.QRLbl.Location = New System.Drawing.Point(84, 16)
        Me.QRLbl.Name = "QRLbl"
        Me.QRLbl.TabIndex = 2
        Me.QRLbl.Text = "R"
        '
        'QR
        '
        Me.QR.DecimalPlaces = 3
        Me.QR.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.QR.Location = New System.Drawing.Point(96, 13)
        Me.QR.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.QR.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.QR.Name = "QR"
        Me.QR.Size = New System.Drawing.Size(64, 20)
        Me.QR.TabIndex = 3
        '
        'QFLbl
        '
        Me.QFLbl.AutoSize = True
        Me.QFLbl.Location = New System.Drawing.Point(160, 16)
        Me.QFLbl.Name = "QFLbl"
        Me.QFLbl.TabIndex = 4
        Me.QFLbl.Text = "F"
        '
        'QF
        '
        Me.QF.DecimalPlaces = 3
        Me.QF.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.QF.Location = New System.Drawing.Point(172, 13)
        Me.QF.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.QF.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.QF.Name = "QF"
        Me.QF.Size = New System.Drawing.Size(64, 20)
        Me.QF.TabIndex = 5
        '
        'QELbl
        '
        Me.QELbl.AutoSize = True
        Me.QELbl.Location = New System.Drawing.Point(236, 16)
        Me.QELbl.Name = "QELbl"
        Me.QELbl.TabIndex = 6
        Me.QELbl.Text = "E"
        '
        'QE
        '
        Me.QE.DecimalPlaces = 3
        Me.QE.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.QE.Location = New System.Drawing.Point(248, 13)
        Me.QE.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.QE.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.QE.Name = "QE"
        Me.QE.Size = New System.Drawing.Size(64, 20)
        Me.QE.TabIndex = 7
        '
        'QDLbl
        '
        Me.QDLbl.AutoSize = True
        Me.QDLbl.Location = New System.Drawing.Point(312, 16)
        Me.QDLbl.Name = "QDLbl"
        Me.QDLbl.TabIndex = 8
        Me.QDLbl.Text = "D"
        '
        'QD
        '
        Me.QD.DecimalPlaces = 3
        Me.QD.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.QD.Location = New System.Drawing.Point(324, 13)
        Me.QD.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.QD.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.QD.Name = "QD"
        Me.QD.Size = New System.Drawing.Size(64, 20)
        Me.QD.TabIndex = 9
        '
        'InternalBox
        '
        Me.InternalBox.Location = New System.Drawing.Point(4, 156)
        Me.InternalBox.Name = "InternalBox"
        Me.InternalBox.Size = New System.Drawing.Size(392, 38)
        Me.InternalBox.TabIndex = 3
        Me.InternalBox.TabStop = False
        Me.InternalBox.Text = "Fluid phase internal flow rate"
        '
        'BottomBox
        '
        Me.BottomBox.Location = New System.Drawing.Point(4, 196)
        Me.BottomBox.Name = "BottomBox"
        Me.BottomBox.Size = New System.Drawing.Size(392, 38)
        Me.BottomBox.TabIndex = 4
        Me.BottomBox.TabStop = False
        Me.BottomBox.Text = "Superficial velocity"
        '
        'FluidILbl
        '
        Me.FluidILbl.AutoSize = True
        Me.FluidILbl.Location = New System.Drawing.Point(18, 16)
        Me.FluidILbl.Name = "FluidILbl"
        Me.FluidILbl.TabIndex = 0
        Me.FluidILbl.Text = "I"
        '
        'FluidI
        '
        Me.FluidI.DecimalPlaces = 3
        Me.FluidI.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FluidI.Location = New System.Drawing.Point(24, 13)
        Me.FluidI.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.FluidI.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.FluidI.Name = "FluidI"
        Me.FluidI.Size = New System.Drawing.Size(64, 20)
        Me.FluidI.TabIndex = 1
        '
        'FluidIILbl
        '
        Me.FluidIILbl.AutoSize = True
        Me.FluidIILbl.Location = New System.Drawing.Point(92, 16)
        Me.FluidIILbl.Name = "FluidIILbl"
        Me.FluidIILbl.TabIndex = 2
        Me.FluidIILbl.Text = "II"
        '
        'FluidII
        '
        Me.FluidII.DecimalPlaces = 3
        Me.FluidII.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FluidII.Location = New System.Drawing.Point(102, 13)
        Me.FluidII.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.FluidII.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.FluidII.Name = "FluidII"
        Me.FluidII.Size = New System.Drawing.Size(64, 20)
        Me.FluidII.TabIndex = 3
        '
        'FluidIIILbl
        '
        Me.FluidIIILbl.AutoSize = True
        Me.FluidIIILbl.Location = New System.Drawing.Point(166, 16)
        Me.FluidIIILbl.Name = "FluidIIILbl"
        Me.FluidIIILbl.TabIndex = 4
        Me.FluidIIILbl.Text = "III"
        '
        'FluidIII
        '
        Me.FluidIII.DecimalPlaces = 3
        Me.FluidIII.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FluidIII.Location = New System.Drawing.Point(180, 13)
        Me.FluidIII.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.FluidIII.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.FluidIII.Name = "FluidIII"
        Me.FluidIII.Size = New System.Drawing.Size(64, 20)
        Me.FluidIII.TabIndex = 5
        '
        'FluidIVLbl
        '
        Me.FluidIVLbl.AutoSize = True
        Me.FluidIVLbl.Location = New System.Drawing.Point(240, 16)
        Me.FluidIVLbl.Name = "FluidIVLbl"
        Me.FluidIVLbl.TabIndex = 6
        Me.FluidIVLbl.Text = "IV"
        '
        'FluidIV
        '
        Me.FluidIV.DecimalPlaces = 3
        Me.FluidIV.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FluidIV.Location = New System.Drawing.Point(258, 13)
        Me.FluidIV.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.FluidIV.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.FluidIV.Name = "FluidIV"
        Me.FluidIV.Size = New System.Drawing.Size(64, 20)
        Me.FluidIV.TabIndex = 7
        '
        'FluUnit
        '
        Me.FluUnit.AutoSize = True
        Me.FluUnit.Location = New System.Drawing.Point(324, 16)
        Me.FluUnit.Name = "FluUnit"
        Me.FluUnit.TabIndex = 8
        Me.FluUnit.Text = "cm3/min"
        '
        'BottomILbl
        '
        Me.BottomILbl.AutoSize = True
        Me.BottomILbl.Location = New System.Drawing.Point(18, 16)
        Me.BottomILbl.Name = "BottomILbl"
        Me.BottomILbl.TabIndex = 0
        Me.BottomILbl.Text = "I"
        '
        'BottomI
        '
        Me.BottomI.DecimalPlaces = 3
        Me.BottomI.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.BottomI.Location = New System.Drawing.Point(24, 13)
        Me.BottomI.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.BottomI.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.BottomI.Name = "BottomI"
        Me.BottomI.Size = New System.Drawing.Size(64, 20)
        Me.BottomI.TabIndex = 1
        '
        'BottomIILbl
        '
        Me.BottomIILbl.AutoSize = True
        Me.BottomIILbl.Location = New System.Drawing.Point(92, 16)
        Me.BottomIILbl.Name = "BottomIILbl"
        Me.BottomIILbl.TabIndex = 2
        Me.BottomIILbl.Text = "II"
        '
        'BottomII
        '
        Me.BottomII.DecimalPlaces = 3
        Me.BottomII.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.BottomII.Location = New System.Drawing.Point(102, 13)
        Me.BottomII.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.BottomII.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.BottomII.Name = "BottomII"
        Me.BottomII.Size = New System.Drawing.Size(64, 20)
        Me.BottomII.TabIndex = 3
        '
        'BottomIIILbl
        '
        Me.BottomIIILbl.AutoSize = True
        Me.BottomIIILbl.Location = New System.Drawing.Point(166, 16)
        Me.BottomIIILbl.Name = "BottomIIILbl"
        Me.BottomIIILbl.TabIndex = 4
        Me.BottomIIILbl.Text = "III"
        '
        'BottomIII
        '
        Me.BottomIII.DecimalPlaces = 3
        Me.BottomIII.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.BottomIII.Location = New System.Drawing.Point(180, 13)
        Me.BottomIII.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.BottomIII.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.BottomIII.Name = "BottomIII"
        Me.BottomIII.Size = New System.Drawing.Size(64, 20)
        Me.BottomIII.TabIndex = 5
        '
        'BottomIVLbl
        '
        Me.BottomIVLbl.AutoSize = True
        Me.BottomIVLbl.Location = New System.Drawing.Point(240, 16)
        Me.BottomIVLbl.Name = "BottomIVLbl"
        Me.BottomIVLbl.TabIndex = 6
        Me.BottomIVLbl.Text = "IV"
        '
        'BottomIV
        '
        Me.BottomIV.DecimalPlaces = 3
        Me.BottomIV.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.BottomIV.Location = New System.Drawing.Point(258, 13)
        Me.BottomIV.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.BottomIV.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.BottomIV.Name = "BottomIV"
        Me.BottomIV.Size = New System.Drawing.Size(64, 20)
        Me.BottomIV.TabIndex = 7
        '
        'BtmUnit
        '
        Me.BtmUnit.AutoSize = True
        Me.BtmUnit.Location = New System.Drawing.Point(324, 16)
        Me.BtmUnit.Name = "BtmUnit"
        Me.BtmUnit.TabIndex = 8
        Me.BtmUnit.Text = "cm/min"
        '
        'DataPath
        '
        Me.DataPath.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataPath.Location = New System.Drawing.Point(0, 356)
        Me.DataPath.Name = "DataPath"
        Me.DataPath.Size = New System.Drawing.Size(560, 16)
        Me.DataPath.TabIndex = 3
        Me.DataPath.Text = ""
        Me.DataPath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DummyDataPath
        '
        Me.DummyDataPath.AutoSize = True
        Me.DummyDataPath.Location = New System.Drawing.Point(0, 356)
        Me.DummyDataPath.Name = "DummyDataPath"
        Me.DummyDataPath.TabIndex = 4
        Me.DummyDataPath.Text = ""
        Me.DummyDataPath.Visible = False
        '
        'NumCompLbl
        '
        Me.NumCompLbl.AutoSize = True
        Me.NumCompLbl.Location = New System.Drawing.Point(8, 18)
        Me.NumCompLbl.Name = "NumCompLbl"
        Me.NumCompLbl.TabIndex = 0
        Me.NumCompLbl.Text = "&Number of components"
        '
        'NumComp
        '
        Me.NumComp.Location = New System.Drawing.Point(132, 15)
        Me.NumComp.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NumComp.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumComp.Name = "NumComp"
        Me.NumComp.Size = New System.Drawing.Size(40, 20)
        Me.NumComp.TabIndex = 1
        '
        'IsothermBox
        '
        Me.IsothermBox.Location = New System.Drawing.Point(200, 2)
        Me.IsothermBox.Name = "IsothermBox"
        Me.IsothermBox.Size = New System.Drawing.Size(348, 45)
        Me.IsothermBox.TabIndex = 2
        Me.IsothermBox.TabStop = False
        Me.IsothermBox.Text = "Isotherm"
        '
        'IsothermEq
        '
        Me.IsothermEq.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IsothermEq.BackColor = System.Drawing.SystemColors.Control
        Me.IsothermEq.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.IsothermEq.Location = New System.Drawing.Point(6, 15)
        Me.IsothermEq.Name = "IsothermEq"
        Me.IsothermEq.ReadOnly = True
        Me.IsothermEq.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.IsothermEq.Size = New System.Drawing.Size(336, 26)
        Me.IsothermEq.TabIndex = 0
        Me.IsothermEq.TabStop = False
        Me.IsothermEq.Text = ""
        Me.IsothermEq.WordWrap = False
        '
        'CompBox
        '
        Me.CompBox.Location = New System.Drawing.Point(4, 48)
        Me.CompBox.Name = "CompBox"
        Me.CompBox.Size = New System.Drawing.Size(544, 281)
        Me.CompBox.TabIndex = 3
        Me.CompBox.TabStop = False
        Me.CompBox.Text = "Components"
        '
        'CompNameLbl
        '
        Me.CompNameLbl.AutoSize = True
        Me.CompNameLbl.Location = New System.Drawing.Point(12, 30)
        Me.CompNameLbl.Name = "CompNameLbl"
        Me.CompNameLbl.TabIndex = 0
        Me.CompNameLbl.Text = "Name"
        '
        'IsothermLbl
        '
        Me.IsothermLbl.AutoSize = True
        Me.IsothermLbl.Location = New System.Drawing.Point(128, 30)
        Me.IsothermLbl.Name = "IsothermLbl"
        Me.IsothermLbl.TabIndex = 1
        Me.IsothermLbl.Text = "Isotherm"
        '
        'Para1Lbl
        '
        Me.Para1Lbl.BackColor = System.Drawing.SystemColors.Control
        Me.Para1Lbl.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Para1Lbl.Location = New System.Drawing.Point(240, 26)
        Me.Para1Lbl.Name = "Para1Lbl"
        Me.Para1Lbl.ReadOnly = True
        Me.Para1Lbl.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.Para1Lbl.Size = New System.Drawing.Size(110, 20)
        Me.Para1Lbl.TabIndex = 2
        Me.Para1Lbl.TabStop = False
        Me.Para1Lbl.Text = ""
        Me.Para1Lbl.WordWrap = False
        '
        'Para2Lbl
        '
        Me.Para2Lbl.BackColor = System.Drawing.SystemColors.Control
        Me.Para2Lbl.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Para2Lbl.Location = New System.Drawing.Point(370, 26)
        Me.Para2Lbl.Name = "Para2Lbl"
        Me.Para2Lbl.ReadOnly = True
        Me.Para2Lbl.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.Para2Lbl.Size = New System.Drawing.Size(60, 20)
        Me.Para2Lbl.TabIndex = 3
        Me.Para2Lbl.TabStop = False
        Me.Para2Lbl.Text = ""
        Me.Para2Lbl.WordWrap = False
        '
        'CompLblA
        '
        Me.CompLblA.AutoSize = True
        Me.CompLblA.Location = New System.Drawing.Point(8, 66)
        Me.CompLblA.Name = "CompLblA"
        Me.CompLblA.TabIndex = 4
        Me.CompLblA.Text = "A"
        '
        'CompNameA
        '
        Me.CompNameA.Location = New System.Drawing.Point(22, 63)
        Me.CompNameA.Name = "CompNameA"
        Me.CompNameA.Size = New System.Drawing.Size(88, 20)
        Me.CompNameA.TabIndex = 5
        '
        'IsothermA
        '
        Me.IsothermA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.IsothermA.Location = New System.Drawing.Point(128, 63)
        Me.IsothermA.Name = "IsothermA"
        Me.IsothermA.Size = New System.Drawing.Size(103, 20)
        Me.IsothermA.TabIndex = 6
        '
        'Para1A
        '
        Me.Para1A.Location = New System.Drawing.Point(230, 63)
        Me.Para1A.Name = "Para1A"
        Me.Para1A.Size = New System.Drawing.Size(60, 20)
        Me.Para1A.TabIndex = 7
        '
        'Para1UnitA
        '
        Me.Para1UnitA.BackColor = System.Drawing.SystemColors.Control
        Me.Para1UnitA.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Para1UnitA.Location = New System.Drawing.Point(290, 61)
        Me.Para1UnitA.Name = "Para1UnitA"
        Me.Para1UnitA.ReadOnly = True
        Me.Para1UnitA.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.Para1UnitA.Size = New System.Drawing.Size(40, 20)
        Me.Para1UnitA.TabIndex = 8
        Me.Para1UnitA.TabStop = False
        Me.Para1UnitA.Text = ""
        Me.Para1UnitA.WordWrap = False
        '
        'Para2A
        '
        Me.Para2A.Location = New System.Drawing.Point(330, 63)
        Me.Para2A.Name = "Para2A"
        Me.Para2A.Size = New System.Drawing.Size(60, 20)
        Me.Para2A.TabIndex = 9
        '
        'Para2UnitA
        '
        Me.Para2UnitA.BackColor = System.Drawing.SystemColors.Control
        Me.Para2UnitA.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Para2UnitA.Location = New System.Drawing.Point(390, 61)
        Me.Para2UnitA.Name = "Para2UnitA"
        Me.Para2UnitA.ReadOnly = True
        Me.Para2UnitA.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.Para2UnitA.Size = New System.Drawing.Size(40, 20)
        Me.Para2UnitA.TabIndex = 10
        Me.Para2UnitA.TabStop = False
        Me.Para2UnitA.Text = ""
        Me.Para2UnitA.WordWrap = False
        '
        'CompLblB
        '
        Me.CompLblB.AutoSize = True
        Me.CompLblB.Location = New System.Drawing.Point(8, 106)
        Me.CompLblB.Name = "CompLblB"
        Me.CompLblB.TabIndex = 11
        Me.CompLblB.Text = "B"
        '
        'CompNameB
        '
        Me.CompNameB.Location = New System.Drawing.Point(22, 103)
        Me.CompNameB.Name = "CompNameB"
        Me.CompNameB.Size = New System.Drawing.Size(88, 20)
        Me.CompNameB.TabIndex = 12
        '
        'IsothermB
        '
        Me.IsothermB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.IsothermB.Location = New System.Drawing.Point(128, 103)
        Me.IsothermB.Name = "IsothermB"
        Me.IsothermB.Size = New System.Drawing.Size(103, 20)
        Me.IsothermB.TabIndex = 13
        '
        'Para1B
        '
        Me.Para1B.Location = New System.Drawing.Point(230, 103)
        Me.Para1B.Name = "Para1B"
        Me.Para1B.Size = New System.Drawing.Size(60, 20)
        Me.Para1B.TabIndex = 14
        '
        'Para1UnitB
        '
        Me.Para1UnitB.BackColor = System.Drawing.SystemColors.Control
        Me.Para1UnitB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Para1UnitB.Location = New System.Drawing.Point(290, 101)
        Me.Para1UnitB.Name = "Para1UnitB"
        Me.Para1UnitB.ReadOnly = True
        Me.Para1UnitB.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.Para1UnitB.Size = New System.Drawing.Size(40, 20)
        Me.Para1UnitB.TabIndex = 15
        Me.Para1UnitB.TabStop = False
        Me.Para1UnitB.Text = ""
        Me.Para1UnitB.WordWrap = False
        '
        'Para2B
        '
        Me.Para2B.Location = New System.Drawing.Point(330, 103)
        Me.Para2B.Name = "Para2B"
        Me.Para2B.Size = New System.Drawing.Size(60, 20)
        Me.Para2B.TabIndex = 16
        '
        'Para2UnitB
        '
        Me.Para2UnitB.BackColor = System.Drawing.SystemColors.Control
        Me.Para2UnitB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Para2UnitB.Location = New System.Drawing.Point(390, 101)
        Me.Para2UnitB.Name = "Para2UnitB"
        Me.Para2UnitB.ReadOnly = True
        Me.Para2UnitB.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.Para2UnitB.Size = New System.Drawing.Size(40, 20)
        Me.Para2UnitB.TabIndex = 17
        Me.Para2UnitB.TabStop = False
        Me.Para2UnitB.Text = ""
        Me.Para2UnitB.WordWrap = False
        '
        'CompLblC
        '
        Me.CompLblC.AutoSize = True
        Me.CompLblC.Location = New System.Drawing.Point(8, 146)
        Me.CompLblC.Name = "CompLblC"
        Me.CompLblC.TabIndex = 18
        Me.CompLblC.Text = "C"
        '
        'CompNameC
        '
        Me.CompNameC.Location = New System.Drawing.Point(22, 143)
        Me.CompNameC.Name = "CompNameC"
        Me.CompNameC.Size = New System.Drawing.Size(88, 20)
        Me.CompNameC.TabIndex = 19
        '
        'IsothermC
        '
        Me.IsothermC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.IsothermC.Location = New System.Drawing.Point(128, 143)
        Me.IsothermC.Name = "IsothermC"
        Me.IsothermC.Size = New System.Drawing.Size(103, 20)
        Me.IsothermC.TabIndex = 20
        '
        'Para1C
        '
        Me.Para1C.Location = New System.Drawing.Point(230, 143)
        Me.Para1C.Name = "Para1C"
        Me.Para1C.Size = New System.Drawing.Size(60, 20)
        Me.Para1C.TabIndex = 21
        '
        'Para1UnitC
        '
        Me.Para1UnitC.BackColor = System.Drawing.SystemColors.Control
        Me.Para1UnitC.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Para1UnitC.Location = New System.Drawing.Point(290, 141)
        Me.Para1UnitC.Name = "Para1UnitC"
        Me.Para1UnitC.ReadOnly = True
        Me.Para1UnitC.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.Para1UnitC.Size = New System.Drawing.Size(40, 20)
        Me.Para1UnitC.TabIndex = 22
        Me.Para1UnitC.TabStop = False
        Me.Para1UnitC.Text = ""
        Me.Para1UnitC.WordWrap = False
        '
        'Para2C
        '
        Me.Para2C.Location = New System.Drawing.Point(330, 143)
        Me.Para2C.Name = "Para2C"
        Me.Para2C.Size = New System.Drawing.Size(60, 20)
        Me.Para2C.TabIndex = 23
        '
        'Para2UnitC
        '
        Me.Para2UnitC.BackColor = System.Drawing.SystemColors.Control
        Me.Para2UnitC.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Para2UnitC.Location = New System.Drawing.Point(390, 141)
        Me.Para2UnitC.Name = "Para2UnitC"
        Me.Para2UnitC.ReadOnly = True
        Me.Para2UnitC.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.Para2UnitC.Size = New System.Drawing.Size(40, 20)
        Me.Para2UnitC.TabIndex = 24
        Me.Para2UnitC.TabStop = False
        Me.Para2UnitC.Text = ""
        Me.Para2UnitC.WordWrap = False
        '
        'CompLblD
        '
        Me.CompLblD.AutoSize = True
        Me.CompLblD.Location = New System.Drawing.Point(8, 186)
        Me.CompLblD.Name = "CompLblD"
        Me.CompLblD.TabIndex = 25
        Me.CompLblD.Text = "D"
        '
        'CompNameD
        '
        Me.CompNameD.Location = New System.Drawing.Point(22, 183)
        Me.CompNameD.Name = "CompNameD"
        Me.CompNameD.Size = New System.Drawing.Size(88, 20)
        Me.CompNameD.TabIndex = 26
        '
        'IsothermD
        '
        Me.IsothermD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.IsothermD.Location = New System.Drawing.Point(128, 183)
        Me.IsothermD.Name = "IsothermD"
        Me.IsothermD.Size = New System.Drawing.Size(103, 20)
        Me.IsothermD.TabIndex = 27
        '
        'Para1D
        '
        Me.Para1D.Location = New System.Drawing.Point(230, 183)
        Me.Para1D.Name = "Para1D"
        Me.Para1D.Size = New System.Drawing.Size(60, 20)
        Me.Para1D.TabIndex = 28
        '
        'Para1UnitD
        '
        Me.Para1UnitD.BackColor = System.Drawing.SystemColors.Control
        Me.Para1UnitD.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Para1UnitD.Location = New System.Drawing.Point(290, 181)
        Me.Para1UnitD.Name = "Para1UnitD"
        Me.Para1UnitD.ReadOnly = True
        Me.Para1UnitD.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.Para1UnitD.Size = New System.Drawing.Size(40, 20)
        Me.Para1UnitD.TabIndex = 29
        Me.Para1UnitD.TabStop = False
        Me.Para1UnitD.Text = ""
        Me.Para1UnitD.WordWrap = False
        '
        'Para2D
        '
        Me.Para2D.Location = New System.Drawing.Point(330, 183)
        Me.Para2D.Name = "Para2D"
        Me.Para2D.Size = New System.Drawing.Size(60, 20)
        Me.Para2D.TabIndex = 30
        '
        'Para2UnitD
        '
        Me.Para2UnitD.BackColor = System.Drawing.SystemColors.Control
        Me.Para2UnitD.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Para2UnitD.Location = New System.Drawing.Point(390, 181)
        Me.Para2UnitD.Name = "Para2UnitD"
        Me.Para2UnitD.ReadOnly = True
        Me.Para2UnitD.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.Para2UnitD.Size = New System.Drawing.Size(40, 20)
        Me.Para2UnitD.TabIndex = 31
        Me.Para2UnitD.TabStop = False
        Me.Para2UnitD.Text = ""
        Me.Para2UnitD.WordWrap = False
        '
        'CompLblE
        '
        Me.CompLblE.AutoSize = True
        Me.CompLblE.Location = New System.Drawing.Point(8, 226)
        Me.CompLblE.Name = "CompLblE"
        Me.CompLblE.TabIndex = 32
        Me.CompLblE.Text = "E"
        '
        'CompNameE
        '
        Me.CompNameE.Location = New System.Drawing.Point(22, 223)
        Me.CompNameE.Name = "CompNameE"
        Me.CompNameE.Size = New System.Drawing.Size(88, 20)
        Me.CompNameE.TabIndex = 33
        '
        'IsothermE
        '
        Me.IsothermE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.IsothermE.Location = New System.Drawing.Point(128, 223)
        Me.IsothermE.Name = "IsothermE"
        Me.IsothermE.Size = New System.Drawing.Size(103, 20)
        Me.IsothermE.TabIndex = 34
        '
        'Para1E
        '
        Me.Para1E.Location = New System.Drawing.Point(230, 223)
        Me.Para1E.Name = "Para1E"
        Me.Para1E.Size = New System.Drawing.Size(60, 20)
        Me.Para1E.TabIndex = 35
        '
        'Para1UnitE
        '
        Me.Para1UnitE.BackColor = System.Drawing.SystemColors.Control
        Me.Para1UnitE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Para1UnitE.Location = New System.Drawing.Point(290, 221)
        Me.Para1UnitE.Name = "Para1UnitE"
        Me.Para1UnitE.ReadOnly = True
        Me.Para1UnitE.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.Para1UnitE.Size = New System.Drawing.Size(40, 20)
        Me.Para1UnitE.TabIndex = 36
        Me.Para1UnitE.TabStop = False
        Me.Para1UnitE.Text = ""
        Me.Para1UnitE.WordWrap = False
        '
        'Para2E
        '
        Me.Para2E.Location = New System.Drawing.Point(330, 223)
        Me.Para2E.Name = "Para2E"
        Me.Para2E.Size = New System.Drawing.Size(60, 20)
        Me.Para2E.TabIndex = 37
        '
        'Para2UnitE
        '
        Me.Para2UnitE.BackColor = System.Drawing.SystemColors.Control
        Me.Para2UnitE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Para2UnitE.Location = New System.Drawing.Point(390, 221)
        Me.Para2UnitE.Name = "Para2UnitE"
        Me.Para2UnitE.ReadOnly = True
        Me.Para2UnitE.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.Para2UnitE.Size = New System.Drawing.Size(40, 20)
        Me.Para2UnitE.TabIndex = 38
        Me.Para2UnitE.TabStop = False
        Me.Para2UnitE.Text = ""
        Me.Para2UnitE.WordWrap = False
        '
        'CompLblF
        '
        Me.CompLblF.AutoSize = True
        Me.CompLblF.Location = New System.Drawing.Point(8, 266)
        Me.CompLblF.Name = "CompLblF"
        Me.CompLblF.TabIndex = 39
        Me.CompLblF.Text = "F"
        '
        'CompNameF
        '
        Me.CompNameF.Location = New System.Drawing.Point(22, 263)
        Me.CompNameF.Name = "CompNameF"
        Me.CompNameF.Size = New System.Drawing.Size(88, 20)
        Me.CompNameF.TabIndex = 40
        '
        'IsothermF
        '
        Me.IsothermF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.IsothermF.Location = New System.Drawing.Point(128, 263)
        Me.IsothermF.Name = "IsothermF"
        Me.IsothermF.Size = New System.Drawing.Size(103, 20)
        Me.IsothermF.TabIndex = 41
        '
        'Para1F
        '
        Me.Para1F.Location = New System.Drawing.Point(230, 263)
        Me.Para1F.Name = "Para1F"
        Me.Para1F.Size = New System.Drawing.Size(60, 20)
        Me.Para1F.TabIndex = 42
        '
        'Para1UnitF
        '
        Me.Para1UnitF.BackColor = System.Drawing.SystemColors.Control
        Me.Para1UnitF.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Para1UnitF.Location = New System.Drawing.Point(290, 261)
        Me.Para1UnitF.Name = "Para1UnitF"
        Me.Para1UnitF.ReadOnly = True
        Me.Para1UnitF.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.Para1UnitF.Size = New System.Drawing.Size(40, 20)
        Me.Para1UnitF.TabIndex = 43
        Me.Para1UnitF.TabStop = False
        Me.Para1UnitF.Text = ""
        Me.Para1UnitF.WordWrap = False
        '
        'Para2F
        '
        Me.Para2F.Location = New System.Drawing.Point(330, 263)
        Me.Para2F.Name = "Para2F"
        Me.Para2F.Size = New System.Drawing.Size(60, 20)
        Me.Para2F.TabIndex = 44
        '
        'Para2UnitF
        '
        Me.Para2UnitF.BackColor = System.Drawing.SystemColors.Control
        Me.Para2UnitF.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Para2UnitF.Location = New System.Drawing.Point(390, 261)
        Me.Para2UnitF.Name = "Para2UnitF"
        Me.Para2UnitF.ReadOnly = True
        Me.Para2UnitF.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.Para2UnitF.Size = New System.Drawing.Size(40, 20)
        Me.Para2UnitF.TabIndex = 45
        Me.Para2UnitF.TabStop = False
        Me.Para2UnitF.Text = ""
        Me.Para2UnitF.WordWrap = False
        '
        'KfavUnitBox
        '
        Me.KfavUnitBox.Location = New System.Drawing.Point(4, 2)
        Me.KfavUnitBox.Name = "KfavUnitBox"
        Me.KfavUnitBox.Size = New System.Drawing.Size(213, 45)
        Me.KfavUnitBox.TabIndex = 0
        Me.KfavUnitBox.TabStop = False
        Me.KfavUnitBox.Text = "Unit"
        '
        'KLbl
        '
        Me.KLbl.AutoSize = True
        Me.KLbl.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Italic)
        Me.KLbl.Location = New System.Drawing.Point(8, 19)
        Me.KLbl.Name = "KLbl"
        Me.KLbl.TabIndex = 0
        Me.KLbl.Text = "K"
        '
        'KfavUnitLbl
        '
        Me.KfavUnitLbl.BackColor = System.Drawing.SystemColors.Control
        Me.KfavUnitLbl.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.KfavUnitLbl.Location = New System.Drawing.Point(18, 16)
        Me.KfavUnitLbl.Name = "KfavUnitLbl"
        Me.KfavUnitLbl.ReadOnly = True
        Me.KfavUnitLbl.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.KfavUnitLbl.Size = New System.Drawing.Size(56, 20)
        Me.KfavUnitLbl.TabIndex = 1
        Me.KfavUnitLbl.TabStop = False
        Me.KfavUnitLbl.Text = ""
        Me.KfavUnitLbl.WordWrap = False
        '
        'KfavUnit
        '
        Me.KfavUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KfavUnit.Items.AddRange(New Object() {"s-1", "min-1", "h-1"})
        Me.KfavUnit.Location = New System.Drawing.Point(96, 15)
        Me.KfavUnit.Name = "KfavUnit"
        Me.KfavUnit.Size = New System.Drawing.Size(108, 20)
        Me.KfavUnit.TabIndex = 2
        '
        'ConcUnitBox
        '
        Me.ConcUnitBox.Location = New System.Drawing.Point(225, 2)
        Me.ConcUnitBox.Name = "ConcUnitBox"
        Me.ConcUnitBox.Size = New System.Drawing.Size(323, 45)
        Me.ConcUnitBox.TabIndex = 1
        Me.ConcUnitBox.TabStop = False
        Me.ConcUnitBox.Text = "Unit"
        '
        'ConcUnitLbl
        '
        Me.ConcUnitLbl.AutoSize = True
        Me.ConcUnitLbl.Location = New System.Drawing.Point(8, 19)
        Me.ConcUnitLbl.Name = "ConcUnitLbl"
        Me.ConcUnitLbl.TabIndex = 0
        Me.ConcUnitLbl.Text = "Concentrations in"
        '
        'ConcUnit
        '
        Me.ConcUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ConcUnit.Items.AddRange(New Object() {"mol/cm3", "mol/L", "mol/m3", "kmol/m3", "g/cm3", "g/L", "g/m3", "kg/m3"})
        Me.ConcUnit.Location = New System.Drawing.Point(145, 15)
        Me.ConcUnit.Name = "ConcUnit"
        Me.ConcUnit.Size = New System.Drawing.Size(116, 20)
        Me.ConcUnit.TabIndex = 1
        '
        'KfavBox
        '
        Me.KfavBox.Location = New System.Drawing.Point(4, 48)
        Me.KfavBox.Name = "KfavBox"
        Me.KfavBox.Size = New System.Drawing.Size(213, 281)
        Me.KfavBox.TabIndex = 2
        Me.KfavBox.TabStop = False
        Me.KfavBox.Text = "Vol. mass transfer coef."
        '
        'ConcBox
        '
        Me.ConcBox.Location = New System.Drawing.Point(225, 48)
        Me.ConcBox.Name = "ConcBox"
        Me.ConcBox.Size = New System.Drawing.Size(323, 281)
        Me.ConcBox.TabIndex = 3
        Me.ConcBox.TabStop = False
        Me.ConcBox.Text = "Concentration"
        '
        'CompNameLbl2
        '
        Me.CompNameLbl2.AutoSize = True
        Me.CompNameLbl2.Location = New System.Drawing.Point(24, 30)
        Me.CompNameLbl2.Name = "CompNameLbl2"
        Me.CompNameLbl2.TabIndex = 0
        Me.CompNameLbl2.Text = "Name"
        '
        'KfavLbl
        '
        Me.KfavLbl.BackColor = System.Drawing.SystemColors.Control
        Me.KfavLbl.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.KfavLbl.Location = New System.Drawing.Point(151, 28)
        Me.KfavLbl.Name = "KfavLbl"
        Me.KfavLbl.ReadOnly = True
        Me.KfavLbl.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.KfavLbl.Size = New System.Drawing.Size(40, 20)
        Me.KfavLbl.TabIndex = 1
        Me.KfavLbl.TabStop = False
        Me.KfavLbl.Text = ""
        Me.KfavLbl.WordWrap = False
        '
        'ConcFLbl
        '
        Me.ConcFLbl.AutoSize = True
        Me.ConcFLbl.Location = New System.Drawing.Point(40, 30)
        Me.ConcFLbl.Name = "ConcFLbl"
        Me.ConcFLbl.TabIndex = 0
        Me.ConcFLbl.Text = "Feed"
        '
        'ConcDLbl
        '
        Me.ConcDLbl.AutoSize = True
        Me.ConcDLbl.Location = New System.Drawing.Point(135, 30)
        Me.ConcDLbl.Name = "ConcDLbl"
        Me.ConcDLbl.TabIndex = 1
        Me.ConcDLbl.Text = "Desorbent"
        '
        'Conc0Lbl
        '
        Me.Conc0Lbl.AutoSize = True
        Me.Conc0Lbl.Location = New System.Drawing.Point(255, 30)
        Me.Conc0Lbl.Name = "Conc0Lbl"
        Me.Conc0Lbl.TabIndex = 2
        Me.Conc0Lbl.Text = "Initial"
        '
        'CompLbl2A
        '
        Me.CompLbl2A.AutoSize = True
        Me.CompLbl2A.Location = New System.Drawing.Point(8, 66)
        Me.CompLbl2A.Name = "CompLbl2A"
        Me.CompLbl2A.TabIndex = 2
        Me.CompLbl2A.Text = "A"
        '
        'CompName2A
        '
        Me.CompName2A.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CompName2A.Location = New System.Drawing.Point(24, 63)
        Me.CompName2A.Name = "CompName2A"
        Me.CompName2A.Size = New System.Drawing.Size(85, 20)
        Me.CompName2A.TabIndex = 3
        Me.CompName2A.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'KfavA
        '
        Me.KfavA.Location = New System.Drawing.Point(131, 63)
        Me.KfavA.Name = "KfavA"
        Me.KfavA.Size = New System.Drawing.Size(72, 20)
        Me.KfavA.TabIndex = 4
        '
        'CompLbl3A
        '
        Me.CompLbl3A.AutoSize = True
        Me.CompLbl3A.Location = New System.Drawing.Point(8, 66)
        Me.CompLbl3A.Name = "CompLbl3A"
        Me.CompLbl3A.TabIndex = 3
        Me.CompLbl3A.Text = "A"
        '
        'ConcFA
        '
        Me.ConcFA.Location = New System.Drawing.Point(24, 63)
        Me.ConcFA.Name = "ConcFA"
        Me.ConcFA.Size = New System.Drawing.Size(81, 20)
        Me.ConcFA.TabIndex = 4
        '
        'ConcDA
        '
        Me.ConcDA.Location = New System.Drawing.Point(127, 63)
        Me.ConcDA.Name = "ConcDA"
        Me.ConcDA.Size = New System.Drawing.Size(81, 20)
        Me.ConcDA.TabIndex = 5
        '
        'Conc0A
        '
        Me.Conc0A.Location = New System.Drawing.Point(231, 63)
        Me.Conc0A.Name = "Conc0A"
        Me.Conc0A.Size = New System.Drawing.Size(81, 20)
        Me.Conc0A.TabIndex = 6
        '
        'CompLbl2B
        '
        Me.CompLbl2B.AutoSize = True
        Me.CompLbl2B.Location = New System.Drawing.Point(8, 106)
        Me.CompLbl2B.Name = "CompLbl2B"
        Me.CompLbl2B.TabIndex = 5
        Me.CompLbl2B.Text = "B"
        '
        'CompName2B
        '
        Me.CompName2B.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CompName2B.Location = New System.Drawing.Point(24, 103)
        Me.CompName2B.Name = "CompName2B"
        Me.CompName2B.Size = New System.Drawing.Size(85, 20)
        Me.CompName2B.TabIndex = 6
        Me.CompName2B.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'KfavB
        '
        Me.KfavB.Location = New System.Drawing.Point(131, 103)
        Me.KfavB.Name = "KfavB"
        Me.KfavB.Size = New System.Drawing.Size(72, 20)
        Me.KfavB.TabIndex = 7
        '
        'CompLbl3B
        '
        Me.CompLbl3B.AutoSize = True
        Me.CompLbl3B.Location = New System.Drawing.Point(8, 106)
        Me.CompLbl3B.Name = "CompLbl3B"
        Me.CompLbl3B.TabIndex = 7
        Me.CompLbl3B.Text = "B"
        '
        'ConcFB
        '
        Me.ConcFB.Location = New System.Drawing.Point(24, 103)
        Me.ConcFB.Name = "ConcFB"
        Me.ConcFB.Size = New System.Drawing.Size(81, 20)
        Me.ConcFB.TabIndex = 8
        '
        'ConcDB
        '
        Me.ConcDB.Location = New System.Drawing.Point(127, 103)
        Me.ConcDB.Name = "ConcDB"
        Me.ConcDB.Size = New System.Drawing.Size(81, 20)
        Me.ConcDB.TabIndex = 9
        '
        'Conc0B
        '
        Me.Conc0B.Location = New System.Drawing.Point(231, 103)
        Me.Conc0B.Name = "Conc0B"
        Me.Conc0B.Size = New System.Drawing.Size(81, 20)
        Me.Conc0B.TabIndex = 10
        '
        'CompLbl2C
        '
        Me.CompLbl2C.AutoSize = True
        Me.CompLbl2C.Location = New System.Drawing.Point(8, 146)
        Me.CompLbl2C.Name = "CompLbl2C"
        Me.CompLbl2C.TabIndex = 8
        Me.CompLbl2C.Text = "C"
        '
        'CompName2C
        '
        Me.CompName2C.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CompName2C.Location = New System.Drawing.Point(24, 143)
        Me.CompName2C.Name = "CompName2C"
        Me.CompName2C.Size = New System.Drawing.Size(85, 20)
        Me.CompName2C.TabIndex = 9
        Me.CompName2C.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'KfavC
        '
        Me.KfavC.Location = New System.Drawing.Point(131, 143)
        Me.KfavC.Name = "KfavC"
        Me.KfavC.Size = New System.Drawing.Size(72, 20)
        Me.KfavC.TabIndex = 10
        '
        'CompLbl3C
        '
        Me.CompLbl3C.AutoSize = True
        Me.CompLbl3C.Location = New System.Drawing.Point(8, 146)
        Me.CompLbl3C.Name = "CompLbl3C"
        Me.CompLbl3C.TabIndex = 11
        Me.CompLbl3C.Text = "C"
        '
        'ConcFC
        '
        Me.ConcFC.Location = New System.Drawing.Point(24, 143)
        Me.ConcFC.Name = "ConcFC"
        Me.ConcFC.Size = New System.Drawing.Size(81, 20)
        Me.ConcFC.TabIndex = 12
        '
        'ConcDC
        '
        Me.ConcDC.Location = New System.Drawing.Point(127, 143)
        Me.ConcDC.Name = "ConcDC"
        Me.ConcDC.Size = New System.Drawing.Size(81, 20)
        Me.ConcDC.TabIndex = 13
        '
        'Conc0C
        '
        Me.Conc0C.Location = New System.Drawing.Point(231, 143)
        Me.Conc0C.Name = "Conc0C"
        Me.Conc0C.Size = New System.Drawing.Size(81, 20)
        Me.Conc0C.TabIndex = 14
        '
        'CompLbl2D
        '
        Me.CompLbl2D.AutoSize = True
        Me.CompLbl2D.Location = New System.Drawing.Point(8, 186)
        Me.CompLbl2D.Name = "CompLbl2D"
        Me.CompLbl2D.TabIndex = 11
        Me.CompLbl2D.Text = "D"
        '
        'CompName2D
        '
        Me.CompName2D.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CompName2D.Location = New System.Drawing.Point(24, 183)
        Me.CompName2D.Name = "CompName2D"
        Me.CompName2D.Size = New System.Drawing.Size(85, 20)
        Me.CompName2D.TabIndex = 12
        Me.CompName2D.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'KfavD
        '
        Me.KfavD.Location = New System.Drawing.Point(131, 183)
        Me.KfavD.Name = "KfavD"
        Me.KfavD.Size = New System.Drawing.Size(72, 20)
        Me.KfavD.TabIndex = 13
        '
        'CompLbl3D
        '
        Me.CompLbl3D.AutoSize = True
        Me.CompLbl3D.Location = New System.Drawing.Point(8, 186)
        Me.CompLbl3D.Name = "CompLbl3D"
        Me.CompLbl3D.TabIndex = 15
        Me.CompLbl3D.Text = "D"
        '
        'ConcFD
        '
        Me.ConcFD.Location = New System.Drawing.Point(24, 183)
        Me.ConcFD.Name = "ConcFD"
        Me.ConcFD.Size = New System.Drawing.Size(81, 20)
        Me.ConcFD.TabIndex = 16
        '
        'ConcDD
        '
        Me.ConcDD.Location = New System.Drawing.Point(127, 183)
        Me.ConcDD.Name = "ConcDD"
        Me.ConcDD.Size = New System.Drawing.Size(81, 20)
        Me.ConcDD.TabIndex = 17
        '
        'Conc0D
        '
        Me.Conc0D.Location = New System.Drawing.Point(231, 183)
        Me.Conc0D.Name = "Conc0D"
        Me.Conc0D.Size = New System.Drawing.Size(81, 20)
        Me.Conc0D.TabIndex = 18
        '
        'CompLbl2E
        '
        Me.CompLbl2E.AutoSize = True
        Me.CompLbl2E.Location = New System.Drawing.Point(8, 226)
        Me.CompLbl2E.Name = "CompLbl2E"
        Me.CompLbl2E.TabIndex = 14
        Me.CompLbl2E.Text = "E"
        '
        'CompName2E
        '
        Me.CompName2E.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CompName2E.Location = New System.Drawing.Point(24, 223)
        Me.CompName2E.Name = "CompName2E"
        Me.CompName2E.Size = New System.Drawing.Size(85, 20)
        Me.CompName2E.TabIndex = 15
        Me.CompName2E.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'KfavE
        '
        Me.KfavE.Location = New System.Drawing.Point(131, 223)
        Me.KfavE.Name = "KfavE"
        Me.KfavE.Size = New System.Drawing.Size(72, 20)
        Me.KfavE.TabIndex = 16
        '
        'CompLbl3E
        '
        Me.CompLbl3E.AutoSize = True
        Me.CompLbl3E.Location = New System.Drawing.Point(8, 226)
        Me.CompLbl3E.Name = "CompLbl3E"
        Me.CompLbl3E.TabIndex = 19
        Me.CompLbl3E.Text = "E"
        '
        'ConcFE
        '
        Me.ConcFE.Location = New System.Drawing.Point(24, 223)
        Me.ConcFE.Name = "ConcFE"
        Me.ConcFE.Size = New System.Drawing.Size(81, 20)
        Me.ConcFE.TabIndex = 20
        '
        'ConcDE
        '
        Me.ConcDE.Location = New System.Drawing.Point(127, 223)
        Me.ConcDE.Name = "ConcDE"
        Me.ConcDE.Size = New System.Drawing.Size(81, 20)
        Me.ConcDE.TabIndex = 21
        '
        'Conc0E
        '
        Me.Conc0E.Location = New System.Drawing.Point(231, 223)
        Me.Conc0E.Name = "Conc0E"
        Me.Conc0E.Size = New System.Drawing.Size(81, 20)
        Me.Conc0E.TabIndex = 22
        '
        'CompLbl2F
        '
        Me.CompLbl2F.AutoSize = True
        Me.CompLbl2F.Location = New System.Drawing.Point(8, 266)
        Me.CompLbl2F.Name = "CompLbl2F"
        Me.CompLbl2F.TabIndex = 17
        Me.CompLbl2F.Text = "F"
        '
        'CompName2F
        '
        Me.CompName2F.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CompName2F.Location = New System.Drawing.Point(24, 263)
        Me.CompName2F.Name = "CompName2F"
        Me.CompName2F.Size = New System.Drawing.Size(85, 20)
        Me.CompName2F.TabIndex = 18
        Me.CompName2F.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'KfavF
        '
        Me.KfavF.Location = New System.Drawing.Point(131, 263)
        Me.KfavF.Name = "KfavF"
        Me.KfavF.Size = New System.Drawing.Size(72, 20)
        Me.KfavF.TabIndex = 19
        '
        'CompLbl3F
        '
        Me.CompLbl3F.AutoSize = True
        Me.CompLbl3F.Location = New System.Drawing.Point(8, 266)
        Me.CompLbl3F.Name = "CompLbl3F"
        Me.CompLbl3F.TabIndex = 23
        Me.CompLbl3F.Text = "F"
        '
        'ConcFF
        '
        Me.ConcFF.Location = New System.Drawing.Point(24, 263)
        Me.ConcFF.Name = "ConcFF"
        Me.ConcFF.Size = New System.Drawing.Size(81, 20)
        Me.ConcFF.TabIndex = 24
        '
        'ConcDF
        '
        Me.ConcDF.Location = New System.Drawing.Point(127, 263)
        Me.ConcDF.Name = "ConcDF"
        Me.ConcDF.Size = New System.Drawing.Size(81, 20)
        Me.ConcDF.TabIndex = 25
        '
        'Conc0F
        '
        Me.Conc0F.Location = New System.Drawing.Point(231, 263)
        Me.Conc0F.Name = "Conc0F"
        Me.Conc0F.Size = New System.Drawing.Size(81, 20)
        Me.Conc0F.TabIndex = 26
        '
        'AdsDesBox
        '
        Me.AdsDesBox.Location = New System.Drawing.Point(4, 4)
        Me.AdsDesBox.Name = "AdsDesBox"
        Me.AdsDesBox.Size = New System.Drawing.Size(544, 63)
        Me.AdsDesBox.TabIndex = 0
        Me.AdsDesBox.TabStop = False
        Me.AdsDesBox.Text = "Adsorbent and desorbent"
        '
        'AdsNameLbl
        '
        Me.AdsNameLbl.AutoSize = True
        Me.AdsNameLbl.Location = New System.Drawing.Point(6, 29)
        Me.AdsNameLbl.Name = "AdsNameLbl"
        Me.AdsNameLbl.TabIndex = 0
        Me.AdsNameLbl.Text = "Adsorbent"
        '
        'AdsName
        '
        Me.AdsName.Location = New System.Drawing.Point(70, 26)
        Me.AdsName.Name = "AdsName"
        Me.AdsName.Size = New System.Drawing.Size(202, 20)
        Me.AdsName.TabIndex = 1
        '
        'DesNameLbl
        '
        Me.DesNameLbl.Location = New System.Drawing.Point(280, 29)
        Me.DesNameLbl.Name = "DesNameLbl"
        Me.DesNameLbl.Size = New System.Drawing.Size(64, 16)
        Me.DesNameLbl.TabIndex = 2
        Me.DesNameLbl.Text = "Desorbent"
        '
        'DesName
        '
        Me.DesName.Location = New System.Drawing.Point(344, 26)
        Me.DesName.Name = "DesName"
        Me.DesName.Size = New System.Drawing.Size(192, 20)
        Me.DesName.TabIndex = 3
        '
        'ColumnBox
        '
        Me.ColumnBox.Location = New System.Drawing.Point(4, 73)
        Me.ColumnBox.Name = "ColumnBox"
        Me.ColumnBox.Size = New System.Drawing.Size(544, 63)
        Me.ColumnBox.TabIndex = 1
        Me.ColumnBox.TabStop = False
        Me.ColumnBox.Text = "Column"
        '
        'DiamLbl
        '
        Me.DiamLbl.AutoSize = True
        Me.DiamLbl.Location = New System.Drawing.Point(6, 29)
        Me.DiamLbl.Name = "DiamLbl"
        Me.DiamLbl.TabIndex = 0
        Me.DiamLbl.Text = "Diameter"
        '
        'Diam
        '
        Me.Diam.Location = New System.Drawing.Point(62, 26)
        Me.Diam.Name = "Diam"
        Me.Diam.Size = New System.Drawing.Size(74, 20)
        Me.Diam.TabIndex = 1
        '
        'DiamUnit
        '
        Me.DiamUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DiamUnit.Items.AddRange(New Object() {"mm", "cm", "m"})
        Me.DiamUnit.Location = New System.Drawing.Point(136, 26)
        Me.DiamUnit.Name = "DiamUnit"
        Me.DiamUnit.Size = New System.Drawing.Size(44, 20)
        Me.DiamUnit.TabIndex = 2
        '
        'LengLbl
        '
        Me.LengLbl.AutoSize = True
        Me.LengLbl.Location = New System.Drawing.Point(216, 29)
        Me.LengLbl.Name = "LengLbl"
        Me.LengLbl.TabIndex = 3
        Me.LengLbl.Text = "Length"
        '
        'Leng
        '
        Me.Leng.Location = New System.Drawing.Point(256, 26)
        Me.Leng.Name = "Leng"
        Me.Leng.Size = New System.Drawing.Size(74, 20)
        Me.Leng.TabIndex = 4
        '
        'LengUnit
        '
        Me.LengUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LengUnit.Items.AddRange(New Object() {"mm", "cm", "m"})
        Me.LengUnit.Location = New System.Drawing.Point(334, 26)
        Me.LengUnit.Name = "LengUnit"
        Me.LengUnit.Size = New System.Drawing.Size(44, 20)
        Me.LengUnit.TabIndex = 5
        '
        'PoroLbl
        '
        Me.PoroLbl.AutoSize = True
        Me.PoroLbl.Location = New System.Drawing.Point(412, 29)
        Me.PoroLbl.Name = "PoroLbl"
        Me.PoroLbl.TabIndex = 6
        Me.PoroLbl.Text = "Porosity"
        '
        'Poro
        '
        Me.Poro.Location = New System.Drawing.Point(460, 26)
        Me.Poro.Name = "Poro"
        Me.Poro.Size = New System.Drawing.Size(74, 20)
        Me.Poro.TabIndex = 7
        '
        'ZoneBox
        '
        Me.ZoneBox.Location = New System.Drawing.Point(4, 265)
        Me.ZoneBox.Name = "ZoneBox"
        Me.ZoneBox.Size = New System.Drawing.Size(544, 63)
        Me.ZoneBox.TabIndex = 2
        Me.ZoneBox.TabStop = False
        Me.ZoneBox.Text = "Columns per zone"
        '
        'nILbl
        '
        Me.nILbl.AutoSize = True
        Me.nILbl.Location = New System.Drawing.Point(6, 29)
        Me.nILbl.Name = "nILbl"
        Me.nILbl.TabIndex = 0
        Me.nILbl.Text = "Zone I"
        '
        'nI
        '
        Me.nI.Location = New System.Drawing.Point(56, 26)
        Me.nI.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nI.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nI.Name = "nI"
        Me.nI.Size = New System.Drawing.Size(61, 20)
        Me.nI.TabIndex = 1
        Me.nI.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'nIILbl
        '
        Me.nIILbl.AutoSize = True
        Me.nIILbl.Location = New System.Drawing.Point(154, 29)
        Me.nIILbl.Name = "nIILbl"
        Me.nIILbl.TabIndex = 2
        Me.nIILbl.Text = "II"
        '
        'nII
        '
        Me.nII.Location = New System.Drawing.Point(176, 26)
        Me.nII.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nII.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nII.Name = "nII"
        Me.nII.Size = New System.Drawing.Size(61, 20)
        Me.nII.TabIndex = 3
        Me.nII.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'nIIILbl
        '
        Me.nIIILbl.AutoSize = True
        Me.nIIILbl.Location = New System.Drawing.Point(272, 29)
        Me.nIIILbl.Name = "nIIILbl"
        Me.nIIILbl.TabIndex = 4
        Me.nIIILbl.Text = "III"
        '
        'nIII
        '
        Me.nIII.Location = New System.Drawing.Point(295, 26)
        Me.nIII.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nIII.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nIII.Name = "nIII"
        Me.nIII.Size = New System.Drawing.Size(61, 20)
        Me.nIII.TabIndex = 5
        Me.nIII.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'nIVLbl
        '
        Me.nIVLbl.AutoSize = True
        Me.nIVLbl.Location = New System.Drawing.Point(393, 29)
        Me.nIVLbl.Name = "nIVLbl"
        Me.nIVLbl.TabIndex = 6
        Me.nIVLbl.Text = "IV"
        '
        'nIV
        '
        Me.nIV.Location = New System.Drawing.Point(414, 26)
        Me.nIV.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nIV.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nIV.Name = "nIV"
        Me.nIV.Size = New System.Drawing.Size(61, 20)
        Me.nIV.TabIndex = 7
        Me.nIV.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'nUnitLbl
        '
        Me.nUnitLbl.AutoSize = True
        Me.nUnitLbl.Location = New System.Drawing.Point(488, 29)
        Me.nUnitLbl.Name = "nUnitLbl"
        Me.nUnitLbl.TabIndex = 8
        Me.nUnitLbl.Text = "columns"
        '
        'ChooseBox
        '
        Me.ChooseBox.Location = New System.Drawing.Point(4, 2)
        Me.ChooseBox.Name = "ChooseBox"
        Me.ChooseBox.Size = New System.Drawing.Size(137, 45)
        Me.ChooseBox.TabIndex = 0
        Me.ChooseBox.TabStop = False
        Me.ChooseBox.Text = "Show"
        '
        'AlphaMode
        '
        Me.AlphaMode.Checked = True
        Me.AlphaMode.Location = New System.Drawing.Point(10, 18)
        Me.AlphaMode.Name = "AlphaMode"
        Me.AlphaMode.Size = New System.Drawing.Size(16, 16)
        Me.AlphaMode.TabIndex = 0
        Me.AlphaMode.TabStop = True
        Me.AlphaMode.Text = ""
        '
        'AlphaLbl
        '
        Me.AlphaLbl.AutoSize = True
        Me.AlphaLbl.Location = New System.Drawing.Point(28, 19)
        Me.AlphaLbl.Name = "AlphaLbl"
        Me.AlphaLbl.TabIndex = 1
        Me.AlphaLbl.Text = "Alpha"
        '
        'BetaMode
        '
        Me.BetaMode.Location = New System.Drawing.Point(72, 18)
        Me.BetaMode.Name = "BetaMode"
        Me.BetaMode.Size = New System.Drawing.Size(16, 16)
        Me.BetaMode.TabIndex = 2
        Me.BetaMode.Text = ""
        '
        'BetaLbl
        '
        Me.BetaLbl.AutoSize = True
        Me.BetaLbl.Location = New System.Drawing.Point(90, 19)
        Me.BetaLbl.Name = "BetaLbl"
        Me.BetaLbl.TabIndex = 3
        Me.BetaLbl.Text = "Beta"
        '
        'GammaBox
        '
        Me.GammaBox.Location = New System.Drawing.Point(193, 2)
        Me.GammaBox.Name = "GammaBox"
        Me.GammaBox.Size = New System.Drawing.Size(355, 45)
        Me.GammaBox.TabIndex = 1
        Me.GammaBox.TabStop = False
        Me.GammaBox.Text = "Number of columns in zone"
        '
        'GammaI
        '
        Me.GammaI.Location = New System.Drawing.Point(8, 16)
        Me.GammaI.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.GammaI.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.GammaI.Name = "GammaI"
        Me.GammaI.Size = New System.Drawing.Size(74, 20)
        Me.GammaI.TabIndex = 0
        Me.GammaI.Tag = 4
        '
        'GammaII
        '
        Me.GammaII.Location = New System.Drawing.Point(93, 16)
        Me.GammaII.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.GammaII.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.GammaII.Name = "GammaII"
        Me.GammaII.Size = New System.Drawing.Size(74, 20)
        Me.GammaII.TabIndex = 1
        Me.GammaII.Tag = 3
        '
        'GammaIII
        '
        Me.GammaIII.Location = New System.Drawing.Point(178, 16)
        Me.GammaIII.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.GammaIII.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.GammaIII.Name = "GammaIII"
        Me.GammaIII.Size = New System.Drawing.Size(74, 20)
        Me.GammaIII.TabIndex = 2
        Me.GammaIII.Tag = 2
        '
        'GammaIV
        '
        Me.GammaIV.Location = New System.Drawing.Point(263, 16)
        Me.GammaIV.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.GammaIV.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.GammaIV.Name = "GammaIV"
        Me.GammaIV.Size = New System.Drawing.Size(74, 20)
        Me.GammaIV.TabIndex = 3
        Me.GammaIV.Tag = 1
        '
        'DimlessBox
        '
        Me.DimlessBox.Location = New System.Drawing.Point(4, 48)
        Me.DimlessBox.Name = "DimlessBox"
        Me.DimlessBox.Size = New System.Drawing.Size(544, 281)
        Me.DimlessBox.TabIndex = 2
        Me.DimlessBox.TabStop = False
        Me.DimlessBox.Text = "Alpha parameter"
        '
        'CompNameLbl4
        '
        Me.CompNameLbl4.AutoSize = True
        Me.CompNameLbl4.Location = New System.Drawing.Point(24, 30)
        Me.CompNameLbl4.Name = "CompNameLbl4"
        Me.CompNameLbl4.TabIndex = 0
        Me.CompNameLbl4.Text = "Name"
        '
        'ParameterLbl
        '
        Me.ParameterLbl.BackColor = System.Drawing.SystemColors.Control
        Me.ParameterLbl.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ParameterLbl.Location = New System.Drawing.Point(123, 28)
        Me.ParameterLbl.Name = "ParameterLbl"
        Me.ParameterLbl.ReadOnly = True
        Me.ParameterLbl.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.ParameterLbl.Size = New System.Drawing.Size(60, 20)
        Me.ParameterLbl.TabIndex = 1
        Me.ParameterLbl.TabStop = False
        Me.ParameterLbl.Text = ""
        Me.ParameterLbl.WordWrap = False
        '
        'ZoneILbl
        '
        Me.ZoneILbl.AutoSize = True
        Me.ZoneILbl.Location = New System.Drawing.Point(210, 30)
        Me.ZoneILbl.Name = "ZoneILbl"
        Me.ZoneILbl.TabIndex = 2
        Me.ZoneILbl.Text = "Zone I"
        '
        'ZoneIILbl
        '
        Me.ZoneIILbl.AutoSize = True
        Me.ZoneIILbl.Location = New System.Drawing.Point(295, 30)
        Me.ZoneIILbl.Name = "ZoneIILbl"
        Me.ZoneIILbl.TabIndex = 3
        Me.ZoneIILbl.Text = "Zone II"
        '
        'ZoneIIILbl
        '
        Me.ZoneIIILbl.AutoSize = True
        Me.ZoneIIILbl.Location = New System.Drawing.Point(380, 30)
        Me.ZoneIIILbl.Name = "ZoneIIILbl"
        Me.ZoneIIILbl.TabIndex = 4
        Me.ZoneIIILbl.Text = "Zone III"
        '
        'ZoneIVLbl
        '
        Me.ZoneIVLbl.AutoSize = True
        Me.ZoneIVLbl.Location = New System.Drawing.Point(465, 30)
        Me.ZoneIVLbl.Name = "ZoneIVLbl"
        Me.ZoneIVLbl.TabIndex = 5
        Me.ZoneIVLbl.Text = "Zone IV"
        '
        'CompLbl4A
        '
        Me.CompLbl4A.AutoSize = True
        Me.CompLbl4A.Location = New System.Drawing.Point(8, 66)
        Me.CompLbl4A.Name = "CompLbl4A"
        Me.CompLbl4A.TabIndex = 6
        Me.CompLbl4A.Text = "A"
        '
        'CompName4A
        '
        Me.CompName4A.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CompName4A.Location = New System.Drawing.Point(22, 63)
        Me.CompName4A.Name = "CompName4A"
        Me.CompName4A.Size = New System.Drawing.Size(88, 20)
        Me.CompName4A.TabIndex = 7
        Me.CompName4A.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ParameterA
        '
        Me.ParameterA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ParameterA.Location = New System.Drawing.Point(124, 63)
        Me.ParameterA.Name = "ParameterA"
        Me.ParameterA.Size = New System.Drawing.Size(60, 20)
        Me.ParameterA.TabIndex = 8
        Me.ParameterA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CompLbl4B
        '
        Me.CompLbl4B.AutoSize = True
        Me.CompLbl4B.Location = New System.Drawing.Point(8, 106)
        Me.CompLbl4B.Name = "CompLbl4B"
        Me.CompLbl4B.TabIndex = 9
        Me.CompLbl4B.Text = "B"
        '
        'CompName4B
        '
        Me.CompName4B.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CompName4B.Location = New System.Drawing.Point(22, 103)
        Me.CompName4B.Name = "CompName4B"
        Me.CompName4B.Size = New System.Drawing.Size(88, 20)
        Me.CompName4B.TabIndex = 10
        Me.CompName4B.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ParameterB
        '
        Me.ParameterB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ParameterB.Location = New System.Drawing.Point(124, 103)
        Me.ParameterB.Name = "ParameterB"
        Me.ParameterB.Size = New System.Drawing.Size(60, 20)
        Me.ParameterB.TabIndex = 11
        Me.ParameterB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CompLbl4C
        '
        Me.CompLbl4C.AutoSize = True
        Me.CompLbl4C.Location = New System.Drawing.Point(8, 146)
        Me.CompLbl4C.Name = "CompLbl4C"
        Me.CompLbl4C.TabIndex = 12
        Me.CompLbl4C.Text = "C"
        '
        'CompName4C
        '
        Me.CompName4C.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CompName4C.Location = New System.Drawing.Point(22, 143)
        Me.CompName4C.Name = "CompName4C"
        Me.CompName4C.Size = New System.Drawing.Size(88, 20)
        Me.CompName4C.TabIndex = 13
        Me.CompName4C.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ParameterC
        '
        Me.ParameterC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ParameterC.Location = New System.Drawing.Point(124, 143)
        Me.ParameterC.Name = "ParameterC"
        Me.ParameterC.Size = New System.Drawing.Size(60, 20)
        Me.ParameterC.TabIndex = 14
        Me.ParameterC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CompLbl4D
        '
        Me.CompLbl4D.AutoSize = True
        Me.CompLbl4D.Location = New System.Drawing.Point(8, 186)
        Me.CompLbl4D.Name = "CompLbl4D"
        Me.CompLbl4D.TabIndex = 15
        Me.CompLbl4D.Text = "D"
        '
        'CompName4D
        '
        Me.CompName4D.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CompName4D.Location = New System.Drawing.Point(22, 183)
        Me.CompName4D.Name = "CompName4D"
        Me.CompName4D.Size = New System.Drawing.Size(88, 20)
        Me.CompName4D.TabIndex = 16
        Me.CompName4D.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ParameterD
        '
        Me.ParameterD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ParameterD.Location = New System.Drawing.Point(124, 183)
        Me.ParameterD.Name = "ParameterD"
        Me.ParameterD.Size = New System.Drawing.Size(60, 20)
        Me.ParameterD.TabIndex = 17
        Me.ParameterD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CompLbl4E
        '
        Me.CompLbl4E.AutoSize = True
        Me.CompLbl4E.Location = New System.Drawing.Point(8, 226)
        Me.CompLbl4E.Name = "CompLbl4E"
        Me.CompLbl4E.TabIndex = 18
        Me.CompLbl4E.Text = "E"
        '
        'CompName4E
        '
        Me.CompName4E.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CompName4E.Location = New System.Drawing.Point(22, 223)
        Me.CompName4E.Name = "CompName4E"
        Me.CompName4E.Size = New System.Drawing.Size(88, 20)
        Me.CompName4E.TabIndex = 19
        Me.CompName4E.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ParameterE
        '
        Me.ParameterE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ParameterE.Location = New System.Drawing.Point(124, 223)
        Me.ParameterE.Name = "ParameterE"
        Me.ParameterE.Size = New System.Drawing.Size(60, 20)
        Me.ParameterE.TabIndex = 20
        Me.ParameterE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CompLbl4F
        '
        Me.CompLbl4F.AutoSize = True
        Me.CompLbl4F.Location = New System.Drawing.Point(8, 266)
        Me.CompLbl4F.Name = "CompLbl4F"
        Me.CompLbl4F.TabIndex = 21
        Me.CompLbl4F.Text = "F"
        '
        'CompName4F
        '
        Me.CompName4F.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CompName4F.Location = New System.Drawing.Point(22, 263)
        Me.CompName4F.Name = "CompName4F"
        Me.CompName4F.Size = New System.Drawing.Size(88, 20)
        Me.CompName4F.TabIndex = 22
        Me.CompName4F.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ParameterF
        '
        Me.ParameterF.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ParameterF.Location = New System.Drawing.Point(124, 263)
        Me.ParameterF.Name = "ParameterF"
        Me.ParameterF.Size = New System.Drawing.Size(60, 20)
        Me.ParameterF.TabIndex = 23
        Me.ParameterF.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DirectionPanel
        '
        Me.DirectionPanel.Location = New System.Drawing.Point(196, 63)
        Me.DirectionPanel.Name = "DirectionPanel"
        Me.DirectionPanel.Size = New System.Drawing.Size(344, 214)
        Me.DirectionPanel.TabIndex = 24
        '
        'MemoBox
        '
        Me.MemoBox.AcceptsReturn = True
        Me.MemoBox.Location = New System.Drawing.Point(4, 4)
        Me.MemoBox.Multiline = True
        Me.MemoBox.Name = "MemoBox"
        Me.MemoBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.MemoBox.Size = New System.Drawing.Size(544, 322)
        Me.MemoBox.TabIndex = 0
        '
        'Add the controls to their parents
        '
        Me.IsothermBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.IsothermEq})
        Me.CompBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.CompNameLbl, Me.IsothermLbl, Me.Para1Lbl, _
                    Me.Para2Lbl, Me.CompLblA, Me.CompNameA, Me.IsothermA, Me.Para1A, Me.Para1UnitA, Me.Para2A, Me.Para2UnitA, _
                    Me.CompLblB, Me.CompNameB, Me.IsothermB, Me.Para1B, Me.Para1UnitB, Me.Para2B, Me.Para2UnitB, Me.CompLblC, _
                    Me.CompNameC, Me.IsothermC, Me.Para1C, Me.Para1UnitC, Me.Para2C, Me.Para2UnitC, Me.CompLblD, Me.CompNameD, _
                    Me.IsothermD, Me.Para1D, Me.Para1UnitD, Me.Para2D, Me.Para2UnitD, Me.CompLblE, Me.CompNameE, Me.IsothermE, _
                    Me.Para1E, Me.Para1UnitE, Me.Para2E, Me.Para2UnitE, Me.CompLblF, Me.CompNameF, Me.IsothermF, Me.Para1F, _
                    Me.Para1UnitF, Me.Para2F, Me.Para2UnitF})
        Me.KfavUnitBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.KLbl, Me.KfavUnitLbl, Me.KfavUnit})
        Me.ConcUnitBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.ConcUnitLbl, Me.ConcUnit})
        Me.KfavBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.CompNameLbl2, Me.KfavLbl, Me.CompLbl2A, _
                    Me.CompName2A, Me.KfavA, Me.CompLbl2B, Me.CompName2B, Me.KfavB, Me.CompLbl2C, Me.CompName2C, Me.KfavC, _
                    Me.CompLbl2D, Me.CompName2D, Me.KfavD, Me.CompLbl2E, Me.CompName2E, Me.KfavE, Me.CompLbl2F, Me.CompName2F, _
                    Me.KfavF})
        Me.ConcBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.ConcFLbl, Me.ConcDLbl, Me.Conc0Lbl, Me.CompLbl3A, _
                    Me.ConcFA, Me.ConcDA, Me.Conc0A, Me.CompLbl3B, Me.ConcFB, Me.ConcDB, Me.Conc0B, Me.CompLbl3C, Me.ConcFC, _
                    Me.ConcDC, Me.Conc0C, Me.CompLbl3D, Me.ConcFD, Me.ConcDD, Me.Conc0D, Me.CompLbl3E, Me.ConcFE, Me.ConcDE, _
                    Me.Conc0E, Me.CompLbl3F, Me.ConcFF, Me.ConcDF, Me.Conc0F})
        Me.AdsDesBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.AdsNameLbl, Me.AdsName, Me.DesNameLbl, Me.DesName})
        Me.ColumnBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.DiamLbl, Me.Diam, Me.DiamUnit, Me.LengLbl, Me.Leng, _
                    Me.LengUnit, Me.PoroLbl, Me.Poro})
        Me.ZoneBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.nILbl, Me.nI, Me.nIILbl, Me.nII, Me.nIIILbl, Me.nIII, _
                    Me.nIVLbl, Me.nIV, Me.nUnitLbl})
        Me.ChooseBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.AlphaMode, Me.AlphaLbl, Me.BetaMode, Me.BetaLbl})
        Me.GammaBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.GammaI, Me.GammaII, Me.GammaIII, Me.GammaIV})
        Me.DimlessBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.CompNameLbl4, Me.ParameterLbl, Me.ZoneILbl, _
                    Me.ZoneIILbl, Me.ZoneIIILbl, Me.ZoneIVLbl, Me.CompLbl4A, Me.CompName4A, Me.ParameterA, Me.CompLbl4B, _
                    Me.CompName4B, Me.ParameterB, Me.CompLbl4C, Me.CompName4C, Me.ParameterC, Me.CompLbl4D, Me.CompName4D, _
                    Me.ParameterD, Me.CompLbl4E, Me.CompName4E, Me.ParameterE, Me.CompLbl4F, Me.CompName4F, Me.ParameterF, _
                    Me.DirectionPanel})
        Me.SolidPhaseBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.SolLbl, Me.Solid, Me.SUnit})
        Me.UnitBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.FUnitLbl, Me.FUnit})
        Me.ExternalBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.QLLbl, Me.QL, Me.QRLbl, Me.QR, Me.QFLbl, Me.QF, _
                    Me.QELbl, Me.QE, Me.QDLbl, Me.QD})
        Me.InternalBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.FluidILbl, Me.FluidI, Me.FluidIILbl, Me.FluidII, _
                    Me.FluidIIILbl, Me.FluidIII, Me.FluidIVLbl, Me.FluidIV, Me.FluUnit})
        Me.BottomBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.BottomILbl, Me.BottomI, Me.BottomIILbl, _
                    Me.BottomII, Me.BottomIIILbl, Me.BottomIII, Me.BottomIVLbl, Me.BottomIV, Me.BtmUnit})
        Me.CompPage.Controls.AddRange(New System.Windows.Forms.Control() {Me.NumCompLbl, Me.NumComp, Me.IsothermBox, Me.CompBox})
        Me.KfavConcPage.Controls.AddRange(New System.Windows.Forms.Control() {Me.KfavUnitBox, Me.ConcUnitBox, Me.KfavBox, _
                    Me.ConcBox})
        Me.ApparatusPage.Controls.AddRange(New System.Windows.Forms.Control() {Me.AdsDesBox, Me.ColumnBox, Me.ZoneBox})
        Me.AlphaBetaPage.Controls.AddRange(New System.Windows.Forms.Control() {Me.ChooseBox, Me.GammaBox, Me.DimlessBox})
        Me.MemoPage.Controls.AddRange(New System.Windows.Forms.Control() {Me.MemoBox})
        Me.ApparatusPanel.Controls.AddRange(New System.Windows.Forms.Control() {Me.Adso, Me.Deso, Me.Feed, Me.Extr, Me.Raff, _
                    Me.Recycle, Me.AutoCalc, Me.ManCalc, Me.Simulation})
        Me.FlowRatePanel.Controls.AddRange(New System.Windows.Forms.Control() {Me.SolidPhaseBox, Me.UnitBox, Me.ExternalBox, _
                    Me.InternalBox, Me.BottomBox})
        Me.TabControl.Controls.AddRange(New System.Windows.Forms.Control() {Me.CompPage, Me.KfavConcPage, Me.ApparatusPage, _
                    Me.SmbPage, Me.TmbPage, Me.AlphaBetaPage, Me.MemoPage})
        '
        'SmbSetup
        '
        Me.ClientSize = New System.Drawing.Size(560, 373)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.ApparatusPanel, Me.FlowRatePanel, Me.TabControl, Me.DataPath, Me.DummyDataPath})
        Me.MinimumSize = New System.Drawing.Size(568, 400)
        Me.Name = "SmbSetup"
        Me.Text = "SMB setup"
        CType(Me.Solid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FluidI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FluidII, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FluidIII, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FluidIV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomII, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomIII, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomIV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumComp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nII, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nIII, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nIV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GammaI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GammaII, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GammaIII, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GammaIV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DimlessBox.ResumeLayout(False)
        Me.GammaBox.ResumeLayout(False)
        Me.ChooseBox.ResumeLayout(False)
        Me.ZoneBox.ResumeLayout(False)
        Me.ColumnBox.ResumeLayout(False)
        Me.AdsDesBox.ResumeLayout(False)
        Me.ConcBox.ResumeLayout(False)
        Me.KfavBox.ResumeLayout(False)
        Me.ConcUnitBox.ResumeLayout(False)
        Me.KfavUnitBox.ResumeLayout(False)
        Me.CompBox.ResumeLayout(False)
        Me.IsothermBox.ResumeLayout(False)
        Me.BottomBox.ResumeLayout(False)
        Me.InternalBox.ResumeLayout(False)
        Me.ExternalBox.ResumeLayout(False)
        Me.UnitBox.ResumeLayout(False)
        Me.SolidPhaseBox.ResumeLayout(False)
        Me.ApparatusPanel.ResumeLayout(False)
        Me.FlowRatePanel.ResumeLayout(False)
        Me.MemoPage.ResumeLayout(False)
        Me.AlphaBetaPage.ResumeLayout(False)
        Me.TmbPage.ResumeLayout(False)
        Me.SmbPage.ResumeLayout(False)
        Me.ApparatusPage.ResumeLayout(False)
        Me.KfavConcPage.ResumeLayout(False)
        Me.CompPage.ResumeLayout(False)
        Me.TabControl.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class

Partial Class SmbTab
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents YEA As System.Windows.Forms.Label
    Friend WithEvents MomentaryOutput As System.Windows.Forms.RadioButton
    Friend WithEvents CLbl As System.Windows.Forms.Label
    Friend WithEvents CELbl As System.Windows.Forms.Label
    Friend WithEvents CEA As System.Windows.Forms.Label
    Friend WithEvents CEF As System.Windows.Forms.Label
    Friend WithEvents CEE As System.Windows.Forms.Label
    Friend WithEvents CED As System.Windows.Forms.Label
    Friend WithEvents CEC As System.Windows.Forms.Label
    Friend WithEvents CEB As System.Windows.Forms.Label
    Friend WithEvents CRA As System.Windows.Forms.Label
    Friend WithEvents CRF As System.Windows.Forms.Label
    Friend WithEvents CRE As System.Windows.Forms.Label
    Friend WithEvents CRD As System.Windows.Forms.Label
    Friend WithEvents CRC As System.Windows.Forms.Label
    Friend WithEvents CRB As System.Windows.Forms.Label
    Friend WithEvents CRLbl As System.Windows.Forms.Label
    Friend WithEvents PRA As System.Windows.Forms.Label
    Friend WithEvents PRF As System.Windows.Forms.Label
    Friend WithEvents PRE As System.Windows.Forms.Label
    Friend WithEvents PRD As System.Windows.Forms.Label
    Friend WithEvents PRC As System.Windows.Forms.Label
    Friend WithEvents PRB As System.Windows.Forms.Label
    Friend WithEvents PRLbl As System.Windows.Forms.Label
    Friend WithEvents PEA As System.Windows.Forms.Label
    Friend WithEvents PEF As System.Windows.Forms.Label
    Friend WithEvents PEE As System.Windows.Forms.Label
    Friend WithEvents CompNameB As System.Windows.Forms.Label
    Friend WithEvents PED As System.Windows.Forms.Label
    Friend WithEvents CompLblB As System.Windows.Forms.Label
    Friend WithEvents PEC As System.Windows.Forms.Label
    Friend WithEvents PEB As System.Windows.Forms.Label
    Friend WithEvents CompNameC As System.Windows.Forms.Label
    Friend WithEvents PELbl As System.Windows.Forms.Label
    Friend WithEvents PLbl As System.Windows.Forms.Label
    Friend WithEvents CompLblC As System.Windows.Forms.Label
    Friend WithEvents YRA As System.Windows.Forms.Label
    Friend WithEvents YRF As System.Windows.Forms.Label
    Friend WithEvents CompNameD As System.Windows.Forms.Label
    Friend WithEvents YRE As System.Windows.Forms.Label
    Friend WithEvents YRD As System.Windows.Forms.Label
    Friend WithEvents YRC As System.Windows.Forms.Label
    Friend WithEvents YRB As System.Windows.Forms.Label
    Friend WithEvents YRLbl As System.Windows.Forms.Label
    Friend WithEvents CompLblD As System.Windows.Forms.Label
    Friend WithEvents YEF As System.Windows.Forms.Label
    Friend WithEvents YEE As System.Windows.Forms.Label
    Friend WithEvents CompNameE As System.Windows.Forms.Label
    Friend WithEvents YED As System.Windows.Forms.Label
    Friend WithEvents YEC As System.Windows.Forms.Label
    Friend WithEvents CompLblE As System.Windows.Forms.Label
    Friend WithEvents YEB As System.Windows.Forms.Label
    Friend WithEvents YELbl As System.Windows.Forms.Label
    Friend WithEvents YLbl As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CompNameF As System.Windows.Forms.Label
    Friend WithEvents AverageOutput As System.Windows.Forms.RadioButton
    Friend WithEvents CompLblF As System.Windows.Forms.Label
    Friend WithEvents CompLblA As System.Windows.Forms.Label
    Friend WithEvents CompNameA As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.CompNameA = New System.Windows.Forms.Label()
        Me.CompNameF = New System.Windows.Forms.Label()
        Me.CompNameE = New System.Windows.Forms.Label()
        Me.CompNameD = New System.Windows.Forms.Label()
        Me.CompNameC = New System.Windows.Forms.Label()
        Me.CompNameB = New System.Windows.Forms.Label()
        Me.CompLblF = New System.Windows.Forms.Label()
        Me.CompLblE = New System.Windows.Forms.Label()
        Me.CompLblD = New System.Windows.Forms.Label()
        Me.CompLblC = New System.Windows.Forms.Label()
        Me.CompLblB = New System.Windows.Forms.Label()
        Me.CompLblA = New System.Windows.Forms.Label()
        Me.CLbl = New System.Windows.Forms.Label()
        Me.CELbl = New System.Windows.Forms.Label()
        Me.CEA = New System.Windows.Forms.Label()
        Me.CEF = New System.Windows.Forms.Label()
        Me.CEE = New System.Windows.Forms.Label()
        Me.CED = New System.Windows.Forms.Label()
        Me.CEC = New System.Windows.Forms.Label()
        Me.CEB = New System.Windows.Forms.Label()
        Me.CRA = New System.Windows.Forms.Label()
        Me.CRF = New System.Windows.Forms.Label()
        Me.CRE = New System.Windows.Forms.Label()
        Me.CRD = New System.Windows.Forms.Label()
        Me.CRC = New System.Windows.Forms.Label()
        Me.CRB = New System.Windows.Forms.Label()
        Me.CRLbl = New System.Windows.Forms.Label()
        Me.PRA = New System.Windows.Forms.Label()
        Me.PRF = New System.Windows.Forms.Label()
        Me.PRE = New System.Windows.Forms.Label()
        Me.PRD = New System.Windows.Forms.Label()
        Me.PRC = New System.Windows.Forms.Label()
        Me.PRB = New System.Windows.Forms.Label()
        Me.PRLbl = New System.Windows.Forms.Label()
        Me.PEA = New System.Windows.Forms.Label()
        Me.PEF = New System.Windows.Forms.Label()
        Me.PEE = New System.Windows.Forms.Label()
        Me.PED = New System.Windows.Forms.Label()
        Me.PEC = New System.Windows.Forms.Label()
        Me.PEB = New System.Windows.Forms.Label()
        Me.PELbl = New System.Windows.Forms.Label()
        Me.PLbl = New System.Windows.Forms.Label()
        Me.YRA = New System.Windows.Forms.Label()
        Me.YRF = New System.Windows.Forms.Label()
        Me.YRE = New System.Windows.Forms.Label()
        Me.YRD = New System.Windows.Forms.Label()
        Me.YRC = New System.Windows.Forms.Label()
        Me.YRB = New System.Windows.Forms.Label()
        Me.YRLbl = New System.Windows.Forms.Label()
        Me.YEA = New System.Windows.Forms.Label()
        Me.YEF = New System.Windows.Forms.Label()
        Me.YEE = New System.Windows.Forms.Label()
        Me.YED = New System.Windows.Forms.Label()
        Me.YEC = New System.Windows.Forms.Label()
        Me.YEB = New System.Windows.Forms.Label()
        Me.YELbl = New System.Windows.Forms.Label()
        Me.YLbl = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.AverageOutput = New System.Windows.Forms.RadioButton()
        Me.MomentaryOutput = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CompNameA
        '
        Me.CompNameA.BackColor = System.Drawing.Color.White
        Me.CompNameA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CompNameA.Location = New System.Drawing.Point(16, 28)
        Me.CompNameA.Name = "CompNameA"
        Me.CompNameA.Size = New System.Drawing.Size(92, 18)
        Me.CompNameA.TabIndex = 11
        Me.CompNameA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CompNameF
        '
        Me.CompNameF.BackColor = System.Drawing.Color.White
        Me.CompNameF.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CompNameF.Location = New System.Drawing.Point(16, 123)
        Me.CompNameF.Name = "CompNameF"
        Me.CompNameF.Size = New System.Drawing.Size(92, 18)
        Me.CompNameF.TabIndex = 51
        Me.CompNameF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CompNameE
        '
        Me.CompNameE.BackColor = System.Drawing.Color.White
        Me.CompNameE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CompNameE.Location = New System.Drawing.Point(16, 104)
        Me.CompNameE.Name = "CompNameE"
        Me.CompNameE.Size = New System.Drawing.Size(92, 18)
        Me.CompNameE.TabIndex = 43
        Me.CompNameE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CompNameD
        '
        Me.CompNameD.BackColor = System.Drawing.Color.White
        Me.CompNameD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CompNameD.Location = New System.Drawing.Point(16, 85)
        Me.CompNameD.Name = "CompNameD"
        Me.CompNameD.Size = New System.Drawing.Size(92, 18)
        Me.CompNameD.TabIndex = 35
        Me.CompNameD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CompNameC
        '
        Me.CompNameC.BackColor = System.Drawing.Color.White
        Me.CompNameC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CompNameC.Location = New System.Drawing.Point(16, 66)
        Me.CompNameC.Name = "CompNameC"
        Me.CompNameC.Size = New System.Drawing.Size(92, 18)
        Me.CompNameC.TabIndex = 27
        Me.CompNameC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CompNameB
        '
        Me.CompNameB.BackColor = System.Drawing.Color.White
        Me.CompNameB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CompNameB.Location = New System.Drawing.Point(16, 47)
        Me.CompNameB.Name = "CompNameB"
        Me.CompNameB.Size = New System.Drawing.Size(92, 18)
        Me.CompNameB.TabIndex = 19
        Me.CompNameB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CompLblF
        '
        Me.CompLblF.BackColor = System.Drawing.Color.White
        Me.CompLblF.Location = New System.Drawing.Point(0, 123)
        Me.CompLblF.Name = "CompLblF"
        Me.CompLblF.Size = New System.Drawing.Size(14, 18)
        Me.CompLblF.TabIndex = 50
        Me.CompLblF.Text = "F"
        Me.CompLblF.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'CompLblE
        '
        Me.CompLblE.BackColor = System.Drawing.Color.White
        Me.CompLblE.Location = New System.Drawing.Point(0, 104)
        Me.CompLblE.Name = "CompLblE"
        Me.CompLblE.Size = New System.Drawing.Size(14, 18)
        Me.CompLblE.TabIndex = 43
        Me.CompLblE.Text = "E"
        Me.CompLblE.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'CompLblD
        '
        Me.CompLblD.BackColor = System.Drawing.Color.White
        Me.CompLblD.Location = New System.Drawing.Point(0, 85)
        Me.CompLblD.Name = "CompLblD"
        Me.CompLblD.Size = New System.Drawing.Size(14, 18)
        Me.CompLblD.TabIndex = 34
        Me.CompLblD.Text = "D"
        Me.CompLblD.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'CompLblC
        '
        Me.CompLblC.BackColor = System.Drawing.Color.White
        Me.CompLblC.Location = New System.Drawing.Point(0, 66)
        Me.CompLblC.Name = "CompLblC"
        Me.CompLblC.Size = New System.Drawing.Size(14, 18)
        Me.CompLblC.TabIndex = 26
        Me.CompLblC.Text = "C"
        Me.CompLblC.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'CompLblB
        '
        Me.CompLblB.BackColor = System.Drawing.Color.White
        Me.CompLblB.Location = New System.Drawing.Point(0, 47)
        Me.CompLblB.Name = "CompLblB"
        Me.CompLblB.Size = New System.Drawing.Size(14, 18)
        Me.CompLblB.TabIndex = 18
        Me.CompLblB.Text = "B"
        Me.CompLblB.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'CompLblA
        '
        Me.CompLblA.BackColor = System.Drawing.Color.White
        Me.CompLblA.Location = New System.Drawing.Point(0, 28)
        Me.CompLblA.Name = "CompLblA"
        Me.CompLblA.Size = New System.Drawing.Size(14, 18)
        Me.CompLblA.TabIndex = 10
        Me.CompLblA.Text = "A"
        Me.CompLblA.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'CLbl
        '
        Me.CLbl.AutoSize = True
        Me.CLbl.Location = New System.Drawing.Point(144, 2)
        Me.CLbl.Name = "CLbl"
        Me.CLbl.Size = New System.Drawing.Size(64, 12)
        Me.CLbl.TabIndex = 1
        Me.CLbl.Text = "C [mol/m3]"
        Me.CLbl.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CELbl
        '
        Me.CELbl.AutoSize = True
        Me.CELbl.Location = New System.Drawing.Point(183, 16)
        Me.CELbl.Name = "CELbl"
        Me.CELbl.Size = New System.Drawing.Size(42, 12)
        Me.CELbl.TabIndex = 4
        Me.CELbl.Text = "Extract"
        Me.CELbl.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CEA
        '
        Me.CEA.BackColor = System.Drawing.Color.White
        Me.CEA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CEA.Location = New System.Drawing.Point(174, 28)
        Me.CEA.Name = "CEA"
        Me.CEA.Size = New System.Drawing.Size(60, 18)
        Me.CEA.TabIndex = 12
        Me.CEA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CEF
        '
        Me.CEF.BackColor = System.Drawing.Color.White
        Me.CEF.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CEF.Location = New System.Drawing.Point(174, 123)
        Me.CEF.Name = "CEF"
        Me.CEF.Size = New System.Drawing.Size(60, 18)
        Me.CEF.TabIndex = 52
        Me.CEF.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CEE
        '
        Me.CEE.BackColor = System.Drawing.Color.White
        Me.CEE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CEE.Location = New System.Drawing.Point(174, 104)
        Me.CEE.Name = "CEE"
        Me.CEE.Size = New System.Drawing.Size(60, 18)
        Me.CEE.TabIndex = 44
        Me.CEE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CED
        '
        Me.CED.BackColor = System.Drawing.Color.White
        Me.CED.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CED.Location = New System.Drawing.Point(174, 85)
        Me.CED.Name = "CED"
        Me.CED.Size = New System.Drawing.Size(60, 18)
        Me.CED.TabIndex = 36
        Me.CED.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CEC
        '
        Me.CEC.BackColor = System.Drawing.Color.White
        Me.CEC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CEC.Location = New System.Drawing.Point(174, 66)
        Me.CEC.Name = "CEC"
        Me.CEC.Size = New System.Drawing.Size(60, 18)
        Me.CEC.TabIndex = 28
        Me.CEC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CEB
        '
        Me.CEB.BackColor = System.Drawing.Color.White
        Me.CEB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CEB.Location = New System.Drawing.Point(174, 47)
        Me.CEB.Name = "CEB"
        Me.CEB.Size = New System.Drawing.Size(60, 18)
        Me.CEB.TabIndex = 20
        Me.CEB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CRA
        '
        Me.CRA.BackColor = System.Drawing.Color.White
        Me.CRA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CRA.Location = New System.Drawing.Point(112, 28)
        Me.CRA.Name = "CRA"
        Me.CRA.Size = New System.Drawing.Size(60, 18)
        Me.CRA.TabIndex = 13
        Me.CRA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CRF
        '
        Me.CRF.BackColor = System.Drawing.Color.White
        Me.CRF.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CRF.Location = New System.Drawing.Point(112, 123)
        Me.CRF.Name = "CRF"
        Me.CRF.Size = New System.Drawing.Size(60, 18)
        Me.CRF.TabIndex = 53
        Me.CRF.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CRE
        '
        Me.CRE.BackColor = System.Drawing.Color.White
        Me.CRE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CRE.Location = New System.Drawing.Point(112, 104)
        Me.CRE.Name = "CRE"
        Me.CRE.Size = New System.Drawing.Size(60, 18)
        Me.CRE.TabIndex = 45
        Me.CRE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CRD
        '
        Me.CRD.BackColor = System.Drawing.Color.White
        Me.CRD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CRD.Location = New System.Drawing.Point(112, 85)
        Me.CRD.Name = "CRD"
        Me.CRD.Size = New System.Drawing.Size(60, 18)
        Me.CRD.TabIndex = 37
        Me.CRD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CRC
        '
        Me.CRC.BackColor = System.Drawing.Color.White
        Me.CRC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CRC.Location = New System.Drawing.Point(112, 66)
        Me.CRC.Name = "CRC"
        Me.CRC.Size = New System.Drawing.Size(60, 18)
        Me.CRC.TabIndex = 29
        Me.CRC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CRB
        '
        Me.CRB.BackColor = System.Drawing.Color.White
        Me.CRB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CRB.Location = New System.Drawing.Point(112, 47)
        Me.CRB.Name = "CRB"
        Me.CRB.Size = New System.Drawing.Size(60, 18)
        Me.CRB.TabIndex = 21
        Me.CRB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CRLbl
        '
        Me.CRLbl.AutoSize = True
        Me.CRLbl.Location = New System.Drawing.Point(117, 16)
        Me.CRLbl.Name = "CRLbl"
        Me.CRLbl.Size = New System.Drawing.Size(51, 12)
        Me.CRLbl.TabIndex = 5
        Me.CRLbl.Text = "Raffinate"
        Me.CRLbl.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PRA
        '
        Me.PRA.BackColor = System.Drawing.Color.White
        Me.PRA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PRA.Location = New System.Drawing.Point(311, 28)
        Me.PRA.Name = "PRA"
        Me.PRA.Size = New System.Drawing.Size(34, 18)
        Me.PRA.TabIndex = 17
        Me.PRA.Text = "100.0"
        Me.PRA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PRF
        '
        Me.PRF.BackColor = System.Drawing.Color.White
        Me.PRF.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PRF.Location = New System.Drawing.Point(311, 123)
        Me.PRF.Name = "PRF"
        Me.PRF.Size = New System.Drawing.Size(34, 18)
        Me.PRF.TabIndex = 57
        Me.PRF.Text = "100.0"
        Me.PRF.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PRE
        '
        Me.PRE.BackColor = System.Drawing.Color.White
        Me.PRE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PRE.Location = New System.Drawing.Point(311, 104)
        Me.PRE.Name = "PRE"
        Me.PRE.Size = New System.Drawing.Size(34, 18)
        Me.PRE.TabIndex = 49
        Me.PRE.Text = "100.0"
        Me.PRE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PRD
        '
        Me.PRD.BackColor = System.Drawing.Color.White
        Me.PRD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PRD.Location = New System.Drawing.Point(311, 85)
        Me.PRD.Name = "PRD"
        Me.PRD.Size = New System.Drawing.Size(34, 18)
        Me.PRD.TabIndex = 41
        Me.PRD.Text = "100.0"
        Me.PRD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PRC
        '
        Me.PRC.BackColor = System.Drawing.Color.White
        Me.PRC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PRC.Location = New System.Drawing.Point(311, 66)
        Me.PRC.Name = "PRC"
        Me.PRC.Size = New System.Drawing.Size(34, 18)
        Me.PRC.TabIndex = 33
        Me.PRC.Text = "100.0"
        Me.PRC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PRB
        '
        Me.PRB.BackColor = System.Drawing.Color.White
        Me.PRB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PRB.Location = New System.Drawing.Point(311, 47)
        Me.PRB.Name = "PRB"
        Me.PRB.Size = New System.Drawing.Size(34, 18)
        Me.PRB.TabIndex = 25
        Me.PRB.Text = "100.0"
        Me.PRB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PRLbl
        '
        Me.PRLbl.AutoSize = True
        Me.PRLbl.Location = New System.Drawing.Point(315, 16)
        Me.PRLbl.Name = "PRLbl"
        Me.PRLbl.Size = New System.Drawing.Size(26, 12)
        Me.PRLbl.TabIndex = 9
        Me.PRLbl.Text = "Raff"
        Me.PRLbl.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PEA
        '
        Me.PEA.BackColor = System.Drawing.Color.White
        Me.PEA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PEA.Location = New System.Drawing.Point(346, 28)
        Me.PEA.Name = "PEA"
        Me.PEA.Size = New System.Drawing.Size(34, 18)
        Me.PEA.TabIndex = 16
        Me.PEA.Text = "100.0"
        Me.PEA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PEF
        '
        Me.PEF.BackColor = System.Drawing.Color.White
        Me.PEF.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PEF.Location = New System.Drawing.Point(346, 123)
        Me.PEF.Name = "PEF"
        Me.PEF.Size = New System.Drawing.Size(34, 18)
        Me.PEF.TabIndex = 56
        Me.PEF.Text = "100.0"
        Me.PEF.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PEE
        '
        Me.PEE.BackColor = System.Drawing.Color.White
        Me.PEE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PEE.Location = New System.Drawing.Point(346, 104)
        Me.PEE.Name = "PEE"
        Me.PEE.Size = New System.Drawing.Size(34, 18)
        Me.PEE.TabIndex = 48
        Me.PEE.Text = "100.0"
        Me.PEE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PED
        '
        Me.PED.BackColor = System.Drawing.Color.White
        Me.PED.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PED.Location = New System.Drawing.Point(346, 85)
        Me.PED.Name = "PED"
        Me.PED.Size = New System.Drawing.Size(34, 18)
        Me.PED.TabIndex = 40
        Me.PED.Text = "100.0"
        Me.PED.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PEC
        '
        Me.PEC.BackColor = System.Drawing.Color.White
        Me.PEC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PEC.Location = New System.Drawing.Point(346, 66)
        Me.PEC.Name = "PEC"
        Me.PEC.Size = New System.Drawing.Size(34, 18)
        Me.PEC.TabIndex = 32
        Me.PEC.Text = "100.0"
        Me.PEC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PEB
        '
        Me.PEB.BackColor = System.Drawing.Color.White
        Me.PEB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PEB.Location = New System.Drawing.Point(346, 47)
        Me.PEB.Name = "PEB"
        Me.PEB.Size = New System.Drawing.Size(34, 18)
        Me.PEB.TabIndex = 24
        Me.PEB.Text = "100.0"
        Me.PEB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PELbl
        '
        Me.PELbl.AutoSize = True
        Me.PELbl.Location = New System.Drawing.Point(350, 16)
        Me.PELbl.Name = "PELbl"
        Me.PELbl.Size = New System.Drawing.Size(26, 12)
        Me.PELbl.TabIndex = 8
        Me.PELbl.Text = "Extr"
        Me.PELbl.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PLbl
        '
        Me.PLbl.AutoSize = True
        Me.PLbl.Location = New System.Drawing.Point(318, 2)
        Me.PLbl.Name = "PLbl"
        Me.PLbl.Size = New System.Drawing.Size(54, 12)
        Me.PLbl.TabIndex = 3
        Me.PLbl.Text = "Purity [%]"
        Me.PLbl.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'YRA
        '
        Me.YRA.BackColor = System.Drawing.Color.White
        Me.YRA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.YRA.Location = New System.Drawing.Point(238, 28)
        Me.YRA.Name = "YRA"
        Me.YRA.Size = New System.Drawing.Size(34, 18)
        Me.YRA.TabIndex = 15
        Me.YRA.Text = "0.0"
        Me.YRA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'YRF
        '
        Me.YRF.BackColor = System.Drawing.Color.White
        Me.YRF.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.YRF.Location = New System.Drawing.Point(238, 123)
        Me.YRF.Name = "YRF"
        Me.YRF.Size = New System.Drawing.Size(34, 18)
        Me.YRF.TabIndex = 55
        Me.YRF.Text = "0.0"
        Me.YRF.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'YRE
        '
        Me.YRE.BackColor = System.Drawing.Color.White
        Me.YRE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.YRE.Location = New System.Drawing.Point(238, 104)
        Me.YRE.Name = "YRE"
        Me.YRE.Size = New System.Drawing.Size(34, 18)
        Me.YRE.TabIndex = 47
        Me.YRE.Text = "0.0"
        Me.YRE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'YRD
        '
        Me.YRD.BackColor = System.Drawing.Color.White
        Me.YRD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.YRD.Location = New System.Drawing.Point(238, 85)
        Me.YRD.Name = "YRD"
        Me.YRD.Size = New System.Drawing.Size(34, 18)
        Me.YRD.TabIndex = 39
        Me.YRD.Text = "0.0"
        Me.YRD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'YRC
        '
        Me.YRC.BackColor = System.Drawing.Color.White
        Me.YRC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.YRC.Location = New System.Drawing.Point(238, 66)
        Me.YRC.Name = "YRC"
        Me.YRC.Size = New System.Drawing.Size(34, 18)
        Me.YRC.TabIndex = 31
        Me.YRC.Text = "0.0"
        Me.YRC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'YRB
        '
        Me.YRB.BackColor = System.Drawing.Color.White
        Me.YRB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.YRB.Location = New System.Drawing.Point(238, 47)
        Me.YRB.Name = "YRB"
        Me.YRB.Size = New System.Drawing.Size(34, 18)
        Me.YRB.TabIndex = 23
        Me.YRB.Text = "0.0"
        Me.YRB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'YRLbl
        '
        Me.YRLbl.AutoSize = True
        Me.YRLbl.Location = New System.Drawing.Point(242, 16)
        Me.YRLbl.Name = "YRLbl"
        Me.YRLbl.Size = New System.Drawing.Size(26, 12)
        Me.YRLbl.TabIndex = 7
        Me.YRLbl.Text = "Raff"
        Me.YRLbl.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'YEA
        '
        Me.YEA.BackColor = System.Drawing.Color.White
        Me.YEA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.YEA.Location = New System.Drawing.Point(273, 28)
        Me.YEA.Name = "YEA"
        Me.YEA.Size = New System.Drawing.Size(34, 18)
        Me.YEA.TabIndex = 14
        Me.YEA.Text = "0.0"
        Me.YEA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'YEF
        '
        Me.YEF.BackColor = System.Drawing.Color.White
        Me.YEF.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.YEF.Location = New System.Drawing.Point(273, 123)
        Me.YEF.Name = "YEF"
        Me.YEF.Size = New System.Drawing.Size(34, 18)
        Me.YEF.TabIndex = 54
        Me.YEF.Text = "0.0"
        Me.YEF.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'YEE
        '
        Me.YEE.BackColor = System.Drawing.Color.White
        Me.YEE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.YEE.Location = New System.Drawing.Point(273, 104)
        Me.YEE.Name = "YEE"
        Me.YEE.Size = New System.Drawing.Size(34, 18)
        Me.YEE.TabIndex = 46
        Me.YEE.Text = "0.0"
        Me.YEE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'YED
        '
        Me.YED.BackColor = System.Drawing.Color.White
        Me.YED.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.YED.Location = New System.Drawing.Point(273, 85)
        Me.YED.Name = "YED"
        Me.YED.Size = New System.Drawing.Size(34, 18)
        Me.YED.TabIndex = 38
        Me.YED.Text = "0.0"
        Me.YED.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'YEC
        '
        Me.YEC.BackColor = System.Drawing.Color.White
        Me.YEC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.YEC.Location = New System.Drawing.Point(273, 66)
        Me.YEC.Name = "YEC"
        Me.YEC.Size = New System.Drawing.Size(34, 18)
        Me.YEC.TabIndex = 30
        Me.YEC.Text = "0.0"
        Me.YEC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'YEB
        '
        Me.YEB.BackColor = System.Drawing.Color.White
        Me.YEB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.YEB.Location = New System.Drawing.Point(273, 47)
        Me.YEB.Name = "YEB"
        Me.YEB.Size = New System.Drawing.Size(34, 18)
        Me.YEB.TabIndex = 22
        Me.YEB.Text = "0.0"
        Me.YEB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'YELbl
        '
        Me.YELbl.AutoSize = True
        Me.YELbl.Location = New System.Drawing.Point(277, 16)
        Me.YELbl.Name = "YELbl"
        Me.YELbl.Size = New System.Drawing.Size(26, 12)
        Me.YELbl.TabIndex = 6
        Me.YELbl.Text = "Extr"
        Me.YELbl.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'YLbl
        '
        Me.YLbl.AutoSize = True
        Me.YLbl.Location = New System.Drawing.Point(250, 2)
        Me.YLbl.Name = "YLbl"
        Me.YLbl.Size = New System.Drawing.Size(48, 12)
        Me.YLbl.TabIndex = 2
        Me.YLbl.Text = "Yield [%]"
        Me.YLbl.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.AverageOutput, Me.MomentaryOutput})
        Me.GroupBox1.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.GroupBox1.Location = New System.Drawing.Point(2, -2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(112, 28)
        Me.GroupBox1.TabIndex = 58
        Me.GroupBox1.TabStop = False
        '
        'AverageOutput
        '
        Me.AverageOutput.BackColor = System.Drawing.Color.Transparent
        Me.AverageOutput.Checked = True
        Me.AverageOutput.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.AverageOutput.Location = New System.Drawing.Point(70, 10)
        Me.AverageOutput.Name = "AverageOutput"
        Me.AverageOutput.Size = New System.Drawing.Size(43, 15)
        Me.AverageOutput.TabIndex = 1
        Me.AverageOutput.TabStop = True
        Me.AverageOutput.Text = "&ave."
        '
        'MomentaryOutput
        '
        Me.MomentaryOutput.BackColor = System.Drawing.Color.Transparent
        Me.MomentaryOutput.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.MomentaryOutput.Location = New System.Drawing.Point(4, 10)
        Me.MomentaryOutput.Name = "MomentaryOutput"
        Me.MomentaryOutput.Size = New System.Drawing.Size(67, 15)
        Me.MomentaryOutput.TabIndex = 0
        Me.MomentaryOutput.Text = "&moment."
        '
        'SmbTab
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(380, 141)
        Me.ControlBox = False
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox1, Me.YRA, Me.YRF, Me.YRE, Me.YRD, Me.YRC, Me.YRB, Me.YEA, Me.YEF, Me.YEE, Me.YED, Me.YEC, Me.YEB, Me.PRA, Me.PRF, Me.PRE, Me.PRD, Me.PRC, Me.PRB, Me.PEA, Me.PEF, Me.PEE, Me.PED, Me.PEC, Me.PEB, Me.CRA, Me.CRF, Me.CRE, Me.CRD, Me.CRC, Me.CRB, Me.CEA, Me.CEF, Me.CEE, Me.CED, Me.CEC, Me.CEB, Me.CompNameA, Me.CompNameF, Me.CompNameE, Me.CompNameD, Me.CompNameC, Me.CompNameB, Me.CompLblF, Me.CompLblE, Me.CompLblD, Me.CompLblC, Me.CompLblB, Me.CompLblA, Me.YLbl, Me.PLbl, Me.CLbl, Me.YRLbl, Me.YELbl, Me.PRLbl, Me.PELbl, Me.CELbl, Me.CRLbl})
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SmbTab"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "OutputTab"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class

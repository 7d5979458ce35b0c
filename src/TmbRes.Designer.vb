Partial Class TmbRes
    Inherits System.Windows.Forms.Form

    'フォームはコンポーネントの一覧をクリーンアップします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(TmbRes))
        Me.Conditions = New System.Windows.Forms.Label
        Me.CompLblA = New System.Windows.Forms.Label
        Me.CompLblB = New System.Windows.Forms.Label
        Me.CompLblC = New System.Windows.Forms.Label
        Me.CompLblD = New System.Windows.Forms.Label
        Me.CompLblE = New System.Windows.Forms.Label
        Me.CompLblF = New System.Windows.Forms.Label
        Me.YLbl = New System.Windows.Forms.Label
        Me.YRLbl = New System.Windows.Forms.Label
        Me.YELbl = New System.Windows.Forms.Label
        Me.YRA = New System.Windows.Forms.Label
        Me.YRB = New System.Windows.Forms.Label
        Me.YRC = New System.Windows.Forms.Label
        Me.YRD = New System.Windows.Forms.Label
        Me.YRE = New System.Windows.Forms.Label
        Me.YRF = New System.Windows.Forms.Label
        Me.YEA = New System.Windows.Forms.Label
        Me.YEB = New System.Windows.Forms.Label
        Me.YEC = New System.Windows.Forms.Label
        Me.YED = New System.Windows.Forms.Label
        Me.YEE = New System.Windows.Forms.Label
        Me.YEF = New System.Windows.Forms.Label
        Me.CompLbl2A = New System.Windows.Forms.Label
        Me.CompLbl2B = New System.Windows.Forms.Label
        Me.CompLbl2C = New System.Windows.Forms.Label
        Me.CompLbl2D = New System.Windows.Forms.Label
        Me.CompLbl2E = New System.Windows.Forms.Label
        Me.CompLbl2F = New System.Windows.Forms.Label
        Me.PLbl = New System.Windows.Forms.Label
        Me.PRLbl = New System.Windows.Forms.Label
        Me.PELbl = New System.Windows.Forms.Label
        Me.PRA = New System.Windows.Forms.Label
        Me.PRB = New System.Windows.Forms.Label
        Me.PRC = New System.Windows.Forms.Label
        Me.PRD = New System.Windows.Forms.Label
        Me.PRE = New System.Windows.Forms.Label
        Me.PRF = New System.Windows.Forms.Label
        Me.PEA = New System.Windows.Forms.Label
        Me.PEB = New System.Windows.Forms.Label
        Me.PEC = New System.Windows.Forms.Label
        Me.PED = New System.Windows.Forms.Label
        Me.PEE = New System.Windows.Forms.Label
        Me.PEF = New System.Windows.Forms.Label
        Me.ProfilePanel = New System.Windows.Forms.Panel
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.DummyString = New System.Windows.Forms.Label
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.SuspendLayout()
        '
        'Conditions
        '
        Me.Conditions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Conditions.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.Conditions.Name = "Conditions"
        Me.Conditions.Size = New System.Drawing.Size(288, 38)
        Me.Conditions.TabIndex = 77
        Me.Conditions.Text = "betaA 0.55, 0.88, 0.75, 1.22; betaB 0.55, 0.88, 0.75, 1.22"
        '
        'CompLblA
        '
        Me.CompLblA.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CompLblA.BackColor = System.Drawing.Color.White
        Me.CompLblA.Location = New System.Drawing.Point(267, 40)
        Me.CompLblA.Name = "CompLblA"
        Me.CompLblA.Size = New System.Drawing.Size(14, 17)
        Me.CompLblA.TabIndex = 32
        Me.CompLblA.Text = "A"
        Me.CompLblA.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'CompLblB
        '
        Me.CompLblB.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CompLblB.BackColor = System.Drawing.Color.White
        Me.CompLblB.Location = New System.Drawing.Point(267, 58)
        Me.CompLblB.Name = "CompLblB"
        Me.CompLblB.Size = New System.Drawing.Size(14, 17)
        Me.CompLblB.TabIndex = 35
        Me.CompLblB.Text = "B"
        Me.CompLblB.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'CompLblC
        '
        Me.CompLblC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CompLblC.BackColor = System.Drawing.Color.White
        Me.CompLblC.Location = New System.Drawing.Point(267, 76)
        Me.CompLblC.Name = "CompLblC"
        Me.CompLblC.Size = New System.Drawing.Size(14, 17)
        Me.CompLblC.TabIndex = 38
        Me.CompLblC.Text = "C"
        Me.CompLblC.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'CompLblD
        '
        Me.CompLblD.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CompLblD.BackColor = System.Drawing.Color.White
        Me.CompLblD.Location = New System.Drawing.Point(267, 94)
        Me.CompLblD.Name = "CompLblD"
        Me.CompLblD.Size = New System.Drawing.Size(14, 17)
        Me.CompLblD.TabIndex = 41
        Me.CompLblD.Text = "D"
        Me.CompLblD.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'CompLblE
        '
        Me.CompLblE.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CompLblE.BackColor = System.Drawing.Color.White
        Me.CompLblE.Location = New System.Drawing.Point(267, 112)
        Me.CompLblE.Name = "CompLblE"
        Me.CompLblE.Size = New System.Drawing.Size(14, 17)
        Me.CompLblE.TabIndex = 44
        Me.CompLblE.Text = "E"
        Me.CompLblE.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'CompLblF
        '
        Me.CompLblF.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CompLblF.BackColor = System.Drawing.Color.White
        Me.CompLblF.Location = New System.Drawing.Point(267, 130)
        Me.CompLblF.Name = "CompLblF"
        Me.CompLblF.Size = New System.Drawing.Size(14, 17)
        Me.CompLblF.TabIndex = 47
        Me.CompLblF.Text = "F"
        Me.CompLblF.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'YLbl
        '
        Me.YLbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.YLbl.AutoSize = True
        Me.YLbl.Location = New System.Drawing.Point(297, 16)
        Me.YLbl.Name = "YLbl"
        Me.YLbl.Size = New System.Drawing.Size(48, 12)
        Me.YLbl.TabIndex = 56
        Me.YLbl.Text = "Yield [%]"
        Me.YLbl.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'YRLbl
        '
        Me.YRLbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.YRLbl.AutoSize = True
        Me.YRLbl.Location = New System.Drawing.Point(289, 28)
        Me.YRLbl.Name = "YRLbl"
        Me.YRLbl.Size = New System.Drawing.Size(26, 12)
        Me.YRLbl.TabIndex = 58
        Me.YRLbl.Text = "Raff"
        Me.YRLbl.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'YELbl
        '
        Me.YELbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.YELbl.AutoSize = True
        Me.YELbl.Location = New System.Drawing.Point(329, 28)
        Me.YELbl.Name = "YELbl"
        Me.YELbl.Size = New System.Drawing.Size(26, 12)
        Me.YELbl.TabIndex = 57
        Me.YELbl.Text = "Extr"
        Me.YELbl.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'YRA
        '
        Me.YRA.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.YRA.BackColor = System.Drawing.Color.White
        Me.YRA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.YRA.Location = New System.Drawing.Point(281, 40)
        Me.YRA.Name = "YRA"
        Me.YRA.Size = New System.Drawing.Size(40, 17)
        Me.YRA.TabIndex = 60
        Me.YRA.Text = "100.0%"
        Me.YRA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'YRB
        '
        Me.YRB.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.YRB.BackColor = System.Drawing.Color.White
        Me.YRB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.YRB.Location = New System.Drawing.Point(281, 58)
        Me.YRB.Name = "YRB"
        Me.YRB.Size = New System.Drawing.Size(40, 17)
        Me.YRB.TabIndex = 62
        Me.YRB.Text = "100.0%"
        Me.YRB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'YRC
        '
        Me.YRC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.YRC.BackColor = System.Drawing.Color.White
        Me.YRC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.YRC.Location = New System.Drawing.Point(281, 76)
        Me.YRC.Name = "YRC"
        Me.YRC.Size = New System.Drawing.Size(40, 17)
        Me.YRC.TabIndex = 64
        Me.YRC.Text = "100.0%"
        Me.YRC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'YRD
        '
        Me.YRD.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.YRD.BackColor = System.Drawing.Color.White
        Me.YRD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.YRD.Location = New System.Drawing.Point(281, 94)
        Me.YRD.Name = "YRD"
        Me.YRD.Size = New System.Drawing.Size(40, 17)
        Me.YRD.TabIndex = 66
        Me.YRD.Text = "100.0%"
        Me.YRD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'YRE
        '
        Me.YRE.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.YRE.BackColor = System.Drawing.Color.White
        Me.YRE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.YRE.Location = New System.Drawing.Point(281, 112)
        Me.YRE.Name = "YRE"
        Me.YRE.Size = New System.Drawing.Size(40, 17)
        Me.YRE.TabIndex = 68
        Me.YRE.Text = "100.0%"
        Me.YRE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'YRF
        '
        Me.YRF.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.YRF.BackColor = System.Drawing.Color.White
        Me.YRF.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.YRF.Location = New System.Drawing.Point(281, 130)
        Me.YRF.Name = "YRF"
        Me.YRF.Size = New System.Drawing.Size(40, 17)
        Me.YRF.TabIndex = 70
        Me.YRF.Text = "100.0%"
        Me.YRF.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'YEA
        '
        Me.YEA.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.YEA.BackColor = System.Drawing.Color.White
        Me.YEA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.YEA.Location = New System.Drawing.Point(321, 40)
        Me.YEA.Name = "YEA"
        Me.YEA.Size = New System.Drawing.Size(40, 17)
        Me.YEA.TabIndex = 59
        Me.YEA.Text = "100.0%"
        Me.YEA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'YEB
        '
        Me.YEB.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.YEB.BackColor = System.Drawing.Color.White
        Me.YEB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.YEB.Location = New System.Drawing.Point(321, 58)
        Me.YEB.Name = "YEB"
        Me.YEB.Size = New System.Drawing.Size(40, 17)
        Me.YEB.TabIndex = 61
        Me.YEB.Text = "100.0%"
        Me.YEB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'YEC
        '
        Me.YEC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.YEC.BackColor = System.Drawing.Color.White
        Me.YEC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.YEC.Location = New System.Drawing.Point(321, 76)
        Me.YEC.Name = "YEC"
        Me.YEC.Size = New System.Drawing.Size(40, 17)
        Me.YEC.TabIndex = 63
        Me.YEC.Text = "100.0%"
        Me.YEC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'YED
        '
        Me.YED.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.YED.BackColor = System.Drawing.Color.White
        Me.YED.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.YED.Location = New System.Drawing.Point(321, 94)
        Me.YED.Name = "YED"
        Me.YED.Size = New System.Drawing.Size(40, 17)
        Me.YED.TabIndex = 65
        Me.YED.Text = "100.0%"
        Me.YED.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'YEE
        '
        Me.YEE.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.YEE.BackColor = System.Drawing.Color.White
        Me.YEE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.YEE.Location = New System.Drawing.Point(321, 112)
        Me.YEE.Name = "YEE"
        Me.YEE.Size = New System.Drawing.Size(40, 17)
        Me.YEE.TabIndex = 67
        Me.YEE.Text = "100.0%"
        Me.YEE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'YEF
        '
        Me.YEF.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.YEF.BackColor = System.Drawing.Color.White
        Me.YEF.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.YEF.Location = New System.Drawing.Point(321, 130)
        Me.YEF.Name = "YEF"
        Me.YEF.Size = New System.Drawing.Size(40, 17)
        Me.YEF.TabIndex = 69
        Me.YEF.Text = "100.0%"
        Me.YEF.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CompLbl2A
        '
        Me.CompLbl2A.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CompLbl2A.BackColor = System.Drawing.Color.White
        Me.CompLbl2A.Location = New System.Drawing.Point(267, 174)
        Me.CompLbl2A.Name = "CompLbl2A"
        Me.CompLbl2A.Size = New System.Drawing.Size(14, 17)
        Me.CompLbl2A.TabIndex = 71
        Me.CompLbl2A.Text = "A"
        Me.CompLbl2A.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'CompLbl2B
        '
        Me.CompLbl2B.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CompLbl2B.BackColor = System.Drawing.Color.White
        Me.CompLbl2B.Location = New System.Drawing.Point(267, 192)
        Me.CompLbl2B.Name = "CompLbl2B"
        Me.CompLbl2B.Size = New System.Drawing.Size(14, 17)
        Me.CompLbl2B.TabIndex = 72
        Me.CompLbl2B.Text = "B"
        Me.CompLbl2B.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'CompLbl2C
        '
        Me.CompLbl2C.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CompLbl2C.BackColor = System.Drawing.Color.White
        Me.CompLbl2C.Location = New System.Drawing.Point(267, 210)
        Me.CompLbl2C.Name = "CompLbl2C"
        Me.CompLbl2C.Size = New System.Drawing.Size(14, 17)
        Me.CompLbl2C.TabIndex = 73
        Me.CompLbl2C.Text = "C"
        Me.CompLbl2C.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'CompLbl2D
        '
        Me.CompLbl2D.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CompLbl2D.BackColor = System.Drawing.Color.White
        Me.CompLbl2D.Location = New System.Drawing.Point(267, 228)
        Me.CompLbl2D.Name = "CompLbl2D"
        Me.CompLbl2D.Size = New System.Drawing.Size(14, 17)
        Me.CompLbl2D.TabIndex = 74
        Me.CompLbl2D.Text = "D"
        Me.CompLbl2D.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'CompLbl2E
        '
        Me.CompLbl2E.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CompLbl2E.BackColor = System.Drawing.Color.White
        Me.CompLbl2E.Location = New System.Drawing.Point(267, 246)
        Me.CompLbl2E.Name = "CompLbl2E"
        Me.CompLbl2E.Size = New System.Drawing.Size(14, 17)
        Me.CompLbl2E.TabIndex = 75
        Me.CompLbl2E.Text = "E"
        Me.CompLbl2E.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'CompLbl2F
        '
        Me.CompLbl2F.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CompLbl2F.BackColor = System.Drawing.Color.White
        Me.CompLbl2F.Location = New System.Drawing.Point(267, 264)
        Me.CompLbl2F.Name = "CompLbl2F"
        Me.CompLbl2F.Size = New System.Drawing.Size(14, 17)
        Me.CompLbl2F.TabIndex = 76
        Me.CompLbl2F.Text = "F"
        Me.CompLbl2F.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'PLbl
        '
        Me.PLbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PLbl.AutoSize = True
        Me.PLbl.Location = New System.Drawing.Point(294, 150)
        Me.PLbl.Name = "PLbl"
        Me.PLbl.Size = New System.Drawing.Size(54, 12)
        Me.PLbl.TabIndex = 29
        Me.PLbl.Text = "Purity [%]"
        Me.PLbl.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PRLbl
        '
        Me.PRLbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PRLbl.AutoSize = True
        Me.PRLbl.BackColor = System.Drawing.Color.Transparent
        Me.PRLbl.Location = New System.Drawing.Point(289, 162)
        Me.PRLbl.Name = "PRLbl"
        Me.PRLbl.Size = New System.Drawing.Size(26, 12)
        Me.PRLbl.TabIndex = 30
        Me.PRLbl.Text = "Raff"
        Me.PRLbl.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PELbl
        '
        Me.PELbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PELbl.AutoSize = True
        Me.PELbl.BackColor = System.Drawing.Color.Transparent
        Me.PELbl.Location = New System.Drawing.Point(329, 162)
        Me.PELbl.Name = "PELbl"
        Me.PELbl.Size = New System.Drawing.Size(26, 12)
        Me.PELbl.TabIndex = 31
        Me.PELbl.Text = "Extr"
        Me.PELbl.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PRA
        '
        Me.PRA.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PRA.BackColor = System.Drawing.Color.White
        Me.PRA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PRA.Location = New System.Drawing.Point(281, 174)
        Me.PRA.Name = "PRA"
        Me.PRA.Size = New System.Drawing.Size(40, 17)
        Me.PRA.TabIndex = 33
        Me.PRA.Text = "100.0%"
        Me.PRA.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'PRB
        '
        Me.PRB.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PRB.BackColor = System.Drawing.Color.White
        Me.PRB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PRB.Location = New System.Drawing.Point(281, 192)
        Me.PRB.Name = "PRB"
        Me.PRB.Size = New System.Drawing.Size(40, 17)
        Me.PRB.TabIndex = 36
        Me.PRB.Text = "100.0%"
        Me.PRB.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'PRC
        '
        Me.PRC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PRC.BackColor = System.Drawing.Color.White
        Me.PRC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PRC.Location = New System.Drawing.Point(281, 210)
        Me.PRC.Name = "PRC"
        Me.PRC.Size = New System.Drawing.Size(40, 17)
        Me.PRC.TabIndex = 39
        Me.PRC.Text = "100.0%"
        Me.PRC.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'PRD
        '
        Me.PRD.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PRD.BackColor = System.Drawing.Color.White
        Me.PRD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PRD.Location = New System.Drawing.Point(281, 228)
        Me.PRD.Name = "PRD"
        Me.PRD.Size = New System.Drawing.Size(40, 17)
        Me.PRD.TabIndex = 42
        Me.PRD.Text = "100.0%"
        Me.PRD.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'PRE
        '
        Me.PRE.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PRE.BackColor = System.Drawing.Color.White
        Me.PRE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PRE.Location = New System.Drawing.Point(281, 246)
        Me.PRE.Name = "PRE"
        Me.PRE.Size = New System.Drawing.Size(40, 17)
        Me.PRE.TabIndex = 45
        Me.PRE.Text = "100.0%"
        Me.PRE.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'PRF
        '
        Me.PRF.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PRF.BackColor = System.Drawing.Color.White
        Me.PRF.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PRF.Location = New System.Drawing.Point(281, 264)
        Me.PRF.Name = "PRF"
        Me.PRF.Size = New System.Drawing.Size(40, 17)
        Me.PRF.TabIndex = 48
        Me.PRF.Text = "100.0%"
        Me.PRF.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'PEA
        '
        Me.PEA.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PEA.BackColor = System.Drawing.Color.White
        Me.PEA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PEA.Location = New System.Drawing.Point(321, 174)
        Me.PEA.Name = "PEA"
        Me.PEA.Size = New System.Drawing.Size(40, 17)
        Me.PEA.TabIndex = 34
        Me.PEA.Text = "100.0%"
        Me.PEA.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'PEB
        '
        Me.PEB.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PEB.BackColor = System.Drawing.Color.White
        Me.PEB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PEB.Location = New System.Drawing.Point(321, 192)
        Me.PEB.Name = "PEB"
        Me.PEB.Size = New System.Drawing.Size(40, 17)
        Me.PEB.TabIndex = 37
        Me.PEB.Text = "100.0%"
        Me.PEB.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'PEC
        '
        Me.PEC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PEC.BackColor = System.Drawing.Color.White
        Me.PEC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PEC.Location = New System.Drawing.Point(321, 210)
        Me.PEC.Name = "PEC"
        Me.PEC.Size = New System.Drawing.Size(40, 17)
        Me.PEC.TabIndex = 40
        Me.PEC.Text = "100.0%"
        Me.PEC.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'PED
        '
        Me.PED.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PED.BackColor = System.Drawing.Color.White
        Me.PED.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PED.Location = New System.Drawing.Point(321, 228)
        Me.PED.Name = "PED"
        Me.PED.Size = New System.Drawing.Size(40, 17)
        Me.PED.TabIndex = 43
        Me.PED.Text = "100.0%"
        Me.PED.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'PEE
        '
        Me.PEE.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PEE.BackColor = System.Drawing.Color.White
        Me.PEE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PEE.Location = New System.Drawing.Point(321, 246)
        Me.PEE.Name = "PEE"
        Me.PEE.Size = New System.Drawing.Size(40, 17)
        Me.PEE.TabIndex = 46
        Me.PEE.Text = "100.0%"
        Me.PEE.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'PEF
        '
        Me.PEF.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PEF.BackColor = System.Drawing.Color.White
        Me.PEF.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PEF.Location = New System.Drawing.Point(321, 264)
        Me.PEF.Name = "PEF"
        Me.PEF.Size = New System.Drawing.Size(40, 17)
        Me.PEF.TabIndex = 49
        Me.PEF.Text = "100.0%"
        Me.PEF.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'ProfilePanel
        '
        Me.ProfilePanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProfilePanel.BackColor = System.Drawing.Color.Ivory
        Me.ProfilePanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ProfilePanel.Location = New System.Drawing.Point(0, 40)
        Me.ProfilePanel.Name = "ProfilePanel"
        Me.ProfilePanel.Size = New System.Drawing.Size(264, 241)
        Me.ProfilePanel.TabIndex = 52
        '
        'DummyString
        '
        Me.DummyString.AutoSize = True
        Me.DummyString.Location = New System.Drawing.Point(97, 111)
        Me.DummyString.Name = "DummyString"
        Me.DummyString.Size = New System.Drawing.Size(159, 12)
        Me.DummyString.TabIndex = 53
        Me.DummyString.Text = "Dummy to measure text sizes"
        Me.DummyString.Visible = False
        '
        'TmbRes
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(360, 281)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.YRA, Me.YRF, Me.YRE, Me.YRD, Me.YRC, Me.YRB, _
                    Me.YEA, Me.YEF, Me.YEE, Me.YED, Me.YEC, Me.YEB, Me.DummyString, Me.ProfilePanel, _
                    Me.PRA, Me.PRF, Me.PRE, Me.PRD, Me.PRC, Me.PRB, Me.PEA, Me.PEF, Me.PEE, Me.PED, Me.PEC, Me.PEB, _
                    Me.CompLbl2F, Me.CompLbl2E, Me.CompLbl2D, Me.CompLbl2C, Me.CompLbl2B, Me.CompLbl2A, _
                    Me.CompLblF, Me.CompLblE, Me.CompLblD, Me.CompLblC, Me.CompLblB, Me.CompLblA, _
                    Me.YLbl, Me.Conditions, Me.YELbl, Me.YRLbl, Me.PLbl, Me.PELbl, Me.PRLbl})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(360, 308)
        Me.Name = "TmbRes"
        Me.Text = "TmbRes"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PRB As System.Windows.Forms.Label
    Friend WithEvents CompLbl2F As System.Windows.Forms.Label
    Friend WithEvents CompLbl2E As System.Windows.Forms.Label
    Friend WithEvents CompLbl2D As System.Windows.Forms.Label
    Friend WithEvents CompLbl2C As System.Windows.Forms.Label
    Friend WithEvents CompLbl2B As System.Windows.Forms.Label
    Friend WithEvents CompLblB As System.Windows.Forms.Label
    Friend WithEvents CompLbl2A As System.Windows.Forms.Label
    Friend WithEvents CompLblC As System.Windows.Forms.Label
    Friend WithEvents CompLblD As System.Windows.Forms.Label
    Friend WithEvents Conditions As System.Windows.Forms.Label
    Friend WithEvents YLbl As System.Windows.Forms.Label
    Friend WithEvents ProfilePanel As System.Windows.Forms.Panel
    Friend WithEvents YELbl As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents YEB As System.Windows.Forms.Label
    Friend WithEvents CompLblE As System.Windows.Forms.Label
    Friend WithEvents YEC As System.Windows.Forms.Label
    Friend WithEvents YED As System.Windows.Forms.Label
    Friend WithEvents YEE As System.Windows.Forms.Label
    Friend WithEvents YEF As System.Windows.Forms.Label
    Friend WithEvents YEA As System.Windows.Forms.Label
    Friend WithEvents DummyString As System.Windows.Forms.Label
    Friend WithEvents CompLblF As System.Windows.Forms.Label
    Friend WithEvents YRLbl As System.Windows.Forms.Label
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents CompLblA As System.Windows.Forms.Label
    Friend WithEvents YRB As System.Windows.Forms.Label
    Friend WithEvents YRC As System.Windows.Forms.Label
    Friend WithEvents YRD As System.Windows.Forms.Label
    Friend WithEvents PRA As System.Windows.Forms.Label
    Friend WithEvents YRE As System.Windows.Forms.Label
    Friend WithEvents PRF As System.Windows.Forms.Label
    Friend WithEvents YRF As System.Windows.Forms.Label
    Friend WithEvents PRE As System.Windows.Forms.Label
    Friend WithEvents PRD As System.Windows.Forms.Label
    Friend WithEvents YRA As System.Windows.Forms.Label
    Friend WithEvents PRC As System.Windows.Forms.Label
    Friend WithEvents PLbl As System.Windows.Forms.Label
    Friend WithEvents PRLbl As System.Windows.Forms.Label
    Friend WithEvents PELbl As System.Windows.Forms.Label
    Friend WithEvents PEA As System.Windows.Forms.Label
    Friend WithEvents PEB As System.Windows.Forms.Label
    Friend WithEvents PEF As System.Windows.Forms.Label
    Friend WithEvents PEE As System.Windows.Forms.Label
    Friend WithEvents PEC As System.Windows.Forms.Label
    Friend WithEvents PED As System.Windows.Forms.Label
End Class

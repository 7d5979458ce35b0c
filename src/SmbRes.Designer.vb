Partial Class SmbRes
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.JobPanel = New System.Windows.Forms.Panel
        Me.QualityLbl = New System.Windows.Forms.Label
        Me.Quality = New System.Windows.Forms.ComboBox
        Me.Calc = New System.Windows.Forms.Button
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.Conditions = New System.Windows.Forms.Label
        Me.FigBGPanel = New System.Windows.Forms.Panel
        Me.ProfilePanel = New System.Windows.Forms.Panel
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.TransientExtPanel = New System.Windows.Forms.Panel
        Me.Splitter2 = New System.Windows.Forms.Splitter
        Me.TransientRafPanel = New System.Windows.Forms.Panel
        Me.DummyString = New System.Windows.Forms.Label
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.JobPanel.SuspendLayout()
        Me.FigBGPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList (blank placeholder images: 0 Start, 1 Stop)
        '
        Me.ImageList.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ImageList.Images.Add(New System.Drawing.Bitmap(16, 16))
        '
        'QualityLbl
        '
        Me.QualityLbl.Location = New System.Drawing.Point(4, 4)
        Me.QualityLbl.Name = "QualityLbl"
        Me.QualityLbl.Size = New System.Drawing.Size(130, 16)
        Me.QualityLbl.TabIndex = 0
        Me.QualityLbl.Text = "Grid (Nx x Nt)"
        '
        'Quality
        '
        Me.Quality.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Quality.Location = New System.Drawing.Point(4, 22)
        Me.Quality.Name = "Quality"
        Me.Quality.Size = New System.Drawing.Size(130, 21)
        Me.Quality.TabIndex = 1
        '
        'Calc
        '
        Me.Calc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Calc.ImageIndex = 0
        Me.Calc.ImageList = Me.ImageList
        Me.Calc.Location = New System.Drawing.Point(140, 6)
        Me.Calc.Name = "Calc"
        Me.Calc.Size = New System.Drawing.Size(76, 36)
        Me.Calc.TabIndex = 2
        Me.Calc.Text = "&Start"
        '
        'Conditions
        '
        Me.Conditions.Location = New System.Drawing.Point(224, 2)
        Me.Conditions.Name = "Conditions"
        Me.Conditions.Size = New System.Drawing.Size(400, 44)
        Me.Conditions.TabIndex = 3
        '
        'JobPanel
        '
        Me.JobPanel.Controls.AddRange(New System.Windows.Forms.Control() {Me.QualityLbl, Me.Quality, Me.Calc, Me.Conditions})
        Me.JobPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.JobPanel.Name = "JobPanel"
        Me.JobPanel.Size = New System.Drawing.Size(760, 48)
        Me.JobPanel.TabIndex = 0
        '
        'ProfilePanel
        '
        Me.ProfilePanel.BackColor = System.Drawing.Color.White
        Me.ProfilePanel.Dock = System.Windows.Forms.DockStyle.Left
        Me.ProfilePanel.Name = "ProfilePanel"
        Me.ProfilePanel.Size = New System.Drawing.Size(340, 392)
        Me.ProfilePanel.TabIndex = 0
        '
        'Splitter1
        '
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(4, 392)
        Me.Splitter1.TabStop = False
        '
        'TransientExtPanel
        '
        Me.TransientExtPanel.BackColor = System.Drawing.Color.White
        Me.TransientExtPanel.Dock = System.Windows.Forms.DockStyle.Left
        Me.TransientExtPanel.Name = "TransientExtPanel"
        Me.TransientExtPanel.Size = New System.Drawing.Size(206, 392)
        Me.TransientExtPanel.TabIndex = 1
        '
        'Splitter2
        '
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(4, 392)
        Me.Splitter2.TabStop = False
        '
        'TransientRafPanel
        '
        Me.TransientRafPanel.BackColor = System.Drawing.Color.White
        Me.TransientRafPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TransientRafPanel.Name = "TransientRafPanel"
        Me.TransientRafPanel.TabIndex = 2
        '
        'FigBGPanel (docking runs from the last control added, so ProfilePanel is leftmost)
        '
        Me.FigBGPanel.Controls.AddRange(New System.Windows.Forms.Control() {Me.TransientRafPanel, Me.Splitter2, Me.TransientExtPanel, Me.Splitter1, Me.ProfilePanel})
        Me.FigBGPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FigBGPanel.Name = "FigBGPanel"
        Me.FigBGPanel.TabIndex = 1
        '
        'DummyString
        '
        Me.DummyString.AutoSize = True
        Me.DummyString.Name = "DummyString"
        Me.DummyString.Visible = False
        '
        'SmbRes
        '
        Me.ClientSize = New System.Drawing.Size(760, 440)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.FigBGPanel, Me.JobPanel, Me.DummyString})
        Me.MinimumSize = New System.Drawing.Size(640, 400)
        Me.Name = "SmbRes"
        Me.Text = "SmbRes"
        Me.JobPanel.ResumeLayout(False)
        Me.FigBGPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub


    Friend WithEvents DummyString As System.Windows.Forms.Label
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents TransientRafPanel As System.Windows.Forms.Panel
    Friend WithEvents ProfilePanel As System.Windows.Forms.Panel
    Friend WithEvents FigBGPanel As System.Windows.Forms.Panel
    Friend WithEvents Conditions As System.Windows.Forms.Label
    Friend WithEvents Quality As System.Windows.Forms.ComboBox
    Friend WithEvents Calc As System.Windows.Forms.Button
    Friend WithEvents QualityLbl As System.Windows.Forms.Label
    Friend WithEvents JobPanel As System.Windows.Forms.Panel
    Friend WithEvents TransientExtPanel As System.Windows.Forms.Panel
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
End Class

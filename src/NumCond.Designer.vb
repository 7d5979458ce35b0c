Partial Class NumCond
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    Friend WithEvents OKbutton As System.Windows.Forms.Button
    Friend WithEvents TmaxLbl As System.Windows.Forms.Label
    Friend WithEvents TmaxBox As System.Windows.Forms.GroupBox
    Friend WithEvents IncreBox As System.Windows.Forms.GroupBox
    Friend WithEvents TmaxTxt As System.Windows.Forms.TextBox
    Friend WithEvents TmaxUnit As System.Windows.Forms.Label
    Friend WithEvents dtUnit As System.Windows.Forms.Label
    Friend WithEvents dtTxt As System.Windows.Forms.TextBox
    Friend WithEvents NtTxt As System.Windows.Forms.TextBox
    Friend WithEvents dxUnit As System.Windows.Forms.Label
    Friend WithEvents DivLbl As System.Windows.Forms.Label
    Friend WithEvents IncreLbl As System.Windows.Forms.Label
    Friend WithEvents dxTxt As System.Windows.Forms.TextBox
    Friend WithEvents xLbl As System.Windows.Forms.Label
    Friend WithEvents tLbl As System.Windows.Forms.Label
    Friend WithEvents NxTxt As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.DivLbl = New System.Windows.Forms.Label
        Me.IncreLbl = New System.Windows.Forms.Label
        Me.xLbl = New System.Windows.Forms.Label
        Me.tLbl = New System.Windows.Forms.Label
        Me.NxTxt = New System.Windows.Forms.TextBox
        Me.dxTxt = New System.Windows.Forms.TextBox
        Me.dxUnit = New System.Windows.Forms.Label
        Me.NtTxt = New System.Windows.Forms.TextBox
        Me.dtTxt = New System.Windows.Forms.TextBox
        Me.dtUnit = New System.Windows.Forms.Label
        Me.TmaxUnit = New System.Windows.Forms.Label
        Me.TmaxTxt = New System.Windows.Forms.TextBox
        Me.IncreBox = New System.Windows.Forms.GroupBox
        Me.TmaxBox = New System.Windows.Forms.GroupBox
        Me.TmaxLbl = New System.Windows.Forms.Label
        Me.OKbutton = New System.Windows.Forms.Button
        Me.IncreBox.SuspendLayout()
        Me.TmaxBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'DivLbl
        '
        Me.DivLbl.AutoSize = True
        Me.DivLbl.Location = New System.Drawing.Point(71, 12)
        Me.DivLbl.Name = "DivLbl"
        Me.DivLbl.Size = New System.Drawing.Size(44, 12)
        Me.DivLbl.TabIndex = 0
        Me.DivLbl.Text = "Division"
        '
        'IncreLbl
        '
        Me.IncreLbl.AutoSize = True
        Me.IncreLbl.Location = New System.Drawing.Point(125, 12)
        Me.IncreLbl.Name = "IncreLbl"
        Me.IncreLbl.Size = New System.Drawing.Size(56, 12)
        Me.IncreLbl.TabIndex = 1
        Me.IncreLbl.Text = "Increment"
        '
        'xLbl
        '
        Me.xLbl.AutoSize = True
        Me.xLbl.Location = New System.Drawing.Point(8, 32)
        Me.xLbl.Name = "xLbl"
        Me.xLbl.Size = New System.Drawing.Size(56, 12)
        Me.xLbl.TabIndex = 2
        Me.xLbl.Text = "Spatial (&x)"
        '
        'tLbl
        '
        Me.tLbl.AutoSize = True
        Me.tLbl.Location = New System.Drawing.Point(8, 52)
        Me.tLbl.Name = "tLbl"
        Me.tLbl.Size = New System.Drawing.Size(68, 12)
        Me.tLbl.TabIndex = 3
        Me.tLbl.Text = "Temporal (&t)"
        '
        'NxTxt
        '
        Me.NxTxt.Location = New System.Drawing.Point(79, 28)
        Me.NxTxt.Name = "NxTxt"
        Me.NxTxt.Size = New System.Drawing.Size(32, 19)
        Me.NxTxt.TabIndex = 4
        Me.NxTxt.Text = "25"
        Me.NxTxt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'dxTxt
        '
        Me.dxTxt.Location = New System.Drawing.Point(114, 28)
        Me.dxTxt.Name = "dxTxt"
        Me.dxTxt.Size = New System.Drawing.Size(61, 19)
        Me.dxTxt.TabIndex = 5
        Me.dxTxt.Text = "0.175"
        Me.dxTxt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'dxUnit
        '
        Me.dxUnit.AutoSize = True
        Me.dxUnit.Location = New System.Drawing.Point(175, 32)
        Me.dxUnit.Name = "dxUnit"
        Me.dxUnit.Size = New System.Drawing.Size(14, 12)
        Me.dxUnit.TabIndex = 6
        Me.dxUnit.Text = "m"
        '
        'NtTxt
        '
        Me.NtTxt.Location = New System.Drawing.Point(79, 48)
        Me.NtTxt.Name = "NtTxt"
        Me.NtTxt.Size = New System.Drawing.Size(32, 19)
        Me.NtTxt.TabIndex = 7
        Me.NtTxt.Text = "53"
        Me.NtTxt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'dtTxt
        '
        Me.dtTxt.Location = New System.Drawing.Point(114, 48)
        Me.dtTxt.Name = "dtTxt"
        Me.dtTxt.Size = New System.Drawing.Size(61, 19)
        Me.dtTxt.TabIndex = 8
        Me.dtTxt.Text = "0.175"
        Me.dtTxt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'dtUnit
        '
        Me.dtUnit.AutoSize = True
        Me.dtUnit.Location = New System.Drawing.Point(176, 52)
        Me.dtUnit.Name = "dtUnit"
        Me.dtUnit.Size = New System.Drawing.Size(10, 12)
        Me.dtUnit.TabIndex = 9
        Me.dtUnit.Text = "s"
        '
        'TmaxUnit
        '
        Me.TmaxUnit.AutoSize = True
        Me.TmaxUnit.Location = New System.Drawing.Point(176, 16)
        Me.TmaxUnit.Name = "TmaxUnit"
        Me.TmaxUnit.Size = New System.Drawing.Size(10, 12)
        Me.TmaxUnit.TabIndex = 11
        Me.TmaxUnit.Text = "s"
        '
        'TmaxTxt
        '
        Me.TmaxTxt.Location = New System.Drawing.Point(115, 13)
        Me.TmaxTxt.Name = "TmaxTxt"
        Me.TmaxTxt.Size = New System.Drawing.Size(61, 19)
        Me.TmaxTxt.TabIndex = 10
        Me.TmaxTxt.Text = "389.9"
        Me.TmaxTxt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'IncreBox
        '
        Me.IncreBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.DivLbl, Me.NtTxt, Me.NxTxt, Me.IncreLbl, Me.dtTxt, Me.dxTxt, Me.xLbl, Me.tLbl, Me.dxUnit, Me.dtUnit})
        Me.IncreBox.Name = "IncreBox"
        Me.IncreBox.Size = New System.Drawing.Size(194, 71)
        Me.IncreBox.TabIndex = 0
        Me.IncreBox.TabStop = False
        Me.IncreBox.Text = "Increment"
        '
        'TmaxBox
        '
        Me.TmaxBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.TmaxLbl, Me.TmaxTxt, Me.TmaxUnit})
        Me.TmaxBox.Location = New System.Drawing.Point(0, 75)
        Me.TmaxBox.Name = "TmaxBox"
        Me.TmaxBox.Size = New System.Drawing.Size(194, 36)
        Me.TmaxBox.TabIndex = 1
        Me.TmaxBox.TabStop = False
        Me.TmaxBox.Text = "Time to calculate"
        '
        'TmaxLbl
        '
        Me.TmaxLbl.AutoSize = True
        Me.TmaxLbl.Location = New System.Drawing.Point(8, 16)
        Me.TmaxLbl.Name = "TmaxLbl"
        Me.TmaxLbl.Size = New System.Drawing.Size(78, 12)
        Me.TmaxLbl.TabIndex = 12
        Me.TmaxLbl.Text = "Calculate &until"
        '
        'OKbutton
        '
        Me.OKbutton.Location = New System.Drawing.Point(61, 112)
        Me.OKbutton.Name = "OKbutton"
        Me.OKbutton.Size = New System.Drawing.Size(72, 20)
        Me.OKbutton.TabIndex = 2
        Me.OKbutton.Text = "OK"
        '
        'NumCond
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(194, 133)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.OKbutton, Me.TmaxBox, Me.IncreBox})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NumCond"
        Me.Text = "Numerical conditions"
        Me.IncreBox.ResumeLayout(False)
        Me.TmaxBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class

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

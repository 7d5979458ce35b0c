Partial Class Jalnovia
    Inherits System.Windows.Forms.Form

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuSaveAs As System.Windows.Forms.MenuItem
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents MenuClose As System.Windows.Forms.MenuItem
    Friend WithEvents MenuNew As System.Windows.Forms.MenuItem
    Friend WithEvents MenuWindow As System.Windows.Forms.MenuItem
    Friend WithEvents MenuExit As System.Windows.Forms.MenuItem
    Friend WithEvents MenuCascade As System.Windows.Forms.MenuItem
    Friend WithEvents MenuOpen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents MenuSave As System.Windows.Forms.MenuItem
    Friend WithEvents MenuTileHor As System.Windows.Forms.MenuItem
    Friend WithEvents MenuTileVer As System.Windows.Forms.MenuItem
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MenuUpdateTmbPreview As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAutoTmbPreview As System.Windows.Forms.MenuItem
    Friend WithEvents MenuFile As System.Windows.Forms.MenuItem
    Friend WithEvents MenuSeparator2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuHelpContents As System.Windows.Forms.MenuItem
    Friend WithEvents MenuTMB As System.Windows.Forms.MenuItem
    Friend WithEvents MenuSeparator1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuSMB As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents MenuSimulation As System.Windows.Forms.MenuItem
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Jalnovia))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuFile = New System.Windows.Forms.MenuItem
        Me.MenuNew = New System.Windows.Forms.MenuItem
        Me.MenuOpen = New System.Windows.Forms.MenuItem
        Me.MenuSave = New System.Windows.Forms.MenuItem
        Me.MenuSaveAs = New System.Windows.Forms.MenuItem
        Me.MenuClose = New System.Windows.Forms.MenuItem
        Me.MenuSeparator1 = New System.Windows.Forms.MenuItem
        Me.MenuExit = New System.Windows.Forms.MenuItem
        Me.MenuSimulation = New System.Windows.Forms.MenuItem
        Me.MenuTMB = New System.Windows.Forms.MenuItem
        Me.MenuSMB = New System.Windows.Forms.MenuItem
        Me.MenuSeparator2 = New System.Windows.Forms.MenuItem
        Me.MenuAutoTmbPreview = New System.Windows.Forms.MenuItem
        Me.MenuUpdateTmbPreview = New System.Windows.Forms.MenuItem
        Me.MenuWindow = New System.Windows.Forms.MenuItem
        Me.MenuCascade = New System.Windows.Forms.MenuItem
        Me.MenuTileHor = New System.Windows.Forms.MenuItem
        Me.MenuTileVer = New System.Windows.Forms.MenuItem
        Me.MenuHelp = New System.Windows.Forms.MenuItem
        Me.MenuHelpContents = New System.Windows.Forms.MenuItem
        Me.MenuAbout = New System.Windows.Forms.MenuItem
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuFile, Me.MenuSimulation, Me.MenuWindow, Me.MenuHelp})
        '
        'MenuFile
        '
        Me.MenuFile.Index = 0
        Me.MenuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuNew, Me.MenuOpen, Me.MenuSave, Me.MenuSaveAs, Me.MenuClose, Me.MenuSeparator1, Me.MenuExit})
        Me.MenuFile.Text = "&File"
        '
        'MenuNew
        '
        Me.MenuNew.Index = 0
        Me.MenuNew.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.MenuNew.Text = "&New"
        '
        'MenuOpen
        '
        Me.MenuOpen.Index = 1
        Me.MenuOpen.Shortcut = System.Windows.Forms.Shortcut.CtrlO
        Me.MenuOpen.Text = "&Open..."
        '
        'MenuSave
        '
        Me.MenuSave.Enabled = False
        Me.MenuSave.Index = 2
        Me.MenuSave.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.MenuSave.Text = "&Save"
        '
        'MenuSaveAs
        '
        Me.MenuSaveAs.Enabled = False
        Me.MenuSaveAs.Index = 3
        Me.MenuSaveAs.Text = "Save &as..."
        '
        'MenuClose
        '
        Me.MenuClose.Enabled = False
        Me.MenuClose.Index = 4
        Me.MenuClose.Text = "&Close"
        '
        'MenuSeparator1
        '
        Me.MenuSeparator1.Index = 5
        Me.MenuSeparator1.Text = "-"
        '
        'MenuExit
        '
        Me.MenuExit.Index = 6
        Me.MenuExit.Text = "E&xit"
        '
        'MenuSimulation
        '
        Me.MenuSimulation.Enabled = False
        Me.MenuSimulation.Index = 1
        Me.MenuSimulation.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuTMB, Me.MenuSMB, Me.MenuSeparator2, Me.MenuAutoTmbPreview, Me.MenuUpdateTmbPreview})
        Me.MenuSimulation.Text = "&Simulation"
        '
        'MenuTMB
        '
        Me.MenuTMB.Index = 0
        Me.MenuTMB.Shortcut = System.Windows.Forms.Shortcut.ShiftF5
        Me.MenuTMB.Text = "Kfav - &Continuous moving bed model"
        '
        'MenuSMB
        '
        Me.MenuSMB.Index = 1
        Me.MenuSMB.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.MenuSMB.Text = "Kfav - &Intermittent moving bed model..."
        '
        'MenuSeparator2
        '
        Me.MenuSeparator2.Index = 2
        Me.MenuSeparator2.Text = "-"
        '
        'MenuAutoTmbPreview
        '
        Me.MenuAutoTmbPreview.Index = 3
        Me.MenuAutoTmbPreview.Shortcut = System.Windows.Forms.Shortcut.CtrlF5
        Me.MenuAutoTmbPreview.Text = "&Auto update continuous moving bed preview"
        '
        'MenuUpdateTmbPreview
        '
        Me.MenuUpdateTmbPreview.Index = 4
        Me.MenuUpdateTmbPreview.Text = "&Show && update continuous moving bed preview"
        '
        'MenuWindow
        '
        Me.MenuWindow.Index = 2
        Me.MenuWindow.MdiList = True
        Me.MenuWindow.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuCascade, Me.MenuTileHor, Me.MenuTileVer})
        Me.MenuWindow.Text = "&Window"
        '
        'MenuCascade
        '
        Me.MenuCascade.Index = 0
        Me.MenuCascade.Text = "&Cascade windows"
        '
        'MenuTileHor
        '
        Me.MenuTileHor.Index = 1
        Me.MenuTileHor.Text = "Tile windows &horizontally"
        '
        'MenuTileVer
        '
        Me.MenuTileVer.Index = 2
        Me.MenuTileVer.Text = "Tile windows &vertically"
        '
        'MenuHelp
        '
        Me.MenuHelp.Index = 3
        Me.MenuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuHelpContents, Me.MenuAbout})
        Me.MenuHelp.Text = "&Help"
        '
        'MenuHelpContents
        '
        Me.MenuHelpContents.Index = 0
        Me.MenuHelpContents.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.MenuHelpContents.Text = "&Contents..."
        '
        'MenuAbout
        '
        Me.MenuAbout.Index = 1
        Me.MenuAbout.Text = "&About..."
        '
        'SaveFileDialog
        '
        Me.SaveFileDialog.FileName = "doc1"
        '
        'Jalnovia
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(632, 353)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Menu = Me.MainMenu1
        Me.Name = "Jalnovia"
        Me.Text = "Jalnovia"

    End Sub

End Class

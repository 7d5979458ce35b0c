' Runs as the main window that hosts setup windows, TMB result windows, SMB result windows and
' table windows, and routes menu commands to whichever one is active. Setups are created blank or
' loaded from files given on the command line or chosen through the menu, and result windows are
' started from the setup they were called from. CheckWindow reads the active child by its Name and
' CalledFrom chain and enables or disables the menus to match. CanSaveResults is set once at load
' and decides whether result windows may be saved, and help texts gathered from each child type
' are cached for the About box.
Partial Public Class Jalnovia

    ''' <summary>
    ''' Shown in the About box after the form name.
    ''' </summary>
    Private Const Ver = "1.09"
    ''' <summary>
    ''' Help text of each child type, cached after first use so the About box builds a form only
    ''' when its text is still empty.
    ''' </summary>
    Private SmbSetupHelp As String
    Private SmbResHelp As String
    Private TmbResHelp As String
    ''' <summary>
    ''' Set only in Jalnovia_Load; it gates Save and Save As for SMB and TMB result windows, not for
    ''' setups.
    ''' </summary>
    Private CanSaveResults As Boolean
    ''' <summary>
    ''' Built in Jalnovia_Load as manual\Jalnovia.htm beside the executable.
    ''' </summary>
    Private HelpFilePath As String

    ''' <summary>
    ''' Each command-line argument is opened as a setup file during construction, before Load has
    ''' set CanSaveResults and HelpFilePath; with no arguments no child window opens.
    ''' </summary>
    Public Sub New(ByVal CmdArg() As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Dim i As Integer
        For i = 0 To CmdArg.GetUpperBound(0)
            OpenConfig(CmdArg(i))
        Next
    End Sub

    Private Sub Jalnovia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        Dim s As String
        ' The configuration file and the manual are both found relative to the folder of the
        ' running executable.
        s = System.Reflection.Assembly.GetExecutingAssembly().Location
        Dim p As String
        p = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(s), "Jalnovia.cfg")
        ' The licence check reads Jalnovia.cfg beside the executable. Its result alone decides whether
        ' result windows can enable Save and Save As.
        If ComSub.Authorized(p, "Jalnovia by Jun Sample") Then
            CanSaveResults = True
        Else
            CanSaveResults = False
        End If
        HelpFilePath = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(s), "manual")
        HelpFilePath = System.IO.Path.Combine(HelpFilePath, "Jalnovia.htm")
    End Sub

    ''' <summary>
    ''' Closes each child in turn; a child that is still not disposed after Close stopped its own
    ''' closing, so the whole application stays open and the remaining children are left untouched.
    ''' </summary>
    Private Sub Jalnovia_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim f As System.Windows.Forms.Form
        For Each f In Me.MdiChildren
            f.Close()
            If Not f.IsDisposed Then
                e.Cancel = True
                Exit Sub
            End If
        Next f
    End Sub

    Private Sub MenuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuNew.Click
        ' Declared as Object so the setup's properties are reached late-bound, as in the rest of
        ' this class.
        Dim s As Object = New SmbSetup
        SmbSetupHelp = s.Help
        s.MdiParent = Me
        s.SupportedIsotherms = "Henry|Langmuir(indep.)"
        s.SolidPhaseVariable = "Cs"
        s.MaxNumComponents = 4
        s.NumComponents = 3
        s.Text = NewFormTitle("Untitled")
        s.NewData()
        s.Show()
        ' A new setup starts unmodified, so Save stays disabled until CheckWindow sees changes.
        SmbSetupActive(False)
    End Sub

    Private Sub MenuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuOpen.Click
        OpenConfig("")
    End Sub

    ''' <summary>
    ''' An empty path comes from the Open menu; the setup is kept hidden while LoadData runs, so a
    ''' failed or cancelled load never appears and its form is closed and disposed instead.
    ''' </summary>
    Private Function OpenConfig(ByVal PathName As String)
        Dim s As New SmbSetup
        SmbSetupHelp = s.Help
        s.MdiParent = Me
        s.MaxNumComponents = 4
        s.DirName = ""
        s.FileName = PathName
        s.Hide()
        Dim ErrMsg As String
        ErrMsg = s.LoadData
        If ErrMsg <> "" Then
            ' A cancelled file dialog is not an error, so it is swallowed without a message box.
            If ErrMsg <> "Open file dialog canceled." Then
                MsgBox(ErrMsg, MsgBoxStyle.OKOnly)
            End If
            s.Close()
            s.Dispose()
        Else
            s.Show()
            SmbSetupActive(False)
        End If
    End Function

    ''' <summary>
    ''' If the active child's Name matches no case, ErrMsg stays Nothing, which compares equal to an
    ''' empty string, so no message is shown.
    ''' </summary>
    Private Sub MenuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSave.Click
        Dim c As Object = Me.ActiveMdiChild
        Dim ErrMsg As String
        If Not c Is Nothing Then
            ' A preview stands for the setup that opened it, as in CheckWindow; its results are
            ' not saved.
            If c.Name = "TmbRes" AndAlso c.NeedNotice Then c = c.CalledFrom
            Select Case c.Name
                Case "SmbSetup"
                    ' A setup with no file name yet has nowhere to save, so Save behaves like Save
                    ' As.
                    If c.FileName = "" Then
                        ErrMsg = c.SaveDataAs
                    Else
                        ErrMsg = c.SaveData
                    End If
                Case "SmbRes"
                    ErrMsg = c.SaveResults
                Case "TmbRes"
                    ErrMsg = c.SaveResults
                ' A table window has no data of its own and saves through the result window that
                ' opened it.
                Case "SmbTab"
                    ErrMsg = c.CalledFrom.SaveResults
            End Select
            If ErrMsg <> "" Then
                MsgBox(ErrMsg, MsgBoxStyle.OKOnly)
            End If
        End If
    End Sub

    Private Sub MenuSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSaveAs.Click
        Dim c As Object = Me.ActiveMdiChild
        Dim ErrMsg As String
        If Not c Is Nothing Then
            ' As in Save, a preview stands for its setup.
            If c.Name = "TmbRes" AndAlso c.NeedNotice Then c = c.CalledFrom
            Select Case c.Name
                Case "SmbSetup"
                    ErrMsg = c.SaveDataAs
                Case "SmbRes"
                    ErrMsg = c.SaveResultsAs
                Case "TmbRes"
                    ErrMsg = c.SaveResultsAs
                Case "SmbTab"
                    ErrMsg = c.CalledFrom.SaveResultsAs
            End Select
            If ErrMsg <> "" Then
                MsgBox(ErrMsg, MsgBoxStyle.OKOnly)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike closing the main window, this stops at the first child that refuses to close and
    ''' otherwise ends the program with the End statement.
    ''' </summary>
    Private Sub MenuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuExit.Click
        Dim f As Object
        For Each f In Me.MdiChildren
            f.Close()
            If Not f.IsDisposed Then
                Exit Sub
            End If
        Next f
        End
    End Sub

    ''' <summary>
    ''' Toggles automatic TMB preview on the setup behind the active window; a TMB window that is
    ''' not a preview does nothing, and SMB result or table windows fall through without effect.
    ''' </summary>
    Private Sub MenuAutoTmbPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAutoTmbPreview.Click
        Dim c As Object = Me.ActiveMdiChild
        If c.Name = "TmbRes" Then
            If c.NeedNotice Then
                c = c.CalledFrom
            Else
                Exit Sub
            End If
        End If
        If c.Name = "SmbSetup" Then
            Dim s As SmbSetup
            s = CType(c, SmbSetup)
            If s.AutoCalc.Checked Then
                s.AutoCalc.Checked = False
            Else
                s.AutoCalc.Checked = True
            End If
        End If
    End Sub

    Private Sub MenuUpdateTmbPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuUpdateTmbPreview.Click
        ActiveSetup().ShowTmbPreview()
    End Sub

    Private Sub MenuTMB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTMB.Click
        TmbRunSetup()
    End Sub

    Private Sub MenuSMB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSMB.Click
        SmbRunSetup()
    End Sub

    ''' <summary>
    ''' The setup a run starts from: the active child, or the setup that a result window, or the
    ''' result window of a table window, was called from.
    ''' </summary>
    Private Function ActiveSetup() As SmbSetup
        Dim c As Object = Me.ActiveMdiChild
        ' A table window is first resolved to its result window, whose CalledFrom then yields the
        ' setup below.
        If c.Name = "SmbTab" Then c = c.CalledFrom
        If c.Name = "SmbSetup" Then
            Return CType(c, SmbSetup)
        End If
        Return CType(c.CalledFrom, SmbSetup)
    End Function

    Public Sub TmbRunSetup()
        Dim s As SmbSetup = ActiveSetup()
        ' The new TMB window is linked back to its setup through CalledFrom, which Save,
        ' CheckWindow and the preview toggle follow.
        Dim t As New TmbRes
        t.MdiParent = Me
        t.CalledFrom = s
        t.Text = NewFormTitle(s.Text & " - TMB")
        ' Shown first: TmbRes_Load clears the profile that Calculate makes.
        t.Show()
        ' The setup receives the window it will fill, after the window has been shown.
        s.SetTmbRes(t)
    End Sub

    ''' <summary>
    ''' Copies every setup value the SMB run needs into a new result window, so later edits to the
    ''' setup do not change a run already started.
    ''' </summary>
    Public Sub SmbRunSetup()
        Dim s As SmbSetup = ActiveSetup()
        Dim r As New SmbRes
        Dim z, k As Integer
        With r
            .MdiParent = Me
            .CalledFrom = s
            ' For an untitled setup DirName is empty, so the combined path is just the file name.
            .DataFile = System.IO.Path.Combine(s.DirName, s.FileName)
            .NumComponent = s.NumComponents
            ' Component arrays are indexed from 1 up to the number of components, and zone arrays
            ' from 1 to 4.
            For k = 1 To s.NumComponents
                .ComponentName(k) = s.ComponentName(k)
                .Isotherm(k) = s.Isotherm(k)
                .IsothermParameter1(k) = s.IsothermParameter1(k)
                .IsothermParameter2(k) = s.IsothermParameter2(k)
                .Kfav(k) = s.Kfav(k)
                .ConcFeed(k) = s.ConcFeed(k)
                .ConcDesorbent(k) = s.ConcDesorbent(k)
                .ConcPrecharge(k) = s.ConcPrecharge(k)
            Next
            .AdsorbentName = s.AdsorbentName
            .DesorbentName = s.DesorbentName
            .ColDiameter = s.ColDiameter
            .ColLength = s.ColLength
            .BedPorosity = s.BedPorosity
            .FluidRecycle = s.FluidRecycle
            For z = 1 To 4
                .ColsInZone(z) = s.ColsInZone(z)
                .FlowRate(z) = s.FlowRate(z)
            Next
            .ShiftInterval = s.ShiftInterval
            ' SetTmax is called only after all the copied values are in place on the result
            ' window.
            .SetTmax()
            .Text = NewFormTitle(s.Text & " - SMB")
            .Show()
        End With
    End Sub

    Private Sub MenuCascade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCascade.Click
        LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub MenuTileHor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTileHor.Click
        LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub MenuTileVer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTileVer.Click
        LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub MenuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuClose.Click
        Dim c As Object = Me.ActiveMdiChild
        c.Close()
        ' Runs after the close so the menus reflect the child that becomes active, or the lack of
        ' any.
        CheckWindow()
    End Sub

    Private Sub Jalnovia_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Repainting the main window is one of the points where menu states are brought back in
        ' step with the active child.
        CheckWindow()
    End Sub

    Private Sub MenuSimulation_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSimulation.Popup
        ' When the menu is disabled there may be no active child, and ActiveSetup would then have
        ' nothing to read.
        If Not MenuSimulation.Enabled Then Exit Sub
        MenuAutoTmbPreview.Checked = ActiveSetup().AutoCalc.Checked
    End Sub

    Private Sub Menu_Update(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFile.Popup, MyBase.GotFocus
        CheckWindow()
    End Sub

    ''' <summary>
    ''' Chooses the menu state from the active child: a setup passes its own modified flag, a TMB
    ''' preview passes its setup's flag, and an SMB or table window passes the result window's
    ''' ResultsChanged value.
    ''' </summary>
    Private Sub CheckWindow()
        Dim c As Object = Me.ActiveMdiChild
        If c Is Nothing Then
            NoWindowsAvailable()
        Else
            Select Case c.Name
                Case "SmbSetup"
                    SmbSetupActive(c.CheckModified)
                Case "TmbRes"
                    If c.NeedNotice Then
                        SmbSetupActive(c.CalledFrom.CheckModified)
                    Else
                        TmbResActive()
                    End If
                Case "SmbRes"
                    SmbResActive(c.ResultsChanged)
                Case "SmbTab"
                    SmbResActive(c.CalledFrom.ResultsChanged)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Save follows the modified flag, while Save As and every other menu stay available.
    ''' </summary>
    Private Sub SmbSetupActive(ByVal Modified As Boolean)
        MenuSimulation.Enabled = True
        MenuAutoTmbPreview.Enabled = True
        MenuUpdateTmbPreview.Enabled = True
        MenuWindow.Enabled = True
        MenuSave.Enabled = Modified
        MenuSaveAs.Enabled = True
        MenuClose.Enabled = True
    End Sub

    ''' <summary>
    ''' Modified is a three-way value: above zero enables Save and Save As, zero enables only Save
    ''' As, and below zero disables both; for example 0 leaves Save off and Save As on, and without
    ''' CanSaveResults both are always off.
    ''' </summary>
    Private Sub SmbResActive(ByVal Modified As Integer)
        MenuSimulation.Enabled = True
        MenuAutoTmbPreview.Enabled = False
        MenuUpdateTmbPreview.Enabled = False
        MenuWindow.Enabled = True
        If CanSaveResults Then
            MenuSave.Enabled = (Modified > 0)
            MenuSaveAs.Enabled = (Modified >= 0)
        Else
            MenuSave.Enabled = False
            MenuSaveAs.Enabled = False
        End If
        MenuClose.Enabled = True
    End Sub

    ''' <summary>
    ''' A TMB result window can always be saved when saving results is allowed, since no changed
    ''' flag is read for it.
    ''' </summary>
    Private Sub TmbResActive()
        MenuSimulation.Enabled = True
        MenuAutoTmbPreview.Enabled = False
        MenuUpdateTmbPreview.Enabled = False
        MenuWindow.Enabled = True
        If CanSaveResults Then
            MenuSave.Enabled = True
            MenuSaveAs.Enabled = True
        Else
            MenuSave.Enabled = False
            MenuSaveAs.Enabled = False
        End If
        MenuClose.Enabled = True
    End Sub

    ''' <summary>
    ''' The preview items are not changed here; disabling their Simulation menu is enough to hide
    ''' them.
    ''' </summary>
    Private Sub NoWindowsAvailable()
        MenuSimulation.Enabled = False
        MenuWindow.Enabled = False
        MenuSave.Enabled = False
        MenuSaveAs.Enabled = False
        MenuClose.Enabled = False
    End Sub

    ''' <summary>
    ''' Returns the requested title when no child uses it, otherwise tries numbered variants built
    ''' from loop counters 1 to 999 and returns the first free one; if all are taken, the plain
    ''' title is returned even though it is a duplicate.
    ''' </summary>
    Private Function NewFormTitle(ByVal NewTitle As String)
        Dim SearchTitle As String
        SearchTitle = NewTitle
        Dim f As Object
        Dim i As Integer
        For i = 1 To 1000
            ' Reset on each attempt so one clash does not carry over to the next candidate title.
            Dim TitleFree As Boolean = True
            For Each f In Me.MdiChildren
                If SearchTitle = f.text Then
                    TitleFree = False
                    Exit For
                End If
            Next f
            If TitleFree = True Then
                NewFormTitle = SearchTitle
                Exit Function
            End If
            SearchTitle = NewTitle & " (" & Format("0", CStr(i)) & ")"
        Next i
        NewFormTitle = NewTitle
    End Function

    ''' <summary>
    ''' Help texts not cached yet are read by creating a throwaway form of that type and closing it,
    ''' so SmbRes and TmbRes forms are built only the first time the About box is shown.
    ''' </summary>
    Private Sub MenuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAbout.Click
        Dim s As String
        s = Me.Name & ControlChars.NewLine _
        & "(Jalnovia " & Ver & ")" & ControlChars.NewLine _
        & "(C) 2005 Jun Sample" & ControlChars.NewLine _
        & ControlChars.NewLine
        Dim c As Object
        If SmbSetupHelp = "" Then
            c = New SmbSetup
            SmbSetupHelp = c.Help
            c.close()
        End If
        s = s & SmbSetupHelp & ControlChars.NewLine
        If SmbResHelp = "" Then
            c = New SmbRes
            SmbResHelp = c.Help
            c.close()
        End If
        s = s & SmbResHelp & ControlChars.NewLine
        If TmbResHelp = "" Then
            c = New TmbRes
            TmbResHelp = c.Help
            c.close()
        End If
        s = s & TmbResHelp & ControlChars.NewLine
        MsgBox(s)
    End Sub

    Private Sub MenuHelpContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHelpContents.Click
        ' The path comes from Jalnovia_Load, so this relies on the main window having finished
        ' loading.
        System.Windows.Forms.Help.ShowHelp(Me, HelpFilePath)
    End Sub
End Class

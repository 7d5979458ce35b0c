Imports System.IO

Public Class SetupTests

    ''' <summary>
    ''' A new setup as File > New makes it, an MDI child of the main window.
    ''' </summary>
    Friend Shared Function NewSetup(main As Jalnovia) As SmbSetup
        main.Show()
        main.MenuNew.PerformClick()
        Return CType(main.ActiveMdiChild, SmbSetup)
    End Function

    ''' <summary>
    ''' Round trip: a setup edited through its controls is saved, read back into a second setup, and
    ''' then checked for a canceled Save As and for a file with a wrong header.
    ''' </summary>
    <Fact>
    Public Sub SavedSetupLoadsBackAndWrongHeaderIsRefused()
        Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        Using main As New Jalnovia(New String() {})
            Dim s As SmbSetup = NewSetup(main)
            s.NumComp.Value = 3
            s.CompNameC.Text = "Xylose"
            s.Para1B.Text = "0.75"
            s.Diam.Text = "3.5"
            s.Recycle.Checked = True
            s.nII.Value = 3
            s.MemoBox.Text = "first run"
            s.DirName = dir
            s.FileName = "a.dat"
            Assert.Equal("", s.SaveData())

            ' The second setup gets the same parent, component limit, folder and file name before
            ' loading, so LoadData reads the file just written.
            Dim t As New SmbSetup
            t.MdiParent = main
            t.MaxNumComponents = 4
            t.DirName = dir
            t.FileName = "a.dat"
            Assert.Equal("", t.LoadData())
            Assert.Equal(3, t.NumComponents)
            Assert.Equal("Xylose", t.ComponentName(3))
            Assert.Equal(0.75, t.IsothermParameter1(2))
            ' The diameter typed as 3.5 comes back as 0.035, a factor of 0.01 between the box and
            ' the stored value.
            Assert.Equal(0.035D, t.ColDiameter)
            Assert.True(t.FluidRecycle)
            Assert.Equal(3, t.ColsInZoneII)
            ' Flow rates and shift interval were left at their defaults, so they are compared with
            ' the saving setup rather than with fixed numbers.
            Assert.Equal(s.FlowRate(1), t.FlowRate(1))
            Assert.Equal(s.ShiftInterval, t.ShiftInterval)
            Assert.StartsWith("first run", t.MemoText)
            ' A name wider than the path bar is shown whole once no folder is left to trim.
            Dim longName As String = StrDup(150, "a") & ".dat"
            t.FileName = longName
            Assert.EndsWith(longName, t.DataPath.Text)

            ' File > Save As canceled in its dialog saves nothing and keeps the setup's place.
            Dim canceler As New Timer With {.Interval = 100}
            AddHandler canceler.Tick,
                Sub()
                    For Each f As Form In Application.OpenForms
                        Dim cancel As Button = f.Controls.OfType(Of Button)().FirstOrDefault(Function(c) c.Text = "Cancel")
                        If Not cancel Is Nothing Then cancel.PerformClick() : Exit For
                    Next
                End Sub
            canceler.Start()
            s.Activate()
            main.MenuSaveAs.PerformClick()
            ' Disposed once the click returns, so the timer cannot cancel a later dialog.
            canceler.Dispose()
            Assert.Equal(dir, s.DirName)
            Assert.False(File.Exists("a.dat"))

            ' An empty string from SaveData and LoadData means success; a bad header comes back as
            ' this message instead of an exception.
            File.WriteAllText(Path.Combine(dir, "b.dat"), "Some other file" & vbCrLf & "NumComponents = 2" & vbCrLf)
            t.FileName = "b.dat"
            Assert.Equal("Illegal data format.", t.LoadData())
        End Using
        Directory.Delete(dir, True)
    End Sub

End Class

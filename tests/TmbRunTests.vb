Public Class TmbRunTests

    ''' <summary>
    ''' Simulation > Kfav - Continuous moving bed model on a new setup with fluid recycle: the
    ''' closed-form model conserves mass, and the more strongly held component leaves with the
    ''' extract. A second run after a flow rate change, with desorbent carrying some A, gives other
    ''' results and still conserves mass.
    ''' </summary>
    <Fact>
    Public Sub TmbRunFromSetupConservesMassAndSeparates()
        Using main As New Jalnovia(New String() {})
            Dim s As SmbSetup = SetupTests.NewSetup(main)
            s.Recycle.Checked = True
            Assert.True(s.IsothermParameter1(1) > s.IsothermParameter1(2))
            main.MenuTMB.PerformClick()
            Dim t As TmbRes = CType(main.ActiveMdiChild, TmbRes)
            Assert.Same(s, t.CalledFrom)
            Assert.InRange(Val(t.YEA.Text) + Val(t.YRA.Text), 99.0, 101.0)
            Assert.InRange(Val(t.YEB.Text) + Val(t.YRB.Text), 99.0, 101.0)
            Assert.True(Val(t.YEA.Text) > 50, "strong component to the extract: " & t.YEA.Text)
            Assert.True(Val(t.YRB.Text) > 50, "weak component to the raffinate: " & t.YRB.Text)

            Dim before As String = t.YEA.Text & t.YRB.Text
            s.Activate()
            s.TabControl.SelectedTab = s.SmbPage
            s.FluidII.Value += 1
            s.ConcDA.Text = "0.5"
            SetupEditTests.RunHandler(s, "Var_Leave", s.ConcDA)
            main.MenuTMB.PerformClick()
            Dim t2 As TmbRes = CType(main.ActiveMdiChild, TmbRes)
            Assert.NotSame(t, t2)
            Assert.NotEqual(before, t2.YEA.Text & t2.YRB.Text)
            Assert.InRange(Val(t2.YEA.Text) + Val(t2.YRA.Text), 99.0, 101.0)
        End Using
    End Sub

    ''' <summary>
    ''' Simulation > Show & update opens a preview of the active setup. With Auto update off an edit
    ''' marks it " * Not updated *", and Show & update recalculates it and clears the mark. Once the
    ''' preview is closed, an edit is still taken and Show & update opens a new one. With Auto update
    ''' on, an external flow edit shows at once the yields that Show & update gives. Saving while the
    ''' preview is active saves the setup.
    ''' </summary>
    <Fact>
    Public Sub PreviewFollowsTheSetupAndReopensAfterClose()
        Using main As New Jalnovia(New String() {})
            Dim s As SmbSetup = SetupTests.NewSetup(main)
            main.MenuUpdateTmbPreview.PerformClick()
            Dim p As TmbRes = CType(main.ActiveMdiChild, TmbRes)
            Assert.Same(s, p.CalledFrom)
            Assert.InRange(Val(p.YEA.Text) + Val(p.YRA.Text), 99.0, 101.0)
            Dim before As String = p.YEA.Text & p.YRB.Text

            s.Activate()
            s.TabControl.SelectedTab = s.SmbPage
            s.FluidII.Value += 1
            Assert.EndsWith(" * Not updated *", p.Text)
            Assert.Equal(before, p.YEA.Text & p.YRB.Text)
            main.MenuUpdateTmbPreview.PerformClick()
            Assert.False(p.Text.EndsWith("*"), p.Text)
            Assert.NotEqual(before, p.YEA.Text & p.YRB.Text)

            p.Close()
            s.Activate()
            s.FluidII.Value += 1
            Assert.True(s.DataChanged)
            main.MenuUpdateTmbPreview.PerformClick()
            Dim p2 As TmbRes = CType(main.ActiveMdiChild, TmbRes)
            Assert.NotSame(p, p2)
            Assert.Same(s, p2.CalledFrom)

            s.Activate()
            s.AutoCalc.Checked = True
            before = p2.YEA.Text & p2.YRA.Text
            s.QD.Value += 10
            Dim shown As String = p2.YEA.Text & p2.YRA.Text
            Assert.NotEqual(before, shown)
            main.MenuUpdateTmbPreview.PerformClick()
            Assert.Equal(p2.YEA.Text & p2.YRA.Text, shown)

            ' File > Save on the active preview saves the setup it stands for.
            Dim dir As String = IO.Path.GetTempPath()
            s.DirName = dir
            s.FileName = IO.Path.GetRandomFileName() & ".dat"
            p2.Activate()
            main.Refresh()
            main.MenuSave.PerformClick()
            Assert.False(s.DataChanged)
            Assert.True(IO.File.Exists(IO.Path.Combine(dir, s.FileName)))
            IO.File.Delete(IO.Path.Combine(dir, s.FileName))
        End Using
    End Sub

End Class

Public Class TmbRunTests

    ''' <summary>
    ''' Simulation > Kfav - Continuous moving bed model on a new setup with fluid recycle: the
    ''' closed-form model conserves mass, and the more strongly held component leaves with the
    ''' extract. A second run after a flow rate change gives other results.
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
            main.MenuTMB.PerformClick()
            Dim t2 As TmbRes = CType(main.ActiveMdiChild, TmbRes)
            Assert.NotSame(t, t2)
            Assert.NotEqual(before, t2.YEA.Text & t2.YRB.Text)
        End Using
    End Sub

End Class

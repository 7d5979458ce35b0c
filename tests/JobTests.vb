Imports System.IO
Imports System.Reflection

Public Class JobTests

    ''' <summary>
    ''' Answers every message box shown while it is in use by clicking the button with the text
    ''' Reply (or closing a box that has none), and keeps each box's message. Mono's MessageBoxForm
    ''' draws its message rather than holding it in a control, so the text is read from its
    ''' msgbox_text field.
    ''' </summary>
    Private NotInheritable Class Boxes
        Implements IDisposable
        Public ReadOnly Texts As New List(Of String)
        Private ReadOnly Answerer As New Timer With {.Interval = 100}
        Private Answered As Form

        Sub New(Reply As String)
            AddHandler Answerer.Tick,
                Sub()
                    For Each f As Form In Application.OpenForms
                        If f.GetType().Name = "MessageBoxForm" AndAlso Not f Is Answered Then
                            Answered = f
                            Texts.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)))
                            Dim answer As Button = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text = Reply)
                            If answer Is Nothing Then f.Close() Else answer.PerformClick()
                            Exit For
                        End If
                    Next
                End Sub
            Answerer.Start()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Answerer.Dispose()
        End Sub
    End Class

    ''' <summary>
    ''' Files named on the command line open before the window shows: a saved setup becomes an MDI
    ''' child with its components, and a file with a wrong first line is answered with "Illegal data
    ''' format." and opens nothing.
    ''' </summary>
    <Fact>
    Public Sub CommandLineFilesOpenAsSetupsOrAreRefused()
        Dim bad As String = Path.GetTempFileName()
        File.WriteAllText(bad, "Some other file" & vbCrLf & "NumComponents = 2" & vbCrLf)
        Using boxes As New Boxes("OK"), main As Jalnovia = SetupEditTests.OpenSetup(bad)
            Assert.Equal(New String() {"Illegal data format."}, boxes.Texts)
            Dim t As SmbSetup = Assert.IsType(Of SmbSetup)(Assert.Single(main.MdiChildren))
            Assert.True(t.Visible)
            Assert.Equal(2, t.NumComponents)
            Assert.Equal(0.9, t.IsothermParameter1(1))
            Assert.True(t.FluidRecycle)
        End Using
        File.Delete(bad)
    End Sub

    ''' <summary>
    ''' Without Jalnovia.cfg beside the program, Save and Save As stay disabled while an SMB (after
    ''' a Coarse run) or TMB result window is active. Called directly, SaveResults of both windows
    ''' writes the parameters and profiles, and for SMB the extract and raffinate histories.
    ''' </summary>
    <Fact>
    Public Sub ResultsSaveOnlyBehindTheLicenceCheck()
        Dim cfg As String = Path.Combine(Path.GetDirectoryName(GetType(Jalnovia).Assembly.Location), "Jalnovia.cfg")
        Assert.False(File.Exists(cfg))
        Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        Using boxes As New Boxes("OK"), main As New Jalnovia(New String() {})
            Dim s As SmbSetup = SetupTests.NewSetup(main)
            Assert.True(main.MenuSaveAs.Enabled)
            main.MenuSMB.PerformClick()
            Dim r As SmbRes = CType(main.ActiveMdiChild, SmbRes)
            r.Quality.SelectedIndex = 0
            Assert.StartsWith("Coarse", r.Quality.Text)
            r.StartCalc()
            r.Activate()
            main.Refresh()
            Assert.Equal(1, r.ResultsChanged)
            Assert.False(main.MenuSave.Enabled)
            Assert.False(main.MenuSaveAs.Enabled)
            r.DirName = dir
            r.FileName = "smb.txt"
            Assert.Equal("", r.SaveResults())
            Dim text As String = File.ReadAllText(Path.Combine(dir, "smb.txt"))
            ' The default setup has 2 columns of 1 m in each zone, run for 10 cycles of 8 shifts.
            Dim tmax As Double = r.ShiftInterval * 8 * 10
            Assert.Contains("Flow rate in zone I =" & vbTab & CDbl(s.FlowRateI) & vbTab & "m3/s", text)
            Dim last As Integer = text.IndexOf("Time =" & vbTab & tmax & vbTab & "s")
            Dim ext As Integer = text.IndexOf("Extract concentration change over time")
            Dim raf As Integer = text.IndexOf("Raffinate concentration change over time")
            Assert.True(last > 0 AndAlso ext > last AndAlso raf > ext)
            Assert.Contains(vbTab & vbTab & vbTab & "8" & vbTab, text.Substring(last, ext - last))
            Assert.Contains(vbLf & tmax & vbTab, text.Substring(ext, raf - ext))
            Assert.Contains(vbLf & tmax & vbTab, text.Substring(raf))

            s.Activate()
            main.Refresh()
            Assert.True(main.MenuSaveAs.Enabled)
            main.MenuTMB.PerformClick()
            Dim t As TmbRes = CType(main.ActiveMdiChild, TmbRes)
            main.Refresh()
            Assert.False(main.MenuSave.Enabled)
            Assert.False(main.MenuSaveAs.Enabled)
            t.DirName = dir
            t.FileName = "tmb.txt"
            Assert.Equal("", t.SaveResults())
            text = File.ReadAllText(Path.Combine(dir, "tmb.txt"))
            Assert.Contains("Interstitial fluid velocity in zone I =", text)
            Assert.Contains("Concentration profiles", text)
            Assert.Contains(vbLf & "8" & vbTab, text)
            Assert.Equal({"Completed."}, boxes.Texts)
        End Using
        Directory.Delete(dir, True)
    End Sub

    ''' <summary>
    ''' While an SMB run shows its table window, the Simulation menu opened from that table follows
    ''' the setup behind the run, and Simulation > Kfav - Continuous moving bed model runs it.
    ''' </summary>
    <Fact>
    Public Sub SimulationMenuFromTheTableDuringARunUsesItsSetup()
        Using boxes As New Boxes("OK"), main As New Jalnovia(New String() {})
            Dim s As SmbSetup = SetupTests.NewSetup(main)
            main.MenuSMB.PerformClick()
            Dim r As SmbRes = CType(main.ActiveMdiChild, SmbRes)
            r.Quality.SelectedIndex = 0
            Dim failure As Exception = Nothing
            Dim t As TmbRes = Nothing
            Dim during As New Timer With {.Interval = 100}
            AddHandler during.Tick,
                Sub()
                    Dim table As SmbTab = main.MdiChildren.OfType(Of SmbTab)().FirstOrDefault()
                    If table Is Nothing Then Exit Sub
                    during.Stop()
                    Try
                        table.Activate()
                        GetType(MenuItem).GetMethod("OnPopup", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(main.MenuSimulation, {EventArgs.Empty})
                        main.MenuTMB.PerformClick()
                        t = CType(main.ActiveMdiChild, TmbRes)
                    Catch ex As Exception
                        failure = ex
                    End Try
                End Sub
            during.Start()
            r.StartCalc()
            during.Dispose()
            Assert.Null(failure)
            Assert.Same(s, t.CalledFrom)
            Assert.Equal({"Completed."}, boxes.Texts)
        End Using
    End Sub

    ''' <summary>
    ''' File > Close on an unchanged setup closes it without asking. On a changed setup File > Close
    ''' and File > Exit ask "Save change?", and answering Cancel keeps the setup and the program open.
    ''' </summary>
    <Fact>
    Public Sub ChangedSetupAsksBeforeClosing()
        Using main As New Jalnovia(New String() {})
            Dim changed As SmbSetup = SetupTests.NewSetup(main)
            changed.MemoBox.Text = "changed"
            Dim plain As SmbSetup = SetupTests.NewSetup(main)
            Using boxes As New Boxes("Cancel")
                main.MenuClose.PerformClick()
                Assert.True(plain.IsDisposed)
                Assert.Empty(boxes.Texts)
                Assert.Same(changed, main.ActiveMdiChild)
                main.MenuClose.PerformClick()
                Assert.Equal({"Save change?"}, boxes.Texts)
                Assert.False(changed.IsDisposed)
                ' Once every child has closed, Exit ends the process with End; should it do so
                ' here, the run must not end quietly with exit code 0.
                Dim ended As EventHandler = Sub() Environment.FailFast("File > Exit ended the process.")
                AddHandler AppDomain.CurrentDomain.ProcessExit, ended
                main.MenuExit.PerformClick()
                RemoveHandler AppDomain.CurrentDomain.ProcessExit, ended
                Assert.Equal({"Save change?", "Save change?"}, boxes.Texts)
                Assert.False(changed.IsDisposed)
                Assert.True(main.Visible)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Help > About shows the program's version line and the help text of the setup, SMB and TMB
    ''' windows.
    ''' </summary>
    <Fact>
    Public Sub AboutShowsVersionAndWindowHelp()
        Using boxes As New Boxes("OK"), main As New Jalnovia(New String() {}),
              s As New SmbSetup, r As New SmbRes, t As New TmbRes
            main.MenuAbout.PerformClick()
            Dim text As String = Assert.Single(boxes.Texts)
            Assert.Contains("(Jalnovia 1.09)", text)
            Assert.Contains(s.Help, text)
            Assert.Contains(r.Help, text)
            Assert.Contains(t.Help, text)
        End Using
    End Sub

End Class

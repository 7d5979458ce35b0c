' Validates numeric input for the setup form, tracks unsaved changes and drives a TMB result
' preview window. Accepted edits call DataModified, which prefixes the path label with "* " and
' either recalculates the preview when AutoCalc is checked or marks it stale. The preview is a
' TmbRes child created on demand by NewTmbPreview and refilled through SetTmbRes on each update,
' so TmbPreview must exist and be undisposed before UpdateTmbPreview runs. Simulation hands off to
' the parent form's SMB or TMB run setup according to InSmbPage.
Partial Public Class SmbSetup
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

#Region " Private Subroutines/Functions "

    ''' <summary>
    ''' Accepts NewText only when it is numeric, strictly between 0 and 1, and differs from var; it
    ''' then stores it in var, marks the data modified and returns it. Otherwise obj's text reverts
    ''' to var and 0 is returned. Example: with var 0.5, "0.25" returns 0.25, while "1" or "0.5"
    ''' restores "0.5" and returns 0.
    ''' </summary>
    Private Function SetPositiveLessThanUnityValue(ByRef var As Decimal, ByVal obj As Object, ByVal NewText As String) As Decimal
        If IsNumeric(NewText) Then
            Dim newval As Decimal = CDec(Val(NewText))
            If (newval > 0 And newval < 1) AndAlso var <> newval Then
                var = CDec(Val(NewText))
                obj.Text = var
                DataModified(True)
                Return var
            End If
        End If
        obj.Text = var
        Return 0D
    End Function

    ''' <summary>
    ''' Returns 1 above Maximum, -1 below Minimum and 0 once Value is set. Out-of-range values clamp
    ''' Value only when mode is 1; otherwise Value is left unchanged. A control with an empty name
    ''' is neither checked nor set, and 0 is returned. Example: range 0–10, val 12, mode 1 gives
    ''' Value 10 and returns 1.
    ''' </summary>
    Private Function SetValidValue(ByVal obj As Object, ByVal val As Decimal, ByVal mode As Integer) As Integer
        ' Check and set a valid val to NumericUpDown obj
        ' if mode = 1, force set
        If obj.name <> "" Then
            If val > obj.maximum Then
                Dim X As String = VarName(obj.Name)
                Dim Mesg As String = CStr(val) & " is too large" & vbCrLf & _
                    X & " has to be " & obj.Minimum & " -- " & obj.Maximum
                If mode = 1 Then
                    obj.Value = obj.Maximum
                    Mesg &= vbCrLf & X & " is set to " & obj.Value
                End If
                ' The message is suppressed while DoNotHandleEvents is set, but the return code is
                ' still reported.
                If Not DoNotHandleEvents Then MsgBox(Mesg)
                Return 1
            ElseIf val < obj.Minimum Then
                Dim X As String = VarName(obj.Name)
                Dim Mesg As String = CStr(val) & " is too small" & vbCrLf & _
                    X & " has to be " & obj.Minimum & " -- " & obj.Maximum
                If mode = 1 Then
                    obj.Value = obj.Minimum
                    Mesg &= vbCrLf & X & " is set to " & obj.value
                End If
                If Not DoNotHandleEvents Then MsgBox(Mesg)
                Return -1
            Else
                obj.Value = val
                Return 0
            End If
        End If
    End Function

    ''' <summary>
    ''' Turns a control name into the symbol shown to the user, which depends on the page. Mid
    ''' strips the "Fluid" or "Bottom" prefix and keeps the numeral. For example, "FluidIII" becomes
    ''' "QIII" on the SMB page and "vIII" otherwise, and "BottomII" becomes "u0II" or "vII/vS".
    ''' Other names are returned unchanged.
    ''' </summary>
    Private Function VarName(ByVal var As String) As String
        Select Case var
            Case "Solid"
                If InSmbPage Then var = "Ts" Else var = "vS"
            Case "FluidI", "FluidII", "FluidIII", "FluidIV"
                If InSmbPage Then var = "Q" & Mid(var, 6) Else var = "v" & Mid(var, 6)
            Case "BottomI", "BottomII", "BottomIII", "BottomIV"
                If InSmbPage Then var = "u0" & Mid(var, 7) Else var = "v" & Mid(var, 7) & "/vS"
        End Select
        Return var
    End Function

    Private Sub DataModified(ByVal m As Boolean)
        Modified = m
        If Modified Then
            ' The check keeps repeated edits from stacking several "* " prefixes.
            If Mid(DataPath.Text, 1, 1) <> "*" Then
                DataPath.Text = "* " & DataPath.Text
            End If
            If AutoCalc.Checked Then
                UpdateTmbPreview()
            ElseIf Not (TmbPreview Is Nothing) AndAlso Not TmbPreview.IsDisposed Then
                TmbPreview.Newest = False
            End If
        Else
            If Mid(DataPath.Text, 1, 1) = "*" Then
                ' Starting at character 3 removes the two-character "* " prefix added above.
                DataPath.Text = Mid(DataPath.Text, 3)
            End If
        End If
        Refresh()
    End Sub

    Private Sub AutoCalc_CheckedChanged(ByVal sender As System.Object, _
                ByVal e As System.EventArgs) Handles AutoCalc.CheckedChanged
        ' Unchecking closes and disposes the preview, so checking again builds a fresh one through
        ' NewTmbPreview.
        If AutoCalc.Checked Then
            If TmbPreview Is Nothing OrElse TmbPreview.IsDisposed Then
                NewTmbPreview()
            Else
                UpdateTmbPreview()
            End If
        Else
            If Not (TmbPreview Is Nothing) AndAlso Not TmbPreview.IsDisposed Then
                TmbPreview.Close()
                TmbPreview.Dispose()
            End If
        End If
    End Sub

    Private Sub ManCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManCalc.Click
        ShowTmbPreview()
    End Sub

    Public Sub ShowTmbPreview()
        If TmbPreview Is Nothing OrElse TmbPreview.IsDisposed Then
            NewTmbPreview()
        Else
            UpdateTmbPreview()
            ' A manual refresh marks the preview as current again, undoing the stale flag set by
            ' DataModified.
            TmbPreview.Newest = True
        End If
    End Sub

    Private Sub NewTmbPreview()
        TmbPreview = New TmbRes
        With TmbPreview
            .MdiParent = ParentForm
            .NeedNotice = True
            ' Previewed result are not save-able now
            .CalledFrom = Me
            .FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            .MinimizeBox = False : .MaximizeBox = False
            .Text = Me.Text & " TMB Preview"
            .StartPosition = FormStartPosition.Manual
            ' Places the preview just to the right of this form, aligned with its top edge.
            .Location = New Point(Me.Left + Me.Width, Me.Top)
            UpdateTmbPreview()
        End With
    End Sub

    ''' <summary>
    ''' Copies this setup into a TmbRes and calculates it. ColLength is set before the zone
    ''' lengths and FluidRecycle before the last of them, as ZoneLength requires.
    ''' </summary>
    Friend Sub SetTmbRes(ByVal t As TmbRes)
        Dim z, k As Integer
        With t
            .DataFile = System.IO.Path.Combine(DirName, FileName)
            .ColLength = ColLength
            .FluidRecycle = FluidRecycle
            .NumComponents = NumComponents
            For k = 1 To NumComponents
                .ComponentName(k) = ComponentName(k)
                .CF(k) = ConcFeed(k)
                .CD(k) = ConcDesorbent(k)
            Next
            For z = 1 To nZone
                ' Zone length is the column count times the column length, so 2 columns of 10 give
                ' 20.
                .ZoneLength(z) = ColsInZone(z) * ColLength
                .v(z) = TmbFluidVelocity(z)
                For k = 1 To NumComponents
                    .Alpha(z, k) = TmbAlpha(z, k)
                    .Beta(z, k) = TmbBeta(z, k)
                Next
            Next
            .vS = TmbSolidVelocity
            ' Calculate runs only after every input above has been assigned.
            .Calculate()
            .Description = vbCrLf
        End With
    End Sub

    Private Sub UpdateTmbPreview()
        ' Requires TmbPreview to be non-null; callers create it first when it is missing or
        ' disposed.
        TmbPreview.Show()
        SetTmbRes(TmbPreview)
    End Sub

    Private Sub Simulation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Simulation.Click
        ' ParentForm is cast to Jalnovia, so this form must be hosted by that main form.
        Dim MainForm As Jalnovia = ParentForm
        If InSmbPage Then
            MainForm.SmbRunSetup()
        Else
            MainForm.TmbRunSetup()
        End If
    End Sub

#End Region

End Class

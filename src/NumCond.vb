''' <summary>
''' Settings dialog that keeps the division counts, the step sizes and the end time consistent,
''' recomputing the dependent values whenever one of them is edited.
''' </summary>
Public Class NumCond
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        '初期化を InitializeComponent() 呼び出しの後で追加します。

    End Sub

    Private DoNotHandleEvents As Boolean
    Private Nt0 As Integer
    Private Nx0 As Integer
    Private Tmax0 As Decimal
    Private TShift As Decimal

    ''' <summary>
    ''' Set this before Nx, because the spatial step is computed as Length / Nx when Nx is assigned.
    ''' </summary>
    Public Length As Decimal

    Const DispDigits = 5

    '***Property*********************************************************
    'Function:          Set/Read numerical conditions
    '********************************************************************
    Public Property Nx() As Integer
        Get
            Return NxTxt.Text
        End Get
        Set(ByVal Value As Integer)
            ' Values of 1 or less are ignored, so the last accepted count stays in the box and in
            ' Nx0.
            If Value > 1 Then
                Nx0 = Value
                NxTxt.Text = Nx0
                ChangeDivision()
            End If
        End Set
    End Property
    Public Property Nt() As Integer
        Get
            Return NtTxt.Text
        End Get
        Set(ByVal Value As Integer)
            If Value > 0 Then
                Nt0 = Value
                NtTxt.Text = Nt0
                ChangeDivision()
            End If
        End Set
    End Property
    Public Property Tmax() As Decimal
        Get
            Return TmaxTxt.Text
        End Get
        Set(ByVal Value As Decimal)
            ' The Tmax setter keeps the current time step and recomputes Nt, so setting Tmax after
            ' Nt can change Nt.
            If Value > 0 Then
                Tmax0 = Value
                TmaxTxt.Text = Tmax0
                ChangeTmax()
            End If
        End Set
    End Property
    Public Property Ts() As Decimal
        Get
            Return TShift
        End Get
        Set(ByVal Value As Decimal)
            ' Negative values are ignored. Zero means the time steps are based on Tmax rather than
            ' on this span.
            If Value >= 0 Then
                TShift = Value
            End If
        End Set
    End Property

    '***Event procedure*************************************************
    'Function:          handling when Enter key(NTxt) is pressed.
    '********************************************************************
    Private Sub NTxt_KeyPress(ByVal sender As Object, _
                              ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                              Handles NtTxt.KeyPress, NxTxt.KeyPress
        If e.KeyChar = vbCr Then
            ChangeDivision()
            e.Handled = True
        End If
    End Sub

    '***Event procedure*************************************************
    'Function:          handling when getting focus (NTxt) is removed 
    '********************************************************************
    Private Sub NTxt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
                           Handles NtTxt.Leave, NxTxt.Leave
        ChangeDivision()
    End Sub

    '***Procedure********************************************************
    'Function:          change division
    '********************************************************************
    Private Sub ChangeDivision()
        DoNotHandleEvents = True
        ' Invalid or non-numeric counts are replaced by the last accepted ones held in Nx0 and Nt0.
        If IsNumeric(NxTxt.Text) AndAlso NxTxt.Text > 1 Then
            Nx0 = NxTxt.Text
            dxTxt.Text = Approx(Length / NxTxt.Text, DispDigits)
        Else
            NxTxt.Text = Nx0
        End If
        If IsNumeric(NtTxt.Text) AndAlso NtTxt.Text > 0 Then
            Nt0 = NtTxt.Text
            ' When a shift time is set, the time step divides that span instead of the end time.
            ' For example, span 100 with Nt 50 gives a time step of 2.
            If TShift > 0 Then
                dtTxt.Text = Approx(TShift / NtTxt.Text, DispDigits)
            Else
                dtTxt.Text = Approx(Tmax0 / NtTxt.Text, DispDigits)
            End If
        Else
            NtTxt.Text = Nt0
        End If
        DoNotHandleEvents = False
    End Sub

    '***Event procedure*************************************************
    'Function:          handling when Enter key(dTxt) is pressed.
    '********************************************************************
    Private Sub dTxt_KeyPress(ByVal sender As Object, _
                              ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                              Handles dtTxt.KeyPress, dxTxt.KeyPress
        If e.KeyChar = vbCr Then
            ChangeIncre(sender)
            e.Handled = True
        End If
    End Sub

    '***Event procedure*************************************************
    'Function:          handling when getting focus (dTxt) is removed 
    '********************************************************************
    Private Sub dTxt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
                           Handles dtTxt.Leave, dxTxt.Leave
        ChangeIncre(sender)
    End Sub

    '***Procedure********************************************************
    'Function:          change incremental value
    '********************************************************************
    Private Sub ChangeIncre(ByVal sender As Object)
        ' A step that is not a positive number is replaced by the one from the current counts.
        If Not IsNumeric(sender.Text) OrElse sender.Text <= 0 Then
            ChangeDivision()
            Exit Sub
        End If
        ' This looks up the control by name, so renaming dxTxt would send its edits to the time
        ' branch.
        If sender.name = "dxTxt" Then
            ' The count is changed only if the step differs from the one computed from the current
            ' count, so an unedited step keeps the count the same.
            If dxTxt.Text <> Approx(Length / Nx, DispDigits) Then
                ' Rounding up keeps Nx * dx at or above Length. For example, Length 10 with dx 3
                ' gives Nx 4.
                NxTxt.Text = Math.Ceiling(Length / sender.Text)
            End If
        Else
            If TShift > 0 Then
                If dtTxt.Text <> Approx(TShift / Nt, DispDigits) Then
                    NtTxt.Text = Math.Ceiling(TShift / sender.Text)
                End If
            Else
                If dtTxt.Text <> Approx(Tmax0 / Nt, DispDigits) Then
                    NtTxt.Text = Math.Ceiling(Tmax0 / sender.Text)
                End If
            End If
        End If
    End Sub

    '***Event procedure*************************************************
    'Function:          handling when Enter key(TmaxTxt) is pressed.
    '********************************************************************
    Private Sub TmaxTxt_KeyPress(ByVal sender As Object, _
                                 ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                                 Handles TmaxTxt.KeyPress
        If e.KeyChar = vbCr Then
            ChangeTmax()
            e.Handled = True
        End If
    End Sub
    Private Sub TmaxTxt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
                              Handles TmaxTxt.Leave
        ChangeTmax()
    End Sub
    Private Sub ChangeTmax()
        ' An end time that is not a positive number, or a time step that is not a number when Nt
        ' follows it, restores the previous end time.
        If IsNumeric(TmaxTxt.Text) AndAlso TmaxTxt.Text > 0 AndAlso (TShift > 0 OrElse IsNumeric(dtTxt.Text)) Then
            Tmax0 = TmaxTxt.Text
            ' When a shift time is set, Nt is tied to that span, so changing the end time leaves
            ' Nt alone.
            If TShift <= 0 Then
                ' For example, end time 100 with a time step of 3 gives Nt 34.
                NtTxt.Text = Math.Ceiling(Tmax0 / dtTxt.Text)
            End If
        Else
            TmaxTxt.Text = Tmax0
        End If
    End Sub

    '***Event procedure*************************************************
    'Function:          closing the window
    '********************************************************************
    Private Sub OKbutton_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) _
                               Handles OKbutton.Click
        Me.Close()
    End Sub
End Class

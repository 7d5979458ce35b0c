''' <summary>
''' Numerical simulation of SMB using equilibrium stage model
''' * Single layer
''' * Four columns in each zone
''' * Linear driving force kinetics : d q^i/ d t = Kfav qmi ( q^i - qm^i )
'''   qm^i = y^i eps_b / ( eps_p + (1-eps_b) ks^i cm )
'''   Kfav = 15 Deq^2 eps_p^2 / (eps_p + kd (1-eps_b) rp^2)
'''   Deq = eps_p Ds + (1-eps_p)Dp / kd
'''   kd : coefficient for film mass transfernce
''' * Stair-step approximation of operation velocity
''' </summary>
Partial Module KfavSmbCol


    ''' <summary>
    ''' Arrays are indexed from 1 by component and zone; index 0 is unused, hence the empty first
    ''' entry of CompAlph.
    ''' </summary>
    Const MaxNc As Integer = 6
    Const nZone As Integer = 4
    Dim CompAlph() As String = {"", "A", "B", "C", "D", "E", "F"}

    Dim n(nZone) As Integer
    Dim ntot As Integer
    Dim Length As Double
    Dim kC(10, nZone, MaxNc) As Double
    Dim kCs(MaxNc) As Double
    Dim Phidt(MaxNc) As Double
    Dim Psimdtk1(MaxNc) As Double

    ''' <summary>
    ''' Start calculation. If this interface subroutione have never called when SMB calculation is performed,
    ''' all the other subroutines in this GDC class do not work.
    ''' </summary>
    Sub StartSmbCalc(ByVal DataFilePath As String, ByVal DataTitle As String, _
                     ByVal Nc As Integer, ByVal IsothermType() As String, _
                     ByVal Parameter1() As Double, ByVal Parameter2() As Double, ByVal Kfav() As Double, _
                     ByVal lambda() As Double, ByVal FluidRecycle As Boolean, _
                     ByVal eb As Double, ByVal nCol() As Integer, ByVal La As Double, _
                     ByVal TShift As Double, ByVal Tmax As Double, ByVal Nx As Integer, ByVal Nt As Integer, _
                     ByVal NxMem As Integer, ByVal NtMem As Integer, _
                     ByVal C0() As Double, ByVal CD() As Double, ByVal CF() As Double, _
                     ByRef Cmom(,,) As Double, ByRef Cpro(,,,) As Double, _
                     ByRef CtraExt(,) As Double, ByRef CtraRaf(,) As Double, _
                     ByVal figForm As SmbRes, ByVal tabConc As SmbTab)

        MainSmb1L(Nc, Parameter1, Parameter2, lambda, FluidRecycle, _
                nCol, La, TShift, Tmax, Nx, Nt, NxMem, NtMem, _
                C0, CD, CF, Cmom, Cpro, CtraExt, CtraRaf, _
                figForm, tabConc)

        tabConc.MomentaryOutput.Checked = False
        tabConc.Refresh()
        Dim msg, desc As String
        ' The run counts as completed only if figForm.InCalc is still set when MainSmb1L returns.
        If figForm.InCalc Then
            msg = "Completed."
            ' Show performances
            For i As Integer = 1 To Nc
                desc += "Y" & CompAlph(i)
                ' For each component, reports whichever of the raffinate and extract yields is
                ' higher, with ties going to extract. Val reads non-numeric text as 0. Example:
                ' "YAR=99.1%, YBE=97.3%".
                If Val(tabConc.YieldR(i).Text) > Val(tabConc.YieldE(i).Text) Then
                    desc &= "R=" & tabConc.YieldR(i).Text & "%"
                Else
                    desc &= "E=" & tabConc.YieldE(i).Text & "%"
                End If
                If i < Nc Then desc += ", "
            Next
            ' Replaces any earlier description rather than appending to it.
            figForm.Description = vbCrLf
            figForm.Description &= desc
        Else
            msg = "Terminated."
        End If
        MsgBox(msg, MsgBoxStyle.Information, DataTitle)

    End Sub

    ''' <summary>
    ''' Set parameters used in main calculation
    ''' </summary>
    Sub SetPara1L(ByVal Nc As Integer, ByVal IsothermType() As String, ByVal Parameter1() As Double, ByVal Parameter2() As Double, _
                ByVal CF() As Double, ByVal Kfav() As Double, _
                ByVal lambda() As Double, ByVal eb As Double, _
                ByVal La As Double, ByVal TShift As Double, ByRef Nx As Integer, ByRef Nt As Integer)

        Dim Va, wj, deltaT, deltaz, A, B, C, D, Phi As Double
        Dim CompOK As Boolean
        Dim i, j As Integer

        Dim v(Nc), w(Nc), y(Nc), ys(Nc) As Double
        ' Setting parameters of each component
        For j = 1 To Nc
            ' eb must lie strictly between 0 and 1 and Parameter1 must be nonzero, or these rates
            ' become infinite.
            v(j) = Kfav(j) / eb
            y(j) = Kfav(j) / (1 - eb)
            ys(j) = y(j) / Parameter1(j)
            w(j) = ys(j)
        Next j

        ' Set the column length considering all components
        If Nt <= 0 Then
            ' An Nt or Nx at or below zero is derived here and returned to the caller; a positive
            ' value is kept. deltaT is capped by TShift and by the smallest 1/wj, so TShift = 600
            ' with a smallest 1/wj of 7 gives Nt = 86.
            deltaT = TShift
            For j = 1 To Nc
                wj = ys(j) * (1.0 + Parameter2(j) * CF(j)) ^ 2.0
                deltaT = Math.Min(deltaT, 1 / wj)
            Next
            Nt = Math.Ceiling(TShift / deltaT)
        End If
        ' Recomputed so that Nt steps span exactly one shift interval.
        deltaT = TShift / Nt

        If Nx <= 0 Then
            ' The space step follows the zone 1 velocity; deltaz is then recomputed so that Nx
            ' steps exactly fill La.
            deltaz = deltaT * lambda(1)
            Nx = Math.Ceiling(La / deltaz)
        End If
        deltaz = La / Nx


        Do
            CompOK = True
            For j = 1 To nZone
                ' Va is the Courant number of zone j at the current deltaT, which the overshoot
                ' test may shrink.
                Va = lambda(j) * deltaT / deltaz
                A = Va * Va
                For i = 1 To Nc
                    ' Phidt, Psimdtk1 and kCs do not depend on the zone, so the values left after
                    ' the loop hold for all zones.
                    Phidt(i) = v(i) * deltaT
                    Psimdtk1(i) = ys(i) * deltaT
                    B = Va * (1.0 - Phidt(i))
                    C = Va * Phidt(i) / 4.0
                    Phi = 1.0 + Parameter2(i) * CF(i)
                    kCs(i) = Psimdtk1(i) * Phi * Phi
                    D = Phidt(i) * (1.0 - 0.5 * (Phidt(i) + kCs(i)))
                    kC(1, j, i) = 0.5 * (A - B)
                    kC(2, j, i) = 1.0 - A
                    kC(3, j, i) = 0.5 * (A + B)
                    kC(4, j, i) = -C
                    kC(6, j, i) = C
                    kC(7, j, i) = 1.0 + 0.5 * (A - 3.0 * B)
                    kC(8, j, i) = -A + 2.0 * B
                    kC(9, j, i) = -3.0 * C
                    kC(10, j, i) = 4.0 * C

                    ' Overshoot
                    If kC(2, j, i) - D < 0 Then
                        ' Only Nt grows; Nx and deltaz stay fixed, so each retry lowers Va. Exit
                        ' For leaves only the component loop: the remaining zones are still
                        ' evaluated, and CompOK = False repeats the whole check.
                        Nt += 1 : deltaT = TShift / Nt : CompOK = False : Exit For
                    End If
                Next i
            Next j
        Loop While Not CompOK

    End Sub

    ''' <summary>
    ''' Rotates the columns by one position: column 1 moves to position ntot and every other column
    ''' moves down by one. ntot must already be set, and C and Cs need at least ntot entries in
    ''' their second dimension.
    ''' </summary>
    Private Sub ShiftColumns(ByRef C(,,) As Double, ByRef Cs(,,) As Double, _
                    ByVal Nc As Integer, ByVal Nx As Integer)
        Dim i, j, k As Integer
        Dim Ct(Nx, Nc), Cse(Nx, Nc) As Object
        ' Memorize the last
        For i = 0 To Nx : For j = 1 To Nc
                ' Column 1 is copied aside first because the shift overwrites it.
                Ct(i, j) = C(i, 1, j) : Cse(i, j) = Cs(i, 1, j)
            Next j : Next i
        ' Shift
        For i = 2 To ntot : For j = 0 To Nx : For k = 1 To Nc
                    C(j, i - 1, k) = C(j, i, k)
                    Cs(j, i - 1, k) = Cs(j, i, k)
                Next k : Next j : Next i
        ' Add the last
        For i = 0 To Nx : For j = 1 To Nc
                C(i, ntot, j) = Ct(i, j)
                Cs(i, ntot, j) = Cse(i, j)
            Next j : Next i
    End Sub

End Module

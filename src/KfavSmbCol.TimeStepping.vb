''' <summary>
''' The finite-difference time stepping of the intermittent moving bed on the grid and the
''' coefficients prepared by SetPara1L.
''' </summary>
Partial Module KfavSmbCol

    ''' <summary>
    ''' Main calculation of the SMB with a single layer of columns.
    ''' Concentrations are C(node, column, component) in the fluid and Cs(node, column, component)
    ''' on the solid, with nodes 0..Nx and columns 1..ntot numbered from the desorbent port in the
    ''' direction of the fluid. Each shift interval of Nt steps ends with the average outlets and
    ''' profile stored, the figures redrawn and the columns rotated by ShiftColumns. The loop ends
    ''' at Tmax, or as soon as figForm.InCalc is cleared (Stop button or closing the window).
    ''' </summary>
    Sub MainSmb1L(ByVal Nc As Integer, ByVal Parameter1() As Double, ByVal Parameter2() As Double, _
                ByVal lambda() As Double, ByVal FluidRecycle As Boolean, _
                ByVal nCol() As Integer, ByVal La As Double, _
                ByVal TShift As Double, ByVal Tmax As Double, ByVal Nx As Integer, ByVal Nt As Integer, _
                ByVal NxMem As Integer, ByVal NtMem As Integer, _
                ByVal C0() As Double, ByVal CD() As Double, ByVal CF() As Double, _
                ByRef Cmom(,,) As Double, ByRef Cpro(,,,) As Double, _
                ByRef CtraExt(,) As Double, ByRef CtraRaf(,) As Double, _
                ByVal figForm As SmbRes, ByVal tabConc As SmbTab)

        Dim i, j, k, m, z, it, istep, nStep, nAve, iStride As Integer
        Dim colE, colF, colR As Integer
        Dim dt, t, K1, a1, D, Cin As Double

        ntot = nCol(1) + nCol(2) + nCol(3) + nCol(4)
        ' Last column of zone 1 (extract), first column of zone 3 (feed), last of zone 3 (raffinate)
        colE = nCol(1)
        colF = nCol(1) + nCol(2) + 1
        colR = nCol(1) + nCol(2) + nCol(3)
        dt = TShift / Nt

        ' Zone of each column
        Dim ZoneOf(ntot) As Integer
        i = 0
        For z = 1 To nZone
            For m = 1 To nCol(z)
                i += 1
                ZoneOf(i) = z
            Next m
        Next z

        ' Stored point m is grid node m * iStride, the last one capped at Nx. iStride is the stride
        ' with which SmbRes.Calculate thinned Nx to NxMem (the smallest one leaving at most 100
        ' steps).
        iStride = 1
        While (Nx \ iStride > 100)
            iStride += 1
        End While
        Dim NodeOf(NxMem) As Integer
        For m = 0 To NxMem
            NodeOf(m) = Math.Min(m * iStride, Nx)
        Next m

        ' Concentrations in the fluid and on the solid, the new time level, and the fluid
        ' concentration in equilibrium with the solid
        Dim C(Nx, ntot, Nc), Cs(Nx, ntot, Nc) As Double
        Dim Cn(Nx), S(Nx) As Double
        ' Sums over the current shift interval (trapezoidal in time): profile, extract and
        ' raffinate; outlets at the start of the step and the recycled fluid
        Dim Cave(Nx, ntot, Nc) As Double
        Dim CE(Nc), CR(Nc), CEsum(Nc), CRsum(Nc) As Double
        Dim CEo(Nc), CRo(Nc), Crec(Nc) As Double

        ' Stream velocities and inlet concentrations from which the table computes the yields
        With tabConc
            .lambdaE = lambda(1) - lambda(2)
            .lambdaF = lambda(3) - lambda(2)
            .lambdaR = lambda(3) - lambda(4)
            If FluidRecycle Then
                .lambdaD = lambda(1) - lambda(4)
            Else
                .lambdaD = lambda(1)
            End If
            For k = 1 To Nc
                .ConcF(k) = CF(k)
                .ConcD(k) = CD(k)
            Next k
        End With

        ' Initial state: precharge in the fluid, solid in equilibrium with it
        For k = 1 To Nc
            K1 = Parameter1(k) : a1 = Parameter2(k)
            For i = 1 To ntot : For j = 0 To Nx
                    C(j, i, k) = C0(k)
                    Cs(j, i, k) = K1 * C0(k) / (1.0 + a1 * C0(k))
                Next j : Next i
        Next k

        ' Coordinates of the stored points in grid steps from the desorbent port, and the initial
        ' profile
        For i = 1 To ntot
            For m = 0 To NxMem
                Cpro(m, i, 0, 0) = (i - 1) * Nx + NodeOf(m)
                For k = 1 To Nc
                    Cpro(m, i, k, 0) = C(NodeOf(m), i, k)
                    Cmom(m, i, k) = C(NodeOf(m), i, k)
                Next k
            Next m
        Next i
        ' Time and fill marker of the initial profile
        Cpro(0, 0, 0, 0) = 0
        Cpro(1, 0, 0, 0) = 0
        ' Outlets at t = 0
        CtraExt(0, 0) = 0
        CtraRaf(0, 0) = 0
        For k = 1 To Nc
            CtraExt(0, k) = C(Nx, colE, k)
            CtraRaf(0, k) = C(Nx, colR, k)
            Crec(k) = C(Nx, ntot, k)
        Next k
        figForm.DrawProFigure()
        figForm.DrawTraExtFigure()
        figForm.DrawTraRafFigure()

        ' Time steps in the whole run
        nStep = Math.Ceiling(Tmax / dt - 0.000001)
        it = 1 : istep = 0
        Do While istep < nStep
            istep += 1
            t = (it - 1) * TShift + ((istep - 1) Mod Nt + 1) * dt
            ' The outlets at the start of the step enter the averages by the trapezoidal rule
            For k = 1 To Nc
                CEo(k) = C(Nx, colE, k)
                CRo(k) = C(Nx, colR, k)
            Next k

            For k = 1 To Nc
                K1 = Parameter1(k) : a1 = Parameter2(k)
                D = Phidt(k) * (1.0 - 0.5 * (Phidt(k) + kCs(k)))
                For i = 1 To ntot
                    z = ZoneOf(i)
                    ' Fluid in equilibrium with the solid at the old level
                    For j = 0 To Nx
                        S(j) = Cs(j, i, k) / (K1 - a1 * Cs(j, i, k))
                    Next j
                    ' Inlet
                    If i = 1 Then
                        If FluidRecycle Then
                            Cin = (lambda(4) * Crec(k) + (lambda(1) - lambda(4)) * CD(k)) / lambda(1)
                        Else
                            Cin = CD(k)
                        End If
                    ElseIf i = colF Then
                        Cin = (lambda(2) * C(Nx, i - 1, k) + (lambda(3) - lambda(2)) * CF(k)) / lambda(3)
                    Else
                        Cin = C(Nx, i - 1, k)
                    End If
                    Cn(0) = Cin
                    ' Interior
                    For j = 1 To Nx - 1
                        Cn(j) = kC(1, z, k) * C(j + 1, i, k) + (kC(2, z, k) - D) * C(j, i, k) _
                              + kC(3, z, k) * C(j - 1, i, k) _
                              + kC(4, z, k) * S(j + 1) + D * S(j) + kC(6, z, k) * S(j - 1)
                    Next j
                    ' Outlet
                    Cn(Nx) = kC(7, z, k) * C(Nx, i, k) + kC(8, z, k) * C(Nx - 1, i, k) _
                           + kC(1, z, k) * C(Nx - 2, i, k) _
                           + kC(9, z, k) * S(Nx) + kC(10, z, k) * S(Nx - 1) + kC(4, z, k) * S(Nx - 2) _
                           - D * (C(Nx, i, k) - S(Nx))
                    ' Solid, then the new fluid level
                    For j = 0 To Nx
                        Cs(j, i, k) = Cs(j, i, k) + Psimdtk1(k) * K1 * _
                            (0.5 * (C(j, i, k) + Cn(j)) - S(j) - 0.5 * kCs(k) * (C(j, i, k) - S(j)))
                        Cave(j, i, k) += 0.5 * (C(j, i, k) + Cn(j))
                        C(j, i, k) = Cn(j)
                    Next j
                Next i
                ' Fluid leaving the last column, recycled to column 1 in the next step
                Crec(k) = C(Nx, ntot, k)
                CE(k) = C(Nx, colE, k)
                CR(k) = C(Nx, colR, k)
                CEsum(k) += 0.5 * (CE(k) + CEo(k))
                CRsum(k) += 0.5 * (CR(k) + CRo(k))
            Next k

            ' Current profile
            For i = 1 To ntot : For m = 0 To NxMem : For k = 1 To Nc
                        Cmom(m, i, k) = C(NodeOf(m), i, k)
                    Next k : Next m : Next i

            If tabConc.MomentaryOutput.Checked Then
                CE(0) = t
                CR(0) = TShift
                tabConc.Display(CE, CR)
            Else
                tabConc.DisplayTime(t, TShift, ntot)
            End If
            Application.DoEvents()
            If Not figForm.InCalc Then Exit Do

            ' End of a shift interval (or of the run)
            If istep Mod Nt = 0 Or istep = nStep Then
                ' Steps in this interval
                nAve = (istep - 1) Mod Nt + 1
                If it <= NtMem Then
                    Cpro(0, 0, 0, it) = t
                    For i = 1 To ntot : For m = 0 To NxMem : For k = 1 To Nc
                                Cpro(m, i, k, it) = Cave(NodeOf(m), i, k) / nAve
                            Next k : Next m : Next i
                    ' Fill marker
                    Cpro(1, 0, 0, it) = it
                End If
                CE(0) = t
                CR(0) = TShift
                For k = 1 To Nc
                    CE(k) = CEsum(k) / nAve
                    CR(k) = CRsum(k) / nAve
                    CEsum(k) = 0
                    CRsum(k) = 0
                Next k
                If it <= CtraExt.GetUpperBound(0) Then
                    CtraExt(it, 0) = t
                    CtraRaf(it, 0) = t
                    For k = 1 To Nc
                        CtraExt(it, k) = CE(k)
                        CtraRaf(it, k) = CR(k)
                    Next k
                End If
                tabConc.StoreAverage(CE, CR)
                If Not tabConc.MomentaryOutput.Checked Then
                    tabConc.Display(CE, CR)
                End If
                Array.Clear(Cave, 0, Cave.Length)
                figForm.DrawProFigure()
                figForm.DrawTraExtFigure()
                figForm.DrawTraRafFigure()
                If Not figForm.InCalc Then Exit Do
                ' Move the ports by one column
                If istep Mod Nt = 0 Then
                    ShiftColumns(C, Cs, Nc, Nx)
                    it += 1
                End If
            End If
        Loop

    End Sub

End Module

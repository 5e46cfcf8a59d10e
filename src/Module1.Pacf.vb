Partial Module Module1
    ''' <summary>
    ''' This is a recursion over model orders. parato(i-1, kk-1) holds coefficient kk of the order-i
    ''' fit, and its diagonal holds the lag-i partial autocorrelation. autocor(k) is lag k. ReDim
    ''' discards whatever the caller passed in.
    ''' </summary>
    Sub pacfn(ByVal autocor() As Double, ByVal nz As Integer,
       ByVal nobs As Integer, ByVal nzp As Integer,
       ByRef parato As Double(,), ByRef ap(,) As Double, ByVal nyrs As Integer)
        '
        '  This Subroutine calculates partial autocorrelations as
        ' proposed by Durbin (1960, Biometrika).  The surprisingly simple
        ' recursive algorithm used here is developed in section A.7.6, pp.
        ' 485-486 and also used in section 4.5.3, p. 82, section 4.5.4,
        ' pp. 84-85 of Box and Jenkins (1976).
        '
        ' Variables:
        '   nzp = number of partial autocorrelations required
        '   autocor = sample autocorrelations from acf
        '   parato (for partial autocorr. of X), ap (for
        '     autocorr. of X with standard errors)
        '   row 1 holds std err., row 2 holds the t-ratio for test
        '     of being 0
        '
        Dim i, j, k, kk As Integer
        Dim numerator, denom, m, omega, vara, varesth As Double
        ReDim parato(Math.Max(nzp, 2), nzp)
        ReDim ap(3, nyrs)
        ' At order 1, the single coefficient equals the lag-1 autocorrelation.
        parato(0, 0) = autocor(1)
        If nzp > 1 Then
            For i = 2 To nzp
                j = i - 1
                numerator = autocor(i)
                denom = 1.0
                For kk = 1 To j
                    numerator = numerator - parato(j - 1, kk - 1) * autocor(i - kk)
                    denom = denom - parato(j - 1, kk - 1) * autocor(kk)
                Next kk
                parato(i - 1, i - 1) = numerator / denom
                For kk = 1 To j
                    parato(i - 1, kk - 1) = parato(j - 1, kk - 1) - parato(i - 1, i - 1) * parato(j - 1, j - kk)
                Next kk
            Next i
        End If
        '
        '  Calculates standard errors for partial autocorrs of X
        '
        If nzp > 0 Then
            For i = 1 To nzp
                ' Rows 0 to 2 are reused for the output. The diagonal is read before rows 1 and 2
                ' of the same column are written. For i = 2 and 3, those cells are the diagonal
                ' itself.
                parato(0, i - 1) = parato(i - 1, i - 1)
                m = nobs - i
                ' For example, nobs = 101 and i = 1 give a standard error of 0.1.
                omega = 1.0 / m
                parato(1, i - 1) = Math.Sqrt(omega)
                parato(2, i - 1) = parato(0, i - 1) / parato(1, i - 1)
            Next i
        End If
        If nz > 0 Then
            For i = 1 To nz
                ap(0, i - 1) = autocor(i)
                k = i - 1
                If k > 0 Then
                    omega = 1.0
                    For kk = 1 To k
                        ' The variance factor is 1 plus twice the squared autocorrelations below
                        ' lag i. For i = 2 with r1 = 0.5, omega = 1.5.
                        omega = omega + 2.0 * autocor(kk) * autocor(kk)
                    Next kk
                    vara = omega / nobs
                    ap(1, i - 1) = Math.Sqrt(vara)
                    ap(2, i - 1) = ap(0, i - 1) / ap(1, i - 1)
                End If
            Next i
        End If
        '
        ' Calculate std error of r(1)
        '
        omega = nobs
        ' Lag 1 skips the loop above, so its standard error is sqrt(1/nobs). For nobs = 100, that
        ' is 0.1.
        varesth = 1.0 / omega
        ap(1, 0) = Math.Sqrt(varesth)
        ap(2, 0) = ap(0, 0) / ap(1, 0)
    End Sub

End Module

Partial Module Module1
    ''' <summary>
    ''' Computes the mean, variance, autocorrelations and portmanteau sum of a series. Arrays are
    ''' zero-based, and a must hold at least nacmx+1 elements because a(0) is set to 1.
    ''' </summary>
    Sub acfn(ByVal x() As Double, ByVal nx As Integer,
             ByVal nacm As Integer, ByRef a() As Double, ByRef na As Integer,
             ByRef mean As Double, ByRef sd As Double, ByRef var As Double, ByRef t As Double,
             ByRef chi As Double, ByRef nk As Integer)
        Dim sum As Double
        Dim sum2 As Double
        Dim sdev As Double
        Dim vterm As Double
        Dim tm As Integer
        Dim co As Double
        Dim k As Integer
        Dim ip As Integer
        Dim nmk As Integer
        Dim tk As Double
        Dim nacmx As Integer
        ' This subroutine calculates the sample autocorrelation
        ' function, and its subsidiary moments.
        '
        'Variables:
        '
        ' x = array containing the observed series
        ' nx = number of observations
        ' nacm = maximum number of autocovariances to be calculated
        ' a = array containing estimated correlation function
        ' na = maximum lag for which acf is calculated
        ' mean = sample mean of x
        ' sd = sample standard deviation of x
        ' var = sample variance of x
        ' t = t-ratio for test of significance of mean
        ' chi = portmanteau chi-square statistic for first nk
        '       autocorrelations
        ' nk = number of autocorrelations used to calculate chi

        nacmx = nacm
        ' The lag limit is cut back so every autocovariance uses at least two products. For
        ' example, nx = 10 and nacm = 20 gives lags 1 to 8.
        If (nx - 1) <= nacm Then nacmx = nx - 2

        If nx < 2 Then
            MsgBox("Cannot calculate ACF -- less than two observations")
            Exit Sub
        End If

        sum = 0.0
        sum2 = 0.0

        For tm = 0 To nx - 1
            sum = sum + x(tm)
            sum2 = sum2 + x(tm) * x(tm)
        Next tm

        mean = sum / nx
        ' This is the one-pass form of the variance. For x = 1, 2, 3: sum = 6, sum2 = 14, so var =
        ' (14 - 12) / 2 = 1.
        var = (sum2 - sum * sum / nx) / (nx - 1)
        '
        'Calculate sample standard deviation
        '
        sd = Math.Sqrt(var)
        '
        'Calculate t-statistic for test of
        '   significance of mean
        '
        t = mean * Math.Sqrt(nx) / sd
        '
        'Calculate sample autocorrelations and
        '   portmanteau statistic, chi
        '   After initialization, quite an
        '   easily comprehended algorithm
        '
        chi = 0.0
        a(0) = 1.0

        Dim l As Integer
        For k = 1 To nacmx
            co = 0.0

            ' The loop index l is one-based, hence the -1 offsets. The loop adds the nx-k products
            ' of deviations that lie k steps apart.
            For l = (k + 1) To nx
                ip = l - k
                co = co + (x(l - 1) - mean) * (x(ip - 1) - mean)
            Next l

            nmk = nx - 1
            ' Both this and var divide by nx-1, so a(k) equals the lagged product sum over the sum
            ' of squared deviations.
            co = co / nmk
            co = co / var
            a(k) = co

            ' Only lags 1 to 30 enter chi, which is the sum of squared autocorrelations with no
            ' factor of nx. nk is only ever incremented, so it counts on from the value passed in.
            If k < 31 Then
                'Change here and would need change if program was expanded
                '   to nk beyond 31
                chi = chi + co * co
                nk = nk + 1
            End If

            ' na is set before the magnitude check, so a lag rejected below is still stored in a
            ' and counted in na.
            na = k

            '
            ' A little extraneous checking here.  Unlikely there
            '    would be more than a very few autocorrelations
            '    exceeding 1 in magnitude after the first few.
            '    Can indicate a problem with long lags (i.e.,
            '    getting too few data points).
            '

            If k > 10 Then
                ' For lags above 10, a correlation larger than 1 in magnitude ends the calculation
                ' at this lag.
                If System.Math.Abs(co) > 1.0 Then
                    MsgBox("Next estimated autocorrelation exceeds 1 in magnitude.  Lag is too large relative to series length to permit estimation of further correlations.")
                    Exit Sub
                End If
            End If

            '
            ' Now additional calculations either to replace the
            '   original calculations used for diagnostic checking
            '   discussed in Box & Jenkins, Chapter 6, or
            '   additional calculations based on later work.
            '

            'Calculate k'th lag standard error
            '   Code/algorithm for this from B-J (but not obvious)
            'First is more easily understood, but requires that you
            '    have already calculated all earlier autocorrelations
            '
            sdev = Math.Sqrt(vterm / nx)
            ' vterm is updated after sdev, so the standard error for lag k uses only the squared
            ' correlations of the lags below k.
            vterm = vterm + 2.0 * co * co
            tk = co / sdev
        Next k
    End Sub
End Module

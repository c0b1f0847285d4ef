''' <summary>
''' Fits a moderated least-squares regression of a dependent variable on an independent variable, a
''' moderator, their product column and any covariates, all held in the shared Var collection, and
''' formats the results as one fixed-width text report. ComputeMeans must run before
''' ComputeStandardDeviations, and both must run before ComputeZScores, because each reads what the
''' previous one wrote. DoInitialStatisticalComputations solves the normal equations and stores
''' coefficients in RegressionValue and results in the module fields, and GenerateOutput reads those
''' fields to build the report. Every pass except GetCovariance keeps only cases where no involved
''' variable equals -999999.
''' </summary>
Module modStats
    ''' <summary>
    ''' Read only when the report is built, where the time since this moment is printed as the
    ''' execution time; it is assigned outside this module.
    ''' </summary>
    Public StartTime As Date

#Region "Global variables"
    ''' <summary>
    ''' Each array is laid out as [residual SS, regression SS, total SS, count of cases used], as
    ''' returned by GetSS; SS belongs to the full model and SSwithoutIntTerm to the model that
    ''' leaves out the interaction column.
    ''' </summary>
    Private SS(3), SSwithoutIntTerm(3) As Double
    ''' <summary>
    ''' Column vector of full-model coefficients with one row per RegressionValue slot: intercept,
    ''' independent, moderator, interaction, then covariates.
    ''' </summary>
    Private B(,) As Double
    ''' <summary>
    ''' Residual sum of squares divided by (valid cases minus estimated parameter count); it scales
    ''' both coefficient covariance matrices.
    ''' </summary>
    Private MSE As Double
    ''' <summary>
    ''' Square roots of the diagonal of MSE times the inverted full-model cross-product matrix,
    ''' indexed like B.
    ''' </summary>
    Private StandardErrors() As Double
    ''' <summary>
    ''' 3x3 matrix equal to MSE times the inverted cross-product of the independent, moderator and
    ''' interaction columns, with no intercept column; GenerateOutput reads its (0,0), (0,2) and
    ''' (2,2) cells for the simple-slope standard errors.
    ''' </summary>
    Private SB(,) As Double
#End Region

    ''' <summary>
    ''' Fills StandardErrors, SS, MSE and B through ByRef arguments, and SB through the return
    ''' value. RegressionValue must already be sized to the parameter count, and ComputeMeans must
    ''' already have run, because GetSS subtracts the dependent mean.
    ''' </summary>
    Sub DoInitialStatisticalComputations()


        SB = GetCovarianceMatrixOfRegressionCoefficients(StandardErrors, SS, MSE, GetValidCaseCount, B)

    End Sub

    ''' <summary>
    ''' Clears the shared variable selection as well as this module's results, so a new analysis
    ''' cannot read arrays left by the previous one. Until Var, the indices and RegressionValue are
    ''' set again, the other routines here have nothing to index. Assigning Nothing to MSE makes it
    ''' 0.
    ''' </summary>
    Sub ResetAllGlobalVariables()

        Var = Nothing
        DependentIndex = 0
        IndependentIndex = 0
        ModeratorIndex = 0
        InteractionIndex = 0
        CovariateIndex = Nothing
        RegressionValue = Nothing
        UseScale = False

        SS = Nothing
        SSwithoutIntTerm = Nothing
        B = Nothing
        MSE = Nothing
        StandardErrors = Nothing
        SB = Nothing

    End Sub

    Sub GenerateOutput()

        ' Lets the window process pending messages before the long string build starts.
        Application.DoEvents()

        Dim yIntercept, slope, lowerBound, upperBound As Double
        Dim sigma(,) As Double
        Dim b0, b1 As Double
        Dim lComponent As Double
        Dim a As Integer
        Dim d, FvalueCritical, FvalueNoncentral As Double
        Dim totalEllapsedTime As System.TimeSpan
        Dim effectSize, noncentralityParameter, PoBeta, Beta As Double
        Dim i As Integer
        Dim tempString As String

        ' SS(2) is the sum of SS(0) and SS(1) as built in GetSS, and SS(3) is the number of
        ' complete cases that GetSS counted, stored as a Double.
        Dim sumOfSquaresRegression As Double = SS(1)
        Dim sumOfSquaresResidual As Double = SS(0)
        Dim sumOfSquaresTotal As Double = SS(2)
        Dim r, R2, rsAdjusted, rsWithoutIntTerm As Double
        Dim validCaseCount As Double = SS(3)

        ' Share of the total sum of squares explained by the full model. For example, a regression
        ' SS of 30 with a residual SS of 70 gives 30/100 = 0.3.
        R2 = sumOfSquaresRegression / sumOfSquaresTotal

        ' Same ratio for the model without the interaction column; the report prints R2 minus this
        ' value as the interaction's R Square contribution.
        rsWithoutIntTerm = SSwithoutIntTerm(1) / SSwithoutIntTerm(2)

        r = Math.Sqrt(R2)


        ' This is the unexplained proportion 1 - R2, not a sum of squares; it is the denominator
        ' of the effect size below.
        Dim SSerror As Double = 1 - R2

        ' PredictorCount is the number of slopes (3 plus one per covariate). PredictorCountStar
        ' also counts the intercept unless RegressionValue(0) is exactly 0.
        Dim PredictorCount As Double = GetPredictorCount()
        Dim PredictorCountStar As Double = GetPredictorCountStar()
        ' Worked example: with R2 = 0.3, 3 predictors, 104 cases and 4 parameters, the result is
        ' 0.3 - 0.7 * 3 / 100 = 0.279.
        rsAdjusted = R2 - ((1 - R2) * PredictorCount / (validCaseCount - PredictorCountStar))

        'prepare to do statistical tests:
        Dim t As Double
        ' t holds the regression mean square, not a t statistic, and t / MSE below is the F ratio.
        ' For example, SSreg 30 over 3 predictors gives 10, and with an MSE of 0.7 the F ratio is
        ' about 14.29.
        t = GetMeanSquareRegression(sumOfSquaresRegression, PredictorCount)

        ' compute the significance of F for the ANOVA table:
        Dim PvalueF As Double = GetPval(t / MSE, PredictorCount, validCaseCount - PredictorCountStar)
        ' Floors the p-value at 1e-9 so the report never shows 0.
        If PvalueF < 0.000000001 Then PvalueF = 0.000000001
        Dim SEestimate As Double = GetStandardErrorOfTheEstimate(MSE)

        ' sigma holds correlations among the observed variables in GetVarIndex order, with the
        ' dependent variable in row 0; it is not the coefficient covariance matrix.
        sigma = GetCorrelationMatrix(validCaseCount)
        ' SB rows and columns follow the order independent, moderator, interaction: (0,0) is the
        ' variance of the independent slope, (2,2) the variance of the interaction slope, and
        ' (0,2) their covariance.
        Dim sigma00 As Double = SB(0, 0)
        Dim sigma02 As Double = SB(0, 2)
        Dim sigma22 As Double = SB(2, 2)

        ' b0 and b1 are the full-model coefficients of the independent variable and of the
        ' interaction column. The simple slope at a moderator value L is b0 + b1 * L.
        b0 = RegressionValue(1)
        b1 = RegressionValue(3)


        'COMPUTE POWER
        effectSize = R2 / SSerror
        noncentralityParameter = effectSize * validCaseCount
        ' The critical F is searched at the 0.05 significance level.
        FvalueCritical = GetFcritical(PredictorCount, validCaseCount - PredictorCountStar, 0.05)
        ' Returns a standard normal deviate from an approximation of the noncentral F distribution
        ' evaluated at the critical F, not an F value.
        FvalueNoncentral = GetNonCentralF(PredictorCount, validCaseCount - PredictorCountStar, noncentralityParameter, FvalueCritical)
        ' The normal area to the left of that deviate is reported as observed power, and its
        ' complement as beta.
        PoBeta = GetAreaUnderNormalCurve(FvalueNoncentral)
        Beta = 1 - PoBeta

        tempString = "########################## BEGIN INTERACTION ANALYSIS ##########################" & vbCrLf & vbCrLf
        tempString = tempString & FormatDateTime(Date.Now, DateFormat.ShortDate) & "  " & FormatDateTime(Date.Now, DateFormat.LongTime) & vbCrLf & vbCrLf
        ' Drops the last dot-separated component of the product version before printing it.
        tempString = tempString & "Output generated by Interaction! version " & Application.ProductVersion.Substring(0, Application.ProductVersion.LastIndexOf(".")) & vbCrLf
        tempString = tempString & "Download the latest version at: http://www.stats-tools.example/Interaction" & vbCrLf
        tempString = tempString & "Copyright (c) 2006 by Example Author. All Rights Reserved." & vbCrLf & vbCrLf & vbCrLf

        tempString = tempString & "******************************** MODEL SUMMARY *********************************" & vbCrLf & vbCrLf
        ' Each number is formatted with 12 decimals, a leading zero and no digit grouping, then
        ' cut to its first 11 characters to fill a fixed-width column. For example, 0.123456789012
        ' prints as 0.123456789, and 12345.678 prints as 12345.67800.
        tempString = tempString & "                                              R: " & FormatNumber(r, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf
        tempString = tempString & "                                       R Square: " & FormatNumber(R2, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf
        tempString = tempString & "                              R Square Adjusted: " & FormatNumber(rsAdjusted, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf
        tempString = tempString & "                 Standard Error of the Estimate: " & FormatNumber(SEestimate, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf
        tempString = tempString & "  R Square Contribution of the Interaction Term: " & FormatNumber(R2 - rsWithoutIntTerm, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf & vbCrLf
        ' The interaction term is labelled by joining the independent and moderator names with " *
        ' ".
        tempString += "  NOTE: Dependent Variable = " & (Var(DependentIndex).Name & vbCrLf) & "                 Moderator = " & (Var(ModeratorIndex).Name & vbCrLf) & "          Interaction Term = " & (Var(IndependentIndex).Name & " * " & Var(ModeratorIndex).Name & vbCrLf & vbCrLf)
        tempString += "****************************** END MODEL SUMMARY *******************************" & vbCrLf & vbCrLf & vbCrLf & vbCrLf
        tempString += "************************** MODEL ANALYSIS OF VARIANCE **************************" & vbCrLf & vbCrLf
        tempString += "              Sum of       Degrees      Mean" & vbCrLf
        tempString += "              Squares      of Freedom   Square       F            Significance" & vbCrLf
        tempString += "              ------------ ------------ ------------ ------------ ------------" & vbCrLf
        ' Row 1 prints every column. The residual row passes n - k* degrees of freedom, and the
        ' total row passes n - k* + k, which is n - 1 when the intercept is counted. For example,
        ' 104 cases with 3 predictors give 100 and 103.
        tempString = tempString & "  Regression: " & GetAnovaOutputLine(1, sumOfSquaresRegression, PredictorCount, t, t / MSE, PvalueF) & vbCrLf
        tempString = tempString & "    Residual: " & GetAnovaOutputLine(2, sumOfSquaresResidual, validCaseCount - PredictorCountStar, MSE, 0, 0) & vbCrLf
        tempString = tempString & "       Total: " & GetAnovaOutputLine(3, sumOfSquaresTotal, validCaseCount - PredictorCountStar + PredictorCount, 0, 0, 0) & vbCrLf & vbCrLf
        tempString += "********************************** END ANOVA ***********************************" & vbCrLf & vbCrLf & vbCrLf & vbCrLf
        tempString += "***************************** MODEL POWER ANALYSIS *****************************" & vbCrLf & vbCrLf
        tempString = tempString & "            Effect Size (f Square): " & FormatNumber(effectSize, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf
        tempString = tempString & "  Noncentrality Parameter (Lambda): " & FormatNumber(noncentralityParameter, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf
        tempString = tempString & "                        Critical F: " & FormatNumber(FvalueCritical, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf
        tempString = tempString & "                      Noncentral F: " & FormatNumber(FvalueNoncentral, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf
        tempString = tempString & "         Beta (Type II Error Rate): " & FormatNumber(Beta, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf
        tempString = tempString & "                    Observed Power: " & FormatNumber(PoBeta, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf & vbCrLf
        tempString += "****************************** END POWER ANALYSIS ******************************" & vbCrLf & vbCrLf & vbCrLf & vbCrLf
        tempString += "****************************** MODEL COEFFICIENTS ******************************" & vbCrLf & vbCrLf
        tempString += "                          B            Std Error    t            Significance" & vbCrLf
        tempString += "                          ------------ ------------ ------------ ------------" & vbCrLf
        tempString = tempString & GetModelCoefficientOutputLines(StandardErrors, B, sigma, validCaseCount) & vbCrLf
        tempString += "                          95% CONFIDENCE INTERVALS" & vbCrLf
        tempString += "                          Lower Bound  Upper Bound" & vbCrLf
        tempString += "                          ------------ ------------" & vbCrLf
        ' The coefficient intervals use n - 2 degrees of freedom, while the simple-slope intervals
        ' below use n - k - 1.
        tempString = tempString & GetModelCoefficientConfidenceIntervalOutputLines(B, StandardErrors, validCaseCount - 2) & vbCrLf
        tempString += "  NOTE: Dependent Variable = " & (Var(DependentIndex).Name & vbCrLf) & "                 Moderator = " & (Var(ModeratorIndex).Name & vbCrLf) & "          Interaction Term = " & (Var(IndependentIndex).Name & " * " & Var(ModeratorIndex).Name & vbCrLf & vbCrLf)
        tempString += "**************************** END MODEL COEFFICIENTS ****************************" & vbCrLf & vbCrLf & vbCrLf & vbCrLf

        ' Writes one block per moderator level listed in RegressionLevelValues. From the tenth
        ' line on, the banner loses one asterisk because the two-digit number is one character
        ' wider, which keeps every banner the same length.
        For i = 0 To Var(ModeratorIndex).RegressionLevelValues.Length - 1
            If i < 9 Then
                tempString = tempString & "****************************** INTERACTION LINE " & (i + 1) & " ******************************" & vbCrLf & vbCrLf
            Else
                tempString = tempString & "****************************** INTERACTION LINE " & (i + 1) & " *****************************" & vbCrLf & vbCrLf
            End If

            tempString += "                                  Moderator: " & (Var(ModeratorIndex).Name & vbCrLf)
            tempString += "                     Level of the Moderator: " & (m.legend(i) & vbCrLf)

            ' The printed slope and intercept come from the chart line data in m.lines for line i,
            ' not from the regression coefficients. A zero slope means a horizontal line, whose
            ' intercept is simply its Y value.
            slope = ((m.lines.YMax(i) - m.lines.YMin(i)) / (m.lines.XMax(i) - m.lines(i)))
            If slope = 0 Then
                yIntercept = m.lines.YMin(i)
            Else
                yIntercept = m.lines.YMin(i) - (slope * m.lines(i))
            End If


            ' Moderator value at which this simple slope is evaluated.
            lComponent = Var(ModeratorIndex).RegressionLevelValues(i)

            ' The standard error of b0 + b1*L is sqrt(var(b0) + 2L cov(b0,b1) + L^2 var(b1)). For
            ' example, with 0.04, -0.01 and 0.01 in those cells and L = 2, this gives sqrt(0.04 -
            ' 0.04 + 0.04) = 0.2.
            Dim SimpleSlopeStandardError As Double = Math.Sqrt(sigma00 + 2 * lComponent * sigma02 + (lComponent ^ 2) * sigma22)

            ' Residual degrees of freedom n - k - 1, stored as an Integer, so a fractional count
            ' would be rounded. For example, 104 cases and 3 predictors give 100.
            a = validCaseCount - PredictorCount - 1

            Dim SimpleSlopeT As Double = (b0 + (b1 * lComponent)) / SimpleSlopeStandardError
            ' This calls the Student t overload, so PvalueF now holds a two-tailed t probability
            ' rather than the ANOVA F probability.
            PvalueF = GetPval(SimpleSlopeT, a)
            If PvalueF < 0.000000001 Then PvalueF = 0.000000001

            'lower and upper bounds using t-dist:
            d = GetTval(0.05, a) * SimpleSlopeStandardError
            lowerBound = b0 + (b1 * lComponent) - d
            upperBound = b0 + (b1 * lComponent) + d


            ' Every value above is computed whether or not Registered is set; the flag only
            ' chooses between printing the numbers and printing placeholder text in each row.
            If Registered = True Then
                tempString = tempString & "                               Simple Slope: " & FormatNumber(slope, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf
                tempString = tempString & "                                  Intercept: " & FormatNumber(yIntercept, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf
                tempString = tempString & "             Standard Error of Simple Slope: " & FormatNumber(SimpleSlopeStandardError, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf
                tempString = tempString & "                         Degrees of Freedom: " & a & vbCrLf
                tempString = tempString & "                                          t: " & FormatNumber(SimpleSlopeT, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf
                tempString = tempString & "  Significance of Simple Slope (two-tailed): " & FormatNumber(PvalueF, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf
                ' The one-tailed probability is taken as half of the floored two-tailed value.
                tempString = tempString & "  Significance of Simple Slope (one-tailed): " & FormatNumber(PvalueF / 2, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf & vbCrLf
                tempString += "                                             Lower Bound  Upper Bound" & vbCrLf
                tempString += "                                             ------------ ------------" & vbCrLf
                tempString = tempString & "             95% CI around the Simple Slope: " & FormatNumber(lowerBound, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & "  " & FormatNumber(upperBound, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf & vbCrLf
            Else
                tempString += "                               Simple Slope: REGISTRATION REQUIRED!" & vbCrLf
                tempString += "                                  Intercept: REGISTRATION REQUIRED!" & vbCrLf
                tempString += "             Standard Error of Simple Slope: REGISTRATION REQUIRED!" & vbCrLf
                tempString += "                         Degrees of Freedom: REGISTRATION REQUIRED!" & vbCrLf
                tempString += "                                          t: REGISTRATION REQUIRED!" & vbCrLf
                tempString += "  Significance of Simple Slope (two-tailed): REGISTRATION REQUIRED!" & vbCrLf
                tempString += "  Significance of Simple Slope (one-tailed): REGISTRATION REQUIRED!" & vbCrLf & vbCrLf
                tempString += "                                             Lower Bound  Upper Bound" & vbCrLf
                tempString += "                                             ------------ ------------" & vbCrLf
                tempString += "             95% CI around the Simple Slope: REGISTRATION REQUIRED!" & vbCrLf & vbCrLf
            End If

            If i < 9 Then
                tempString = tempString & "********************************** END LINE " & (i + 1) & " **********************************" & vbCrLf & vbCrLf & vbCrLf & vbCrLf
            Else
                tempString = tempString & "********************************** END LINE " & (i + 1) & " *********************************" & vbCrLf & vbCrLf & vbCrLf & vbCrLf
            End If

        Next
        tempString += "**************************** DESCRIPTIVE STATISTICS ****************************" & vbCrLf & vbCrLf
        tempString += "                          Mean       Std Dev    N          Minimum    Maximum" & vbCrLf
        tempString += "                          ---------- ---------- ---------- ---------- ----------" & vbCrLf
        ' The N column repeats the shared valid case count on every row, because the means and
        ' deviations use the same complete-case set.
        tempString = tempString & GetDescriptiveStatisticsOutputLines(validCaseCount) & vbCrLf
        tempString += "************************** END DESCRIPTIVE STATISTICS **************************" & vbCrLf & vbCrLf & vbCrLf & vbCrLf
        tempString += "********************************* CORRELATIONS *********************************" & vbCrLf & vbCrLf
        ' PredictorCount is passed as the last index, so rows and columns run from the dependent
        ' variable (0) through the last covariate, which matches the bounds of sigma.
        tempString = tempString & GetCorrelationsOutputLines(sigma, PredictorCount)
        tempString += "******************************* END CORRELATIONS *******************************" & vbCrLf & vbCrLf & vbCrLf
        ' Elapsed wall-clock time since StartTime, printed in seconds with 4 decimals.
        totalEllapsedTime = Now.Subtract(StartTime)
        Dim tempTime As String = FormatNumber(totalEllapsedTime.TotalMilliseconds / 1000, 4)
        tempString = tempString & "Total execution time: " & tempTime & " seconds." & vbCrLf & vbCrLf
        tempString = tempString & "Output generated by Interaction! version " & Application.ProductVersion.Substring(0, Application.ProductVersion.LastIndexOf(".")) & vbCrLf
        tempString = tempString & "Download the latest version at: http://www.stats-tools.example/Interaction" & vbCrLf
        tempString = tempString & "Copyright (c) 2006 by Example Author. All Rights Reserved." & vbCrLf & vbCrLf
        tempString = tempString & "########################### END INTERACTION ANALYSIS ###########################"

        ' The report is placed both in the control's Text and through the form's
        ' SetStatisticalOutputText method.
        m.statisticalOutput.Text = tempString
        m.SetStatisticalOutputText(tempString)
    End Sub

    ''' <summary>
    ''' Builds one interval row per regression parameter, computed as B plus or minus the critical t
    ''' times the standard error. For example, B = 1.5, SE = 0.5 and a critical t of 2 give 0.5 and
    ''' 2.5. An infinite or NaN half-width prints words in both columns.
    ''' </summary>
    Private Function GetModelCoefficientConfidenceIntervalOutputLines(ByVal B(,) As Double, ByVal StandardErrors() As Double, ByVal df As Double) As String
        Dim s As String = ""
        Dim i As Integer
        Dim tval As Double = GetTval(0.05, df)
        Dim ts As Double

        ' The loop runs through GetPredictorCount inclusive, which gives one row per
        ' RegressionValue slot: the constant at 0, variables through GetVarIndex, and the
        ' interaction label at position 3.
        For i = 0 To GetPredictorCount()
            Dim tempString As String
            If i = 0 Then
                tempString = GetVarNameString("(Regression Constant)")
            ElseIf i <> 3 Then
                tempString = GetVarNameString(Var(GetVarIndex(i)).Name)
            Else
                tempString = GetVarNameString("Interaction Term")
            End If

            s = s & tempString

            ts = StandardErrors(i) * tval
            If Double.IsInfinity(ts) = True Then
                s = s & "infinity     infinity   " & vbCrLf
            ElseIf Double.IsNaN(ts) = True Then
                s = s & "undefined    undefined  " & vbCrLf
            Else
                s = s & FormatNumber(B(i, 0) - ts, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & "  "

                s = s & FormatNumber(B(i, 0) + ts, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf
            End If
        Next

        Return s
    End Function

    ''' <summary>
    ''' No return type is declared, so the result is typed Object, though a String is always
    ''' returned. Each variable gets a heading followed by one line per partner variable, rather
    ''' than a grid, and indexes are inclusive up to size.
    ''' </summary>
    Private Function GetCorrelationsOutputLines(ByVal cm(,) As Double, ByVal size As Integer)
        Dim s As String = ""
        Dim i, j As Integer

        For i = 0 To size
            Dim rowName As String
            If i <> 3 Then
                rowName = Var(GetVarIndex(i)).Name
            Else
                rowName = "Interaction Term"
            End If

            ' The heading uses the full name, while partner names are cut to 22 characters by
            ' GetVarNameString.
            s = s & "                          " & rowName & vbCrLf
            s = s & "                          ----------------------" & vbCrLf
            For j = 0 To size
                Dim colName As String
                If j <> 3 Then
                    colName = Var(GetVarIndex(j)).Name
                Else
                    colName = "Interaction Term"
                End If

                s = s & GetVarNameString(colName) & FormatNumber(cm(i, j), 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & vbCrLf

            Next
            s = s & vbCrLf
        Next
        Return s
    End Function

    ''' <summary>
    ''' Prints mean, standard deviation, N, minimum and maximum for the four model variables, then
    ''' for each covariate. Values are formatted to 10 decimals and cut to 9 characters, and each
    ''' row is prefixed by the 26-character name column.
    ''' </summary>
    Private Function GetDescriptiveStatisticsOutputLines(ByVal ValidCaseCount As Double) As String
        Dim s, s2 As String

        s = ""

        s2 = GetVarNameString(Var(DependentIndex).Name)
        s = s & s2
        s = s & FormatNumber(Var(DependentIndex).Mean, 10, TriState.True, TriState.False, TriState.False).Substring(0, 9) & "  "
        s = s & FormatNumber(Var(DependentIndex).StandardDeviation, 10, TriState.True, TriState.False, TriState.False).Substring(0, 9) & "  "
        s = s & FormatNumber(ValidCaseCount, 10, TriState.True, TriState.False, TriState.False).Substring(0, 9) & "  "
        s = s & FormatNumber(Var(DependentIndex).Min, 10, TriState.True, TriState.False, TriState.False).Substring(0, 9) & "  "
        s = s & FormatNumber(Var(DependentIndex).Max, 10, TriState.True, TriState.False, TriState.False).Substring(0, 9) & vbCrLf

        s2 = GetVarNameString(Var(IndependentIndex).Name)
        s = s & s2
        s = s & FormatNumber(Var(IndependentIndex).Mean, 10, TriState.True, TriState.False, TriState.False).Substring(0, 9) & "  "
        s = s & FormatNumber(Var(IndependentIndex).StandardDeviation, 10, TriState.True, TriState.False, TriState.False).Substring(0, 9) & "  "
        s = s & FormatNumber(ValidCaseCount, 10, TriState.True, TriState.False, TriState.False).Substring(0, 9) & "  "
        s = s & FormatNumber(Var(IndependentIndex).Min, 10, TriState.True, TriState.False, TriState.False).Substring(0, 9) & "  "
        s = s & FormatNumber(Var(IndependentIndex).Max, 10, TriState.True, TriState.False, TriState.False).Substring(0, 9) & vbCrLf

        s2 = GetVarNameString(Var(ModeratorIndex).Name)
        s = s & s2
        s = s & FormatNumber(Var(ModeratorIndex).Mean, 10, TriState.True, TriState.False, TriState.False).Substring(0, 9) & "  "
        s = s & FormatNumber(Var(ModeratorIndex).StandardDeviation, 10, TriState.True, TriState.False, TriState.False).Substring(0, 9) & "  "
        s = s & FormatNumber(ValidCaseCount, 10, TriState.True, TriState.False, TriState.False).Substring(0, 9) & "  "
        s = s & FormatNumber(Var(ModeratorIndex).Min, 10, TriState.True, TriState.False, TriState.False).Substring(0, 9) & "  "
        s = s & FormatNumber(Var(ModeratorIndex).Max, 10, TriState.True, TriState.False, TriState.False).Substring(0, 9) & vbCrLf

        s2 = GetVarNameString("Interaction Term")
        s = s & s2
        ' The interaction row is labelled with a fixed name, but its statistics come from the
        ' variable at InteractionIndex.
        s = s & FormatNumber(Var(InteractionIndex).Mean, 10, TriState.True, TriState.False, TriState.False).Substring(0, 9) & "  "
        s = s & FormatNumber(Var(InteractionIndex).StandardDeviation, 10, TriState.True, TriState.False, TriState.False).Substring(0, 9) & "  "
        s = s & FormatNumber(ValidCaseCount, 10, TriState.True, TriState.False, TriState.False).Substring(0, 9) & "  "
        s = s & FormatNumber(Var(InteractionIndex).Min, 10, TriState.True, TriState.False, TriState.False).Substring(0, 9) & "  "
        s = s & FormatNumber(Var(InteractionIndex).Max, 10, TriState.True, TriState.False, TriState.False).Substring(0, 9) & vbCrLf

        If Not CovariateIndex Is Nothing Then
            Dim i As Integer
            For i = 0 To CovariateIndex.Length - 1
                s2 = GetVarNameString(Var(CovariateIndex(i)).Name)
                s = s & s2
                s = s & FormatNumber(Var(CovariateIndex(i)).Mean, 10, TriState.True, TriState.False, TriState.False).Substring(0, 9) & "  "
                s = s & FormatNumber(Var(CovariateIndex(i)).StandardDeviation, 10, TriState.True, TriState.False, TriState.False).Substring(0, 9) & "  "
                s = s & FormatNumber(ValidCaseCount, 10, TriState.True, TriState.False, TriState.False).Substring(0, 9) & "  "
                s = s & FormatNumber(Var(CovariateIndex(i)).Min, 10, TriState.True, TriState.False, TriState.False).Substring(0, 9) & "  "
                s = s & FormatNumber(Var(CovariateIndex(i)).Max, 10, TriState.True, TriState.False, TriState.False).Substring(0, 9) & vbCrLf
            Next
        End If

        Return s
    End Function

    ''' <summary>
    ''' For each parameter, prints B, its standard error, the t ratio and a two-tailed probability
    ''' with n - 2 degrees of freedom. The variable t first holds the standard error and is then
    ''' overwritten with B divided by it.
    ''' </summary>
    Private Function GetModelCoefficientOutputLines(ByVal StandardErrors() As Double, ByVal B(,) As Double, ByVal cm(,) As Double, ByVal ValidCaseCount As Double) As String

        Dim s As String
        Dim t As Double
        Dim p As Double
        Dim i As Integer

        s = ""
        For i = 0 To GetPredictorCount()
            Dim rowName As String
            If i = 0 Then
                rowName = GetVarNameString("(Regression Constant)")
            ElseIf i <> 3 Then
                rowName = GetVarNameString(Var(GetVarIndex(i)).Name)
            Else
                rowName = GetVarNameString("Interaction Term")
            End If

            s = s & rowName

            'output B
            s = s & FormatNumber(B(i, 0), 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & "  "


            'output std error
            t = StandardErrors(i)
            ' A standard error that is infinite or NaN prints a word instead of a number; the same
            ' check is repeated for t and p because those values come from it.
            If Double.IsInfinity(t) = True Then
                s = s & "infinity     "
            ElseIf Double.IsNaN(t) = True Then
                s = s & "undefined    "
            Else
                s = s & FormatNumber(t, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & "  "
            End If


            'output t
            t = B(i, 0) / t
            If Double.IsInfinity(t) = True Then
                s = s & "infinity     "
            ElseIf Double.IsNaN(t) = True Then
                s = s & "undefined    "
            Else
                s = s & FormatNumber(t, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & "  "
            End If

            'output significance
            p = GetPval(t, ValidCaseCount - 2)
            If Double.IsInfinity(p) = True Then
                s = s & "infinity     "
            ElseIf Double.IsNaN(p) = True Then
                s = s & "undefined    "
            Else
                If p < 0.000000001 Then p = 0.000000001
                s = s & FormatNumber(p, 12, TriState.True, TriState.False, TriState.False).Substring(0, 11) & "  "
            End If

            s = s & vbCrLf
        Next

        Return s

    End Function

    ''' <summary>
    ''' Produces a right-aligned label that is always 26 characters: the name is cut to 22
    ''' characters, ": " is appended, the result is left-padded to 24, and two spaces are prefixed.
    ''' For example, "Age" becomes 21 spaces followed by "Age: ". This matches the 26-space indent
    ''' of the table headings.
    ''' </summary>
    Private Function GetVarNameString(ByVal varnameIn As String) As String

        Dim varname As String = varnameIn
        If varname.Length > 22 Then
            varname = varname.Substring(0, 22)
        End If
        varname = varname & ": "

        If varname.Length < 24 Then
            varname = Space(24 - varname.Length) & varname
        End If

        varname = "  " & varname

        Return varname

    End Function

    ''' <summary>
    ''' Formats the five ANOVA columns and keeps the first five, three or two of them for rows 1, 2
    ''' or 3. Degrees of freedom are rounded to an integer and padded to 13 characters, and unused
    ''' zero arguments are formatted but dropped. Any other Line value leaves s unset.
    ''' </summary>
    Private Function GetAnovaOutputLine(ByVal Line As Integer, ByVal SS As Double, ByVal df As Double, ByVal MeanSquare As Double, ByVal F As Double, ByVal Sig As Double) As String

        Dim s As String
        Dim s1, s2, s3, s4, s5 As String

        s1 = FormatNumber(SS, 12, TriState.True, TriState.False, TriState.False)
        s1 = s1.Substring(0, 11) & "  "

        s2 = Convert.ToInt32(df).ToString
        s2 = s2 & Space(13 - s2.Length)

        s3 = FormatNumber(MeanSquare, 12, TriState.True, TriState.False, TriState.False)
        s3 = s3.Substring(0, 11) & "  "

        s4 = FormatNumber(F, 12, TriState.True, TriState.False, TriState.False)
        s4 = s4.Substring(0, 11) & "  "

        s5 = FormatNumber(Sig, 12, TriState.True, TriState.False, TriState.False)
        s5 = s5.Substring(0, 11) & "  "

        Select Case Line
            Case 1
                s = s1 & s2 & s3 & s4 & s5
            Case 2
                s = s1 & s2 & s3
            Case 3
                s = s1 & s2
        End Select

        Return s

    End Function

    ''' <summary>
    ''' Copies complete cases into three design matrices and solves each model by inverting
    ''' cross-products. First the model without the interaction column runs: its coefficients are
    ''' loaded into RegressionValue and GetSS(0) fills the module's SSwithoutIntTerm. Then the full
    ''' model overwrites RegressionValue and yields SS, MSE and the standard errors. The ByRef
    ''' parameters shadow the module fields, so writes to them land in the caller's variables.
    ''' </summary>
    Private Function GetCovarianceMatrixOfRegressionCoefficients(ByRef StandardErrors() As Double, ByRef SS() As Double, ByRef MSE As Double, ByVal ValidCaseCount As Double, ByRef B(,) As Double) As Double(,)

        ' ValidCaseCount must equal the number of rows the loop below fills; it comes from
        ' GetValidCaseCount, which applies the same exclusion test.
        Dim maxRow As Integer = Convert.ToInt32(ValidCaseCount)

        ' X has k + 1 columns: a column of ones for the intercept, then independent, moderator,
        ' interaction and covariates.
        Dim X(maxRow - 1, GetPredictorCount) As Double
        Dim cm As Double(,)
        Dim temp3, temp4 As Double(,)
        ' Xcovariates leaves out the interaction column, so it has k columns, with covariates
        ' starting at column 3 instead of 4.
        Dim Xcovariates(maxRow - 1, GetPredictorCount - 1) As Double
        ' tempArray holds only the independent, moderator and interaction columns, with no
        ' intercept; its inverse cross-product becomes the returned matrix.
        Dim tempArray(maxRow - 1, 2) As Double
        Dim Y(maxRow - 1, 0) As Double

        Dim smallMatrixRow As Integer
        Dim i, j As Integer
        Dim r As Boolean

        r = False
        smallMatrixRow = 0
        ' Rows are appended only for complete cases, so smallMatrixRow is both the write position
        ' and the running count of cases kept.
        For i = 0 To Variable.NumberOfCases - 1
            r = False
            If Var(DependentIndex)(i) = -999999 Then
                r = True
            End If
            If Var(IndependentIndex)(i) = -999999 Then
                r = True
            End If
            If Var(ModeratorIndex)(i) = -999999 Then
                r = True
            End If
            If Var(InteractionIndex)(i) = -999999 Then
                r = True
            End If
            If Not CovariateIndex Is Nothing Then
                For j = 0 To CovariateIndex.Length - 1
                    If Var(CovariateIndex(j))(i) = -999999 Then
                        r = True
                    End If
                Next
            End If
            If Not r = True Then
                'update valid matrix:
                Y(smallMatrixRow, 0) = Var(DependentIndex)(i)
                X(smallMatrixRow, 0) = 1
                X(smallMatrixRow, 1) = Var(IndependentIndex)(i)
                X(smallMatrixRow, 2) = Var(ModeratorIndex)(i)
                X(smallMatrixRow, 3) = Var(InteractionIndex)(i)
                Xcovariates(smallMatrixRow, 0) = 1
                Xcovariates(smallMatrixRow, 1) = Var(IndependentIndex)(i)
                Xcovariates(smallMatrixRow, 2) = Var(ModeratorIndex)(i)
                tempArray(smallMatrixRow, 0) = X(smallMatrixRow, 1)
                tempArray(smallMatrixRow, 1) = X(smallMatrixRow, 2)
                tempArray(smallMatrixRow, 2) = X(smallMatrixRow, 3)
                If Not CovariateIndex Is Nothing Then
                    For j = 0 To CovariateIndex.Length - 1
                        X(smallMatrixRow, j + 4) = Var(CovariateIndex(j))(i)
                        Xcovariates(smallMatrixRow, j + 3) = Var(CovariateIndex(j))(i)
                    Next
                End If
                smallMatrixRow += 1
            End If
        Next i

        Dim Xt As Double(,) = MatLib.Transpose(X)
        Dim Xct As Double(,) = MatLib.Transpose(Xcovariates)
        Dim tempArrayT As Double(,) = MatLib.Transpose(tempArray)
        Dim temp1 As Double(,) = MatLib.Multiply(Xt, X)
        Dim temp5 As Double(,) = MatLib.Multiply(Xct, Xcovariates)
        Dim temp2 As Double(,) = MatLib.Multiply(tempArrayT, tempArray)
        Dim XpY As Double(,) = MatLib.Multiply(Xt, Y)
        Dim XpY2 As Double(,) = MatLib.Multiply(Xct, Y)

        ' Releasing the n-row arrays before the inversions lets their memory be reclaimed; only
        ' the small cross-product matrices and X'Y vectors are kept.
        X = Nothing
        Xcovariates = Nothing
        tempArray = Nothing
        Y = Nothing
        Xt = Nothing
        Xct = Nothing
        tempArrayT = Nothing
        cm = MatLib.Inv(temp1)
        temp3 = MatLib.Inv(temp5)
        temp4 = MatLib.Inv(temp2)
        temp1 = Nothing
        temp5 = Nothing
        temp2 = Nothing

        ' Coefficients of the model without the interaction term are (Xc'Xc)^-1 Xc'Y.
        B = MatLib.Multiply(temp3, XpY2)
        XpY2 = Nothing
        temp3 = Nothing
        ' Fills every slot except the last with the reduced model's k coefficients. GetSS(0) reads
        ' only indexes 0 through k - 1, so the last slot is not used.
        For i = 0 To RegressionValue.Length - 2
            RegressionValue(i) = B(i, 0)
        Next
        ' GetSS reads RegressionValue, so the coefficients must be loaded before this call.
        SSwithoutIntTerm = GetSS(0)
        B = Nothing

        ' Full-model coefficients (X'X)^-1 X'Y replace every RegressionValue slot before GetSS(1)
        ' measures the fit.
        B = MatLib.Multiply(cm, XpY)
        XpY = Nothing
        For i = 0 To RegressionValue.Length - 1
            RegressionValue(i) = B(i, 0)
        Next
        SS = GetSS(1)

        MSE = GetMeanSquareError(SS(0), ValidCaseCount, GetPredictorCountStar)
        ' The coefficient covariance matrix is MSE times (X'X)^-1, and its diagonal gives each
        ' variance. For example, a diagonal cell of 0.25 gives a standard error of 0.5.
        Dim c1 As Double(,) = MatLib.ScalarMultiply(MSE, cm)
        cm = Nothing

        ' ReDim creates a new array in the ByRef parameter, so the caller's StandardErrors
        ' receives it.
        ReDim StandardErrors(RegressionValue.Length - 1)
        For i = 0 To RegressionValue.Length - 1
            StandardErrors(i) = Math.Sqrt(c1(i, i))
        Next

        c1 = Nothing
        ' Returns MSE times the inverted no-intercept cross-product matrix as SB.
        GetCovarianceMatrixOfRegressionCoefficients = MatLib.ScalarMultiply(MSE, temp4)
        temp4 = Nothing
    End Function


    ''' <summary>
    ''' Residual sum of squares over n minus the parameter count. For example, 70 over 104 - 4 gives
    ''' 0.7.
    ''' </summary>
    Private Function GetMeanSquareError(ByVal SSe As Double, ByVal ValidCaseCount As Double, ByVal PredictorCountStar As Double) As Double
        Dim DF As Double
        DF = ValidCaseCount - PredictorCountStar
        Return (SSe / DF)
    End Function

    ''' <summary>
    ''' No return type is declared, so the result is typed Object; the value is regression SS per
    ''' predictor.
    ''' </summary>
    Private Function GetMeanSquareRegression(ByVal SSreg As Double, ByVal PredictorCount As Double)
        Return SSreg / PredictorCount
    End Function

    Private Function GetStandardErrorOfTheEstimate(ByVal MSE As Double) As Double
        Return Math.Sqrt(MSE)
    End Function

    ''' <summary>
    ''' Standard error of a simple regression slope: sqrt((1 - r^2) / (n - 2)) times sdy / sdx. For
    ''' example, r = 0.6, n = 102 and sdy / sdx = 2 give sqrt(0.64 / 100) * 2 = 0.16.
    ''' </summary>
    Private Function GetStandardErrorOfRegressionCoefficient(ByVal rxy As Double, ByVal sdx As Double, ByVal sdy As Double, ByVal ValidCaseCount As Double) As Double

        Dim result, b1 As Double

        result = 1 - (rxy ^ 2)

        b1 = result / (ValidCaseCount - 2)
        b1 = Math.Sqrt(b1)
        result = (sdy / sdx) * b1

        Return result

    End Function

    ''' <summary>
    ''' Scores every complete case with the coefficients currently in RegressionValue. It
    ''' accumulates squared residuals around the prediction and squared deviations of the prediction
    ''' from the dependent mean, which needs ComputeMeans to have run. Type 0 reads the reduced
    ''' layout (covariates from slot 3, no interaction) and Type 1 reads the full layout
    ''' (interaction in slot 3, covariates from slot 4).
    ''' </summary>
    Private Function GetSS(ByVal Type As Integer) As Double()
        Dim i, j As Integer
        Dim tempBln As Boolean
        Dim tempvar As Double
        Dim sumOfSquaresError As Double = 0
        Dim sumOfSquaresSubTotal As Double = 0
        Dim sumOfSquaresTotal As Double = 0
        Dim validCaseCount As Double = 0
        Dim returnSS() As Double

        ReDim returnSS(3)

        tempBln = False
        For i = 0 To Variable.NumberOfCases - 1
            tempBln = False
            If Var(DependentIndex)(i) = -999999 Then
                tempBln = True
            End If
            If Var(IndependentIndex)(i) = -999999 Then
                tempBln = True
            End If
            If Var(ModeratorIndex)(i) = -999999 Then
                tempBln = True
            End If
            If Var(InteractionIndex)(i) = -999999 Then
                tempBln = True
            End If
            If Not CovariateIndex Is Nothing Then
                For j = 0 To CovariateIndex.Length - 1
                    If Var(CovariateIndex(j))(i) = -999999 Then
                        tempBln = True
                    End If
                Next
            End If

            If tempBln = False Then
                If Type = 0 Then
                    tempvar = (RegressionValue(1) * Var(IndependentIndex)(i)) + (RegressionValue(2) * Var(ModeratorIndex)(i))
                ElseIf Type = 1 Then
                    tempvar = (RegressionValue(1) * Var(IndependentIndex)(i)) + (RegressionValue(2) * Var(ModeratorIndex)(i)) + (RegressionValue(3) * Var(InteractionIndex)(i))
                End If

                If Not CovariateIndex Is Nothing Then
                    For j = 0 To CovariateIndex.Length - 1
                        If Type = 0 Then
                            tempvar = tempvar + (RegressionValue(j + 3) * Var(CovariateIndex(j))(i))
                        ElseIf Type = 1 Then
                            tempvar = tempvar + (RegressionValue(j + 4) * Var(CovariateIndex(j))(i))
                        End If
                    Next
                End If

                ' The intercept is added last, after every slope term.
                tempvar = tempvar + RegressionValue(0)

                sumOfSquaresError = sumOfSquaresError + ((Var(DependentIndex)(i) - tempvar) ^ 2)
                sumOfSquaresSubTotal = sumOfSquaresSubTotal + ((tempvar - Var(DependentIndex).Mean) ^ 2)
                validCaseCount += 1
            End If
            ' Yields to the window once per case so the interface stays responsive during long
            ' passes.
            Application.DoEvents()
        Next

        ' Total is built as error plus regression SS; for a least-squares fit with an intercept
        ' this equals the sum of squared deviations of the dependent variable from its mean.
        sumOfSquaresTotal = sumOfSquaresError + sumOfSquaresSubTotal
        returnSS(0) = sumOfSquaresError
        returnSS(1) = sumOfSquaresSubTotal
        returnSS(2) = sumOfSquaresTotal
        returnSS(3) = validCaseCount

        Return returnSS
    End Function


    ''' <summary>
    ''' Counts cases in which the dependent, independent, moderator, interaction and every covariate
    ''' value all differ from -999999. returnInt starts at the Integer default of 0.
    ''' </summary>
    Private Function GetValidCaseCount() As Integer

        Dim i, j, returnInt As Integer
        Dim tempBln As Boolean

        tempBln = False
        For i = 0 To Variable.NumberOfCases - 1
            tempBln = False
            If Var(DependentIndex)(i) = -999999 Then
                tempBln = True
            End If
            If Var(IndependentIndex)(i) = -999999 Then
                tempBln = True
            End If
            If Var(ModeratorIndex)(i) = -999999 Then
                tempBln = True
            End If
            If Var(InteractionIndex)(i) = -999999 Then
                tempBln = True
            End If
            If Not CovariateIndex Is Nothing Then
                For j = 0 To CovariateIndex.Length - 1
                    If Var(CovariateIndex(j))(i) = -999999 Then
                        tempBln = True
                    End If
                Next
            End If

            If tempBln = False Then
                returnInt = returnInt + 1
            End If
            Application.DoEvents()
        Next

        Return returnInt
    End Function

    ''' <summary>
    ''' RegressionValue has one slot for the intercept plus one per slope. For example, two
    ''' covariates give a length of 6 and 5 predictors.
    ''' </summary>
    Private Function GetPredictorCount() As Integer
        Return RegressionValue.Length - 1
    End Function

    ''' <summary>
    ''' Number of estimated parameters: the intercept is counted unless its coefficient is exactly
    ''' 0. For example, a length of 6 with an intercept of 1.2 gives 6.
    ''' </summary>
    Private Function GetPredictorCountStar() As Integer
        If RegressionValue(0) = 0 Then
            Return RegressionValue.Length - 1
        Else
            Return RegressionValue.Length
        End If
    End Function

    ''' <summary>Returns the sample covariance between the two specified variables.</summary>
    Private Function GetCovariance(ByVal IndexVar1 As Integer, ByVal IndexVar2 As Integer) As Double
        Dim i, AllowedCasesCount As Integer
        Dim sumOfProducts As Double
        AllowedCasesCount = 0
        sumOfProducts = 0
        For i = 0 To Variable.NumberOfCases - 1
            ' Unlike the other passes, cases are excluded pairwise: only the two variables given
            ' are checked, although the means come from the complete-case pass.
            If (Var(IndexVar1)(i) <> -999999) And (Var(IndexVar2)(i) <> -999999) Then
                sumOfProducts = sumOfProducts + ((Var(IndexVar1)(i) - Var(IndexVar1).Mean) * (Var(IndexVar2)(i) - Var(IndexVar2).Mean))
                AllowedCasesCount += 1
            End If
            Application.DoEvents()
        Next
        Return (sumOfProducts / (AllowedCasesCount - 1))
    End Function

    ''' <summary>
    ''' Sums products of the stored z-scores over complete cases and divides by ValidCaseCount - 1.
    ''' Because CaseZ uses sample standard deviations with an n - 1 divisor, this gives the Pearson
    ''' correlation. ComputeZScores must have run first.
    ''' </summary>
    Private Function GetCorrelation(ByVal IndexVar1 As Integer, ByVal IndexVar2 As Integer, ByVal ValidCaseCount As Double) As Double
        'gets the correlation between two variables

        Dim i, j, invalidCaseCount As Integer
        Dim Denominator As Double
        Dim smallSumOfProducts As Double
        Dim tempBln As Boolean

        invalidCaseCount = 0
        tempBln = False
        For i = 0 To Variable.NumberOfCases - 1
            tempBln = False
            If Var(DependentIndex)(i) = -999999 Then
                tempBln = True
            End If
            If Var(IndependentIndex)(i) = -999999 Then
                tempBln = True
            End If
            If Var(ModeratorIndex)(i) = -999999 Then
                tempBln = True
            End If
            If Var(InteractionIndex)(i) = -999999 Then
                tempBln = True
            End If
            If Not CovariateIndex Is Nothing Then
                For j = 0 To CovariateIndex.Length - 1
                    If Var(CovariateIndex(j))(i) = -999999 Then
                        tempBln = True
                    End If
                Next
            End If
            If tempBln = False Then
                smallSumOfProducts = smallSumOfProducts + (Var(IndexVar1).CaseZ(i) * Var(IndexVar2).CaseZ(i))
                invalidCaseCount = invalidCaseCount + 1
            End If
            Application.DoEvents()
        Next
        Denominator = ValidCaseCount - 1
        Return (smallSumOfProducts / Denominator)
    End Function

    ''' <summary>
    ''' Builds a symmetric matrix over positions 0 through 3 plus the covariate count. The inner
    ''' loop stops at the diagonal, so each pair below the diagonal is computed once and mirrored
    ''' above it, and the diagonal is set to 1.
    ''' </summary>
    Private Function GetCorrelationMatrix(ByVal ValidCaseCount As Double) As Double(,)

        Dim i, j As Integer
        Dim size As Integer
        If Not CovariateIndex Is Nothing Then
            size = 3 + CovariateIndex.Length
        Else
            size = 3
        End If

        Dim variableCorrelationMatrix(size, size) As Double

        For i = 0 To size
            For j = 0 To size
                If i = j Then
                    variableCorrelationMatrix(i, j) = 1
                    Exit For
                End If
                variableCorrelationMatrix(i, j) = GetCorrelation(GetVarIndex(i), GetVarIndex(j), ValidCaseCount)
                variableCorrelationMatrix(j, i) = variableCorrelationMatrix(i, j)
                Application.DoEvents()
            Next

            Application.DoEvents()
        Next

        Return variableCorrelationMatrix

    End Function

    ''' <summary>
    ''' Maps report positions to Var indexes: 0 dependent, 1 independent, 2 moderator, 3
    ''' interaction, and 4 onward the covariates in order. Coefficient tables handle position 0
    ''' themselves, so positions 1 to k line up with the columns of X.
    ''' </summary>
    Private Function GetVarIndex(ByVal Index As Integer) As Integer
        Select Case Index
            Case 0 : Return DependentIndex
            Case 1 : Return IndependentIndex
            Case 2 : Return ModeratorIndex
            Case 3 : Return InteractionIndex
            Case Else : Return CovariateIndex(Index - 4)
        End Select
    End Function

    ''' <summary>
    ''' Scans complete cases only and writes Min and Max for every model variable, using the same
    ''' position order as GetVarIndex.
    ''' </summary>
    Public Sub ComputeMinsAndMaxs()
        Dim i, j As Integer
        Dim maxs(), mins() As Double
        Dim tempBln As Boolean
        tempBln = False
        If Not CovariateIndex Is Nothing Then
            ReDim mins(3 + CovariateIndex.Length)
            ReDim maxs(3 + CovariateIndex.Length)
        Else
            ReDim mins(3)
            ReDim maxs(3)
        End If

        For i = 0 To mins.Length - 1
            ' Starting values sit outside any expected data so the first complete case replaces
            ' them; with no complete cases, these values are what get stored.
            mins(i) = 999999999999999.0
            maxs(i) = -999999999999999.0
        Next

        For i = 0 To Variable.NumberOfCases - 1
            tempBln = False
            If Var(DependentIndex)(i) = -999999 Then
                tempBln = True
            End If
            If Var(IndependentIndex)(i) = -999999 Then
                tempBln = True
            End If
            If Var(ModeratorIndex)(i) = -999999 Then
                tempBln = True
            End If
            If Var(InteractionIndex)(i) = -999999 Then
                tempBln = True
            End If

            If Not CovariateIndex Is Nothing Then
                For j = 0 To CovariateIndex.Length - 1
                    If Var(CovariateIndex(j))(i) = -999999 Then
                        tempBln = True
                    End If
                Next
            End If

            If tempBln = False Then
                If Var(DependentIndex)(i) < mins(0) Then mins(0) = Var(DependentIndex)(i)
                If Var(DependentIndex)(i) > maxs(0) Then maxs(0) = Var(DependentIndex)(i)
                If Var(IndependentIndex)(i) < mins(1) Then mins(1) = Var(IndependentIndex)(i)
                If Var(IndependentIndex)(i) > maxs(1) Then maxs(1) = Var(IndependentIndex)(i)
                If Var(ModeratorIndex)(i) < mins(2) Then mins(2) = Var(ModeratorIndex)(i)
                If Var(ModeratorIndex)(i) > maxs(2) Then maxs(2) = Var(ModeratorIndex)(i)
                If Var(InteractionIndex)(i) < mins(3) Then mins(3) = Var(InteractionIndex)(i)
                If Var(InteractionIndex)(i) > maxs(3) Then maxs(3) = Var(InteractionIndex)(i)

                If Not CovariateIndex Is Nothing Then
                    For j = 0 To CovariateIndex.Length - 1
                        If Var(CovariateIndex(j))(i) < mins(j + 4) Then mins(j + 4) = Var(CovariateIndex(j))(i)
                        If Var(CovariateIndex(j))(i) > maxs(j + 4) Then maxs(j + 4) = Var(CovariateIndex(j))(i)
                    Next
                End If
            End If
            Application.DoEvents()
        Next

        Var(DependentIndex).Min = mins(0)
        Var(DependentIndex).Max = maxs(0)
        Var(IndependentIndex).Min = mins(1)
        Var(IndependentIndex).Max = maxs(1)
        Var(ModeratorIndex).Min = mins(2)
        Var(ModeratorIndex).Max = maxs(2)
        Var(InteractionIndex).Min = mins(3)
        Var(InteractionIndex).Max = maxs(3)

        If Not CovariateIndex Is Nothing Then
            For i = 0 To CovariateIndex.Length - 1
                Var(CovariateIndex(i)).Min = mins(i + 4)
                Var(CovariateIndex(i)).Max = maxs(i + 4)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Sums each model variable over complete cases and divides by the shared count. With no
    ''' complete cases the Double division is 0 / 0, which stores NaN.
    ''' </summary>
    Public Sub ComputeMeans()
        Dim i, j, countOfValidCases As Integer
        Dim tempBln As Boolean
        Dim sums() As Double
        tempBln = False
        If Not CovariateIndex Is Nothing Then
            ReDim sums(3 + CovariateIndex.Length)
        Else
            ReDim sums(3)
        End If
        countOfValidCases = 0
        For i = 0 To Variable.NumberOfCases - 1
            tempBln = False
            If Var(DependentIndex)(i) = -999999 Then
                tempBln = True
            End If
            If Var(IndependentIndex)(i) = -999999 Then
                tempBln = True
            End If
            If Var(ModeratorIndex)(i) = -999999 Then
                tempBln = True
            End If
            If Var(InteractionIndex)(i) = -999999 Then
                tempBln = True
            End If


            If Not CovariateIndex Is Nothing Then
                For j = 0 To CovariateIndex.Length - 1
                    If Var(CovariateIndex(j))(i) = -999999 Then
                        tempBln = True
                    End If
                Next
            End If

            If tempBln = False Then
                sums(0) += Var(DependentIndex)(i)
                sums(1) += Var(IndependentIndex)(i)
                sums(2) += Var(ModeratorIndex)(i)
                sums(3) += Var(InteractionIndex)(i)
                If Not CovariateIndex Is Nothing Then
                    For j = 0 To CovariateIndex.Length - 1
                        sums(j + 4) += Var(CovariateIndex(j))(i)
                    Next
                End If
                countOfValidCases += 1
            End If
            Application.DoEvents()
        Next

        Var(DependentIndex).Mean = sums(0) / countOfValidCases
        Var(IndependentIndex).Mean = sums(1) / countOfValidCases
        Var(ModeratorIndex).Mean = sums(2) / countOfValidCases
        Var(InteractionIndex).Mean = sums(3) / countOfValidCases

        If Not CovariateIndex Is Nothing Then
            For j = 0 To CovariateIndex.Length - 1
                Var(CovariateIndex(j)).Mean = sums(j + 4) / countOfValidCases
            Next
        End If
    End Sub

    ''' <summary>
    ''' Sample standard deviation, the square root of the squared deviations from the stored Mean
    ''' over (count - 1), so ComputeMeans must run first. For example, the values 2, 4 and 6 give
    ''' sqrt(8 / 2) = 2. A single complete case divides 0 by 0.
    ''' </summary>
    Public Sub ComputeStandardDeviations()
        Dim i, j, countOfValidCases As Integer
        Dim tempBln As Boolean
        Dim SumOfSq() As Double
        tempBln = False
        If Not CovariateIndex Is Nothing Then
            ReDim SumOfSq(3 + CovariateIndex.Length)
        Else
            ReDim SumOfSq(3)
        End If
        countOfValidCases = 0
        For i = 0 To Variable.NumberOfCases - 1
            tempBln = False
            If Var(DependentIndex)(i) = -999999 Then
                tempBln = True
            End If
            If Var(IndependentIndex)(i) = -999999 Then
                tempBln = True
            End If
            If Var(ModeratorIndex)(i) = -999999 Then
                tempBln = True
            End If
            If Var(InteractionIndex)(i) = -999999 Then
                tempBln = True
            End If


            If Not CovariateIndex Is Nothing Then
                For j = 0 To CovariateIndex.Length - 1
                    If Var(CovariateIndex(j))(i) = -999999 Then
                        tempBln = True
                    End If
                Next
            End If

            If tempBln = False Then
                SumOfSq(0) += ((Var(DependentIndex)(i) - Var(DependentIndex).Mean) ^ 2)
                SumOfSq(1) += ((Var(IndependentIndex)(i) - Var(IndependentIndex).Mean) ^ 2)
                SumOfSq(2) += ((Var(ModeratorIndex)(i) - Var(ModeratorIndex).Mean) ^ 2)
                SumOfSq(3) += ((Var(InteractionIndex)(i) - Var(InteractionIndex).Mean) ^ 2)
                If Not CovariateIndex Is Nothing Then
                    For j = 0 To CovariateIndex.Length - 1
                        SumOfSq(j + 4) += ((Var(CovariateIndex(j))(i) - Var(CovariateIndex(j)).Mean) ^ 2)
                    Next
                End If
                countOfValidCases += 1
            End If
            Application.DoEvents()
        Next
        Var(DependentIndex).StandardDeviation = (SumOfSq(0) / (countOfValidCases - 1)) ^ 0.5
        Var(IndependentIndex).StandardDeviation = (SumOfSq(1) / (countOfValidCases - 1)) ^ 0.5
        Var(ModeratorIndex).StandardDeviation = (SumOfSq(2) / (countOfValidCases - 1)) ^ 0.5
        Var(InteractionIndex).StandardDeviation = (SumOfSq(3) / (countOfValidCases - 1)) ^ 0.5
        If Not CovariateIndex Is Nothing Then
            For j = 0 To CovariateIndex.Length - 1
                Var(CovariateIndex(j)).StandardDeviation = ((SumOfSq(j + 4) / (countOfValidCases - 1)) ^ 0.5)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Writes CaseZ only for complete cases, using the stored Mean and StandardDeviation; excluded
    ''' cases keep whatever CaseZ already held. A zero standard deviation makes the score infinite
    ''' or NaN.
    ''' </summary>
    Public Sub ComputeZScores()
        Dim i, j As Integer
        Dim tempBln As Boolean
        tempBln = False
        For i = 0 To Variable.NumberOfCases - 1
            tempBln = False
            If Var(DependentIndex)(i) = -999999 Then
                tempBln = True
            End If
            If Var(IndependentIndex)(i) = -999999 Then
                tempBln = True
            End If
            If Var(ModeratorIndex)(i) = -999999 Then
                tempBln = True
            End If
            If Var(InteractionIndex)(i) = -999999 Then
                tempBln = True
            End If


            If Not CovariateIndex Is Nothing Then
                For j = 0 To CovariateIndex.Length - 1
                    If Var(CovariateIndex(j))(i) = -999999 Then
                        tempBln = True
                    End If
                Next
            End If

            If tempBln = False Then
                Var(DependentIndex).CaseZ(i) = (Var(DependentIndex)(i) - Var(DependentIndex).Mean) / Var(DependentIndex).StandardDeviation
                Var(IndependentIndex).CaseZ(i) = (Var(IndependentIndex)(i) - Var(IndependentIndex).Mean) / Var(IndependentIndex).StandardDeviation
                Var(ModeratorIndex).CaseZ(i) = (Var(ModeratorIndex)(i) - Var(ModeratorIndex).Mean) / Var(ModeratorIndex).StandardDeviation
                Var(InteractionIndex).CaseZ(i) = (Var(InteractionIndex)(i) - Var(InteractionIndex).Mean) / Var(InteractionIndex).StandardDeviation
                If Not CovariateIndex Is Nothing Then
                    For j = 0 To CovariateIndex.Length - 1
                        Var(CovariateIndex(j)).CaseZ(i) = (Var(CovariateIndex(j))(i) - Var(CovariateIndex(j)).Mean) / Var(CovariateIndex(j)).StandardDeviation
                    Next
                End If
            End If
            Application.DoEvents()
        Next
    End Sub


    ''' <summary>
    ''' Bisection search for the t whose two-tailed probability equals p. The search runs on a value
    ''' t in (0, 1) that maps to tval = 1/t - 1, so it covers every positive t. A probability above
    ''' p means tval is too small, so t is lowered to raise it. The step halves each pass until it
    ''' drops below 1e-12, about 39 passes, and the result is rounded to 10 decimals through a
    ''' formatted string.
    ''' </summary>
    Private Function GetTval(ByVal p As Double, ByVal df As Double) As Double
        Dim tval, shft, t, result As Double

        tval = 0.0
        t = 0.05
        shft = 0.5
        Do While shft > 0.000000000001
            tval = 1 / t - 1
            shft = shft / 2
            ' df is passed as a Double and converted to Integer to select the Student t overload.
            If GetPval(tval, df) > p Then
                t = t - shft
            Else
                t = t + shft
            End If
        Loop
        Dim firstTry As String = FormatNumber(tval, 10, TriState.True, TriState.False, TriState.False)
        result = Convert.ToDouble(firstTry)

        Return result

    End Function

    Private Function GetPval(ByVal t As Double, ByVal df As Integer) As Double

        'THIS FUNCTION WAS PORTED FROM THE QUICKBASIC CODE PRESENTED IN:
        'Foran, J.W., Richards, S.K., (1993). 25 Problems
        '      and 101 Subroutines. New York: Macmillian.

        'returns the two-tailed probability estimate

        Dim m As Double
        Dim a As Double
        Dim c As Double
        Dim cosW As Double
        Dim z As Double
        Dim w As Double

        m = 1.5707963267948966
        ' Uses w = atan(|t| / sqrt(df)) and series in cos^2(w) that differ for odd and even df;
        ' 1.5707963267948966 is pi / 2.
        t = Math.Abs(t)
        z = t / (Math.Sqrt(df))
        w = Math.Atan(z)


        ' With one degree of freedom the result is closed-form. For example, t = 1 gives w = pi/4
        ' and a probability of 1 - 0.5 = 0.5.
        If df = 1 Then
            Return 1 - (w / m)
        End If

        a = Math.Sin(w)
        cosW = Math.Cos(w)

        ' IEEERemainder of an integer by 2 is -1, 0 or 1, so its absolute value gives the parity
        ' of df.
        c = Math.Abs(Math.IEEERemainder(df, 2))
        If c = 1 Then
            Return 1 - ((w + a * cosW * StatCom((cosW * cosW), 2, df - 3, -1)) / m)
        Else
            ' For even df the series starts at 1. For example, df = 2 leaves only the leading 1,
            ' so the result is 1 - sin(w), which at t = sqrt(2) is about 0.293.
            Return 1 - (a * StatCom((cosW * cosW), 1, df - 3, -1))
        End If

    End Function

    Private Function GetPval(ByVal F As Double, ByVal dfReg As Double, ByVal dfResid As Double) As Double
        ' FUNCTION AVAILABLE IN:
        'Foran, J.W., Richards, S.K., (1993). 25 Problems
        '      and 101 Subroutines. New York: Macmillian.

        'Computes the p-value of any given F-ratio in the ANOVA part of a
        'total regression analysis.  Ported from QuickBasic code (Foran & Richards, 1993).

        'answer will be the probability estimate
        Dim p As Double

        'floating point values for pi / 2, the numerator and denominator degrees of freedom
        'the F ratio and z, working vars
        Dim pi, a, sinA, c, i, z As Double

        pi = 1.5707963267948966
        ' z = dfResid / (dfReg F + dfResid) feeds the even-df series, and angle a feeds the
        ' odd-odd case.
        z = dfResid / (dfReg * F + dfResid)
        a = Math.Atan(Math.Sqrt(dfReg * F / dfResid))
        p = a / pi
        sinA = (Math.Sin(a))
        c = Math.Cos(a)

        If Math.Abs(Math.IEEERemainder(dfReg, 2)) = 0 Then
            ' For even dfReg the upper tail is a series times z^(dfResid/2). For example, dfReg =
            ' 2, dfResid = 10 and F = 5 give z = 0.5, an empty series of 1, and p = 0.5^5 =
            ' 0.03125.
            Return (StatCom((1 - z), dfResid, dfReg + dfResid - 4, dfResid - 2) * z ^ (dfResid / 2))
        End If

        If Math.Abs(Math.IEEERemainder(dfResid, 2)) = 0 Then
            Return (1 - StatCom(z, dfReg, dfReg + dfResid - 4, dfReg - 2) * (1 - z) ^ (dfReg / 2))
        End If

        ' When both degrees of freedom are odd, the result is built from the angle terms: p starts
        ' at a / (pi/2), a Student-type series is added, and a second series corrects for dfReg
        ' above 1.
        If dfResid > 1 Then p = p + sinA * c * StatCom(c * c, 2, dfResid - 3, -1) / pi
        If dfReg = 1 Then Return (1 - p)

        i = 4 * StatCom(sinA * sinA, dfResid + 1, dfReg + dfResid - 4, dfResid - 2) * sinA * (c ^ dfResid) / Math.PI

        If dfResid = 1 Then
            Return (1 - p + i / 2)
        Else
            ' a is reused as the loop counter; each pass multiplies i by a / (a - 0.5).
            For a = 2 To (dfResid - 1) / 2
                i = i * a / (a - 0.5)
            Next a
            Return (1 - p + i)
        End If
    End Function


    ''' <summary>
    ''' Returns 1 plus a running series in which each term is the previous one times q times k / (k
    ''' - offset), with k starting at i and rising by 2 while k &lt;= j. For example, q = 0.5, i =
    ''' 2, j = 4 and offset = -1 give 1 + 0.3333 + 0.1333 = 1.4667. An empty range returns 1.
    ''' </summary>
    Private Function StatCom(ByVal q As Double, ByVal i As Double, ByVal j As Double, ByVal offset As Double) As Double
        'from Foran & Richards, 1993 - QUICKBASIC IMPLEMENTATION OF STATISTIC MODELS

        'called by GetPval

        Dim zz, z As Double
        Dim k As Integer

        zz = 1
        z = zz
        k = i

        Do While k <= j
            zz = zz * q * k / (k - offset)
            z = z + zz
            k = k + 2
        Loop

        Return z

    End Function

    ''' <summary>
    ''' Normal approximation of power using cube roots of the scaled critical F. The noncentrality
    ''' is f2 * n, and the denominator degrees of freedom are n - v - 1. The result is a standard
    ''' normal deviate, not a probability.
    ''' </summary>
    Private Function GetPower(ByVal dfNumerator As Double, ByVal n As Double, ByVal f2 As Double, ByVal Fcritical As Double) As Double
        'used for observed power:
        Dim v, u, e, p, t, bTerm, f As Double

        v = dfNumerator
        u = n - v - 1
        e = f2 * n ' used for noncentrality parameters
        p = v * Fcritical / (v + e) ' used for denom 1
        t = 1 - 2 / (9 * u)
        bTerm = 2 * (v + 2 * e) / (9 * ((v + e) ^ 2)) ' numer1
        'ans: power=1-b-t*p^(1/3)
        f = 1 - bTerm - t * p ^ (1 / 3)
        'dist proximated with a standard normal distribution
        p = bTerm
        t = v * Fcritical / (v + e)
        bTerm = 2 / (9 * u)
        f = f / (bTerm * t ^ (2 / 3) + p) ^ 0.5
        Return f
    End Function

    Private Function GetFcritical(ByVal df_Numerator As Double, ByVal df_Denominator As Double, ByVal p As Double) As Double
        Dim x, y, sh As Double

        y = 0.5
        sh = 0.5
        x = 0
        Do While sh > 0.000000000001
            x = 1 / y - 1
            sh = sh / 2
            If GetPval(x, df_Numerator, df_Denominator) > p Then
                y = y - sh
            Else
                y = y + sh
            End If
        Loop
        Return x
    End Function

    ''' <summary>
    ''' Converts the critical F, the degrees of freedom and lambda into a standard normal deviate. A
    ''' larger lambda raises the first square root and so the deviate, which gives a larger area and
    ''' higher power in the caller.
    ''' </summary>
    Private Function GetNonCentralF(ByVal df_Numerator As Double, ByVal df_Denominator As Double, ByVal lambda As Double, ByVal F_Critical As Double) As Double
        'normal approximation of the noncentral F distribution

        Dim z, n_df1, n_df2, df1, df2 As Double
        z = F_Critical
        df1 = df_Numerator
        df2 = df_Denominator

        'numerator of NF:
        n_df1 = df1
        n_df2 = df2

        ' z = [sqrt(2(v1 + lambda) - (v1 + 2 lambda) / (v1 + lambda)) - sqrt((2 v2 - 1) v1 F /
        ' v2)] / sqrt(v1 F / v2 + (v1 + 2 lambda) / (v1 + lambda)).
        z = (Math.Sqrt(2 * (n_df1 + lambda) - ((n_df1 + (2 * lambda)) / (n_df1 + lambda))) - Math.Sqrt((((2 * n_df2) - 1) * z * n_df1) / n_df2)) / Math.Sqrt(((n_df1 * z) / n_df2) + (n_df1 + (2 * lambda)) / (n_df1 + lambda))

        Return z
    End Function

    ''' <summary>
    ''' Returns the standard normal cumulative area left of z. A polynomial in t = 1 / (1 +
    ''' 0.2316419 |z|) times the normal density gives the upper tail, and Sign reflects the result
    ''' for negative z. For example, z = 0 gives a density of 0.3989 times a polynomial sum of
    ''' 1.2533, about 0.5, so the result is 0.5.
    ''' </summary>
    Private Function GetAreaUnderNormalCurve(ByVal z As Double) As Double

        Dim sqrt2pi, b1, b2, b3, b4, b5, t, Sign As Double
        ' Approximation of the square root of 2 pi, used to scale the normal density.
        sqrt2pi = 2.506628
        'constants used in Abramowitz and Stegun (1965)
        b1 = 0.3193815
        b2 = -0.3565638
        b3 = 1.7814779
        b4 = -1.821256
        b5 = 1.3302744


        If z > 0 Or z = 0 Then
            Sign = 1
        Else
            Sign = -1
        End If

        'formula 7.1.26 in Abramowitz and Stegun (1965, p.932):
        t = 1 / (1 + 0.2316419 * Sign * z)
        Sign = 0.5 + Sign * (0.5 - ((Math.Exp(-z * z / 2)) / sqrt2pi) * (t * (b1 + t * (b2 + t * (b3 + t * (b4 + (t * b5)))))))

        Return Sign

    End Function

End Module

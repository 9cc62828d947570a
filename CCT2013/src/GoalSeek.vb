Option Strict Off
Option Explicit On

Public Class GoalSeek
	'---------------------------------------------------------------------
	'Goalseak functionality for fans and pumps
	'---------------------------------------------------------------------
	
	Private coefficients() As Double
	Private suctionLiftCoefficient As Double
    Private headStatic As Double
	Private headBEP As Double
	Private flowBEP As Double
	Private headSys As Double
	Private flowBin As Double
	Private pressure As Double
	Private isFanMeasure As Boolean = False
	Private xValue As Double
	Private effBEP As Double
	Private isEstFlow As Boolean = False
	Private flowOP As Double
	Private pressBEP As Double
	Private isFanVSD As Boolean = False
	
	Public Structure POINT
		Dim x As Double
		Dim y As Double
	End Structure
	
	Public Structure LINEAR
		Dim slope As Double
		Dim intercept As Double
	End Structure
	
	Public Sub SetFanVSDConstants(ByVal nCoefficients() As Double, ByVal nQop As Double, ByVal nQbep As Double, ByVal nPop As Double, ByVal nPbep As Double)
		Dim i As Integer
		coefficients = nCoefficients
		flowOP = nQop
		flowBEP = nQbep
		pressure = nPop
		pressBEP = nPbep
		
		isFanVSD = True
		
		For i = LBound(coefficients) To UBound(coefficients)
		Next 
	End Sub
	
	Public Sub SetEstFanFlowConstants(ByVal nCoefficients() As Double, ByVal nPressure As Double, ByVal nFlowBEP As Double, ByVal nEffBEP As Double, ByVal nXValue As Double)
		Dim i As Integer
		coefficients = nCoefficients
		pressure = nPressure
		flowBEP = nFlowBEP
		effBEP = nEffBEP
		xValue = nXValue
		
		isEstFlow = True
		
		For i = LBound(coefficients) To UBound(coefficients)
		Next 
	End Sub
	
	Public Sub SetFanFlowOnOffConstants(ByVal nCoefficients() As Double, ByVal nPressure As Double, ByVal nFlowBEP As Double)
		Dim i As Integer
		coefficients = nCoefficients
		pressure = nPressure
		flowBEP = nFlowBEP
		isFanMeasure = True
		
	End Sub
	
	Public Sub SetConstants(ByVal nCofficients() As Double, ByVal nHeadStatic As Double, ByVal nHeadBEP As Double, ByVal nFlowBEP As Double, Optional ByVal nHeadSys As Double = 0, Optional ByVal nFlowBin As Double = 0, Optional ByVal nSuctionLiftCoefficient As Double = 0)
		Dim i As Integer
		coefficients = nCofficients
		headStatic = nHeadStatic
		headBEP = nHeadBEP
		flowBEP = nFlowBEP
		headSys = nHeadSys
		flowBin = nFlowBin
		suctionLiftCoefficient = nSuctionLiftCoefficient
		
	End Sub
	
	''' <summary>
	''' Secant-method goal seek: it varies the flow until the selected curve function returns
	''' dTargetVaue within dAccuracy. Element 0 of the result is "OK" or "ERROR" and element 1 is a
	''' message. Element 2 holds the solved value only on "OK". If none of the exit tests fires
	''' within 9999 steps, the function returns Nothing.
	''' </summary>
	Public Function funGoalSeek(ByVal oChangeCell As Object, ByVal oResultCell As Object, ByVal dTargetVaue As Object, Optional ByVal bIsVSD As Object = False, Optional ByVal dFirstGuess As Object = 0, Optional ByVal dAccuracy As Object = 0.000001, Optional ByVal fPositive As Object = False, Optional ByVal isCombined As Object = False, Optional ByVal dInitialGuess As Object = 0) As String()
		'=============================================================================
		'Find the results given a multiple order polynomial equation
		'Find the flow under full load
		'Note:
		'VB is not a real value-pass language which means:
		'1st When assigning values to temporary variable in the procedures, you differentiantly change the value of
		'     the variable in the calling procedures. Use the "ByVal" forces VB create a copy of the variable which performed in the function.
		'2nd You can assign a non-variable to the "optional parameter", but It will give you the calculation error.
		'=============================================================================
		
		Dim dTempResult As Double 'Temporary result (current one)
		Dim dPreviousResult As Double 'Temporary Result (previous one)
		Dim dCurrentTime As Double 'Current excel time
		Dim dConditionTime As Double 'Condition for current time
		Dim dChangePrev As Double 'Previous temporary Solve value (previous one)
		Dim dChangeVal As Double 'Temporary Solve Value (current one)
		Dim dNextVal As Double 'Next temporary Value(Next guess)
		Dim cOut(3) As String
		Dim cOutMsg As String 'Message (output)
		Dim OneMoreStep As Integer
		
		'=============================================================================
		' OK, let's go
		'=============================================================================
		
		On Error Resume Next
		
		dCurrentTime = Date.Now.ToOADate
		
		dChangePrev = oChangeCell.Value
		' The mode flags are tested in this fixed order and the first match wins. The Set* methods
		' only ever set a flag to True, so a flag stays set for the life of this instance.
		If isFanVSD Then
			dPreviousResult = FanVSDGoalCalc(dChangePrev)
		ElseIf isEstFlow Then 
			dPreviousResult = EstFanFlowGoalCalc(oChangeCell, dChangePrev, oResultCell)
		ElseIf isFanMeasure Then 
			dPreviousResult = FanFlowGoalCalc(oChangeCell, dChangePrev, oResultCell)
		ElseIf bIsVSD = True Then 
			dPreviousResult = vsdGoalCalc(oChangeCell, dChangePrev, oResultCell)
		ElseIf isCombined = True Then 
			dChangePrev = dInitialGuess
			dPreviousResult = CombinedFlowGoalCalc(oChangeCell, dInitialGuess, oResultCell)
		Else 
			dPreviousResult = flowGoalCalc(oChangeCell, dChangePrev, oResultCell)
		End If
		dTempResult = dPreviousResult
		
		'=============================================================================
		'Test for already solved (initial guess is solution)
		'=============================================================================
		If System.Math.Abs(dTempResult - dTargetVaue) < dAccuracy Then
			cOut(0) = "OK"
			cOut(1) = "Finished successfully"
			cOut(2) = CStr(dChangePrev)
			funGoalSeek = cOut
			Exit Function
			'=============================================================================
		Else
			'=============================================================================
			
			'=============================================================================
			' Set up first guess
			'=============================================================================
			
			'Type dChangeVal in the location on the worksheet
			If dFirstGuess = 0 Then
				
				' The secant step needs two distinct points. The second point is 0.5 when the
				' first is 0, otherwise 2% above it, e.g. 100 becomes 102.
				If dChangePrev = 0 Then
					dChangeVal = 0.5
				Else
					dChangeVal = dChangePrev * 1.02
				End If
				
			Else
				dChangeVal = CDbl(dFirstGuess)
			End If
			'=============================================================================
			' Repetitive calculations (goal seek)
			'=============================================================================
			
			For OneMoreStep = 1 To 9999
				If isFanVSD = True Then
					dTempResult = FanVSDGoalCalc(dChangeVal)
				ElseIf isEstFlow Then 
					dTempResult = EstFanFlowGoalCalc(oChangeCell, dChangeVal, oResultCell)
				ElseIf isFanMeasure Then 
					dTempResult = FanFlowGoalCalc(oChangeCell, dChangeVal, oResultCell)
				ElseIf bIsVSD = True Then 
					dTempResult = vsdGoalCalc(oChangeCell, dChangeVal, oResultCell)
				ElseIf isCombined = True Then 
					dTempResult = CombinedFlowGoalCalc(oChangeCell, dChangeVal, oResultCell)
				Else 
					dTempResult = flowGoalCalc(oChangeCell, dChangeVal, oResultCell)
				End If
				
				'=============================================================================
				' Is the solve value within accuracy of target value? if yes, then exit
				'=============================================================================
				
				If System.Math.Abs(dTempResult - dTargetVaue) < dAccuracy Then
					dConditionTime = Date.Now.ToOADate
					
					' OADate is in days, so × 24 × 60 × 60 gives whole seconds, e.g. 0.0001 day is
					' 8 s. Int(x / acc) * acc truncates to a multiple of acc, e.g. 1.2345678 with
					' 1e-6 shows 1.234567.
					cOutMsg = "Finished successfully" & vbCrLf & "Duration = " & CStr(Int((dConditionTime - dCurrentTime) * 24 * 60 * 60)) & " " & "seconds" & vbCrLf & "Result = " & Int(dChangeVal / dAccuracy) * dAccuracy
					cOut(0) = "OK" 'take a message
					cOut(1) = cOutMsg
					cOut(2) = CStr(dChangeVal)
					funGoalSeek = cOut
					Exit Function
					'=============================================================================
					' If the solve value is not changing,then exit
					'=============================================================================
				ElseIf System.Math.Abs(dTempResult - dPreviousResult) < dAccuracy Then 
					
					dConditionTime = Date.Now.ToOADate
					
					cOutMsg = "The target value is not changing." & vbLf & "Duration = " & CStr(Int((dConditionTime - dCurrentTime) * 24 * 60 * 60)) & " seconds" & vbLf & "Result = " & Int(dChangeVal / dAccuracy) * dAccuracy
					cOut(0) = "ERROR" 'take a message
					cOut(1) = cOutMsg
					funGoalSeek = cOut
					Exit Function
					'=============================================================================
					' Continue loop to the next result
					'=============================================================================
				End If
				
				'=============================================================================
				' If the solve has passed through zero, exit
				'=============================================================================
				
				If System.Math.Sign(dTempResult - dTargetVaue) = System.Math.Sign(dPreviousResult - dTargetVaue) = False And Math.Abs(dTempResult - dTargetVaue) > Math.Abs(dPreviousResult - dTargetVaue) And OneMoreStep > 5 Then
					dConditionTime = Date.Now.ToOADate
					
					cOutMsg = "Discontinuity encountered" & vbLf & "Duration = " & CStr(Int((dConditionTime - dCurrentTime) * 24 * 60 * 60)) & " seconds" & vbLf & "Result = " & Int(dChangeVal / dAccuracy) * dAccuracy & Chr(10) & "Target = " & Int(dPreviousResult / dAccuracy) * dAccuracy
					cOut(0) = "ERROR" 'take a message
					cOut(1) = cOutMsg
					funGoalSeek = cOut
					Exit Function
				End If
				
				'=============================================================================
				'Find the next guess solve value.
				'Returns the root of the equation using LINEAR INTERPOLARION
				'  Y(1) = Target, Y(2) = Current, X(1) = Solve Value, X(2) = Previous Solve Value
				'  Val = [(Previous Guess - Solve Value)Y(current) + Solve Value*Y(previous)]/(Y(previous) - Y(Current))
				'=============================================================================
				
				dNextVal = ((dTargetVaue * (dChangeVal - dChangePrev)) + (dChangePrev * dTempResult) - (dChangeVal * dPreviousResult)) / (dTempResult - dPreviousResult)
				
				' Guards against negative flow: a negative guess is replaced by half of the
				' current guess, so the value stays on the positive side.
				If dNextVal < 0 And fPositive = True Then
					dNextVal = dChangeVal / 2
				End If
				
				'=============================================================================
				'Switch to the current equation.
				'=============================================================================
				
				dChangePrev = dChangeVal
				dPreviousResult = dTempResult
				dChangeVal = dNextVal
				
				'=============================================================================
				'Proceed to the next guess cell
				'=============================================================================
			Next OneMoreStep
			'=============================================================================
		End If
	End Function
	
	Function CombinedHeadGoalCalc(ByVal oChng As Object, ByVal vVal As Object, ByVal oRes As Object) As Double
		'=============================================================================
		'Find the results given a multiple order polynomial equation
		'The differece with originnal goal seek is: only the calulation is taken to
		'get the results without changing the sheet value
		' -2nd order polynomial (c(4)=0)
		'=============================================================================
		
		CombinedHeadGoalCalc = coefficients(4) * System.Math.Pow(vVal, 4) + coefficients(3) * System.Math.Pow(vVal, 3) + coefficients(2) * System.Math.Pow(vVal, 2) + (coefficients(1) * vVal) + coefficients(0)
		
	End Function
	
	Function CombinedFlowGoalCalc(ByVal oChng As Object, ByVal vVal As Object, ByVal oRes As Object) As Double
		'=============================================================================
		'Find the results given a multiple order polynomial equation
		'The differece with originnal goal seek is: only the calulation is taken to
		'get the results without changing the sheet value
		' -2nd order polynomial (c(4)=0)
		'=============================================================================
		
		CombinedFlowGoalCalc = coefficients(4) * System.Math.Pow(vVal, 4) + coefficients(3) * System.Math.Pow(vVal, 3) + coefficients(2) * System.Math.Pow(vVal, 2) + (coefficients(1) * vVal) + coefficients(0) - headStatic
		
	End Function
	
	Function flowGoalCalc(ByVal oChng As Object, ByVal vVal As Object, ByVal oRes As Object) As Double
		'=============================================================================
		'Find the results given a multiple order polynomial equation
		'The differece with originnal goal seek is: only the calulation is taken to
		'get the results without changing the sheet value
		' -2nd order polynomial (c(4)=0)
		'=============================================================================
		
		flowGoalCalc = coefficients(4) * System.Math.Pow(vVal, 4) + coefficients(3) * System.Math.Pow(vVal, 3) + (coefficients(2) - coefficients(9)) * System.Math.Pow(vVal, 2) + ((coefficients(1) - suctionLiftCoefficient) * vVal) + coefficients(0) - headStatic
		
	End Function
	
	Function vsdGoalCalc(ByVal oChng As Object, ByVal vVal As Object, ByVal oRes As Object) As Double
		'=============================================================================
		' Find the results given a multiple order polynomial equation
		' The differece with originnal goal seek is: only the calulation is taken to
		' get the results without changing the sheet value
		'=============================================================================
		
		Dim dX4, dX3, dX2, dX1 As Double
		
		dX4 = coefficients(4) * System.Math.Pow(vVal, 4)
		dX3 = coefficients(3) * System.Math.Pow(vVal, 3)
		' headSys / flowBin² is subtracted from the quadratic coefficient, so flowBin must be
		' nonzero.
		dX2 = (coefficients(2) - (headSys / System.Math.Pow(flowBin, 2))) * System.Math.Pow(vVal, 2)
		dX1 = coefficients(1) * vVal
		vsdGoalCalc = dX4 + dX3 + dX2 + dX1 + coefficients(0)
		
	End Function
	
	Function FanFlowGoalCalc(ByVal oChng As Object, ByVal vVal As Object, ByVal oRes As Object) As Double
		'=============================================================================
		' Find the results given a multiple order polynomial equation
		' The differece with originnal goal seek is: only the calulation is taken to
		' get the results without changing the sheet value
		'=============================================================================
		
		Dim dX4, dX3, dX2, dX1 As Double
		
		' With r = vVal / flowBEP, the sum is pressure·(c4·r³ + c3·r² + c2·r + c1)·flowBEP⁰ terms
		' minus c0·vVal². Each coefficient sits one power lower than its index.
		dX4 = (pressure * coefficients(4) / (flowBEP ^ 3)) * System.Math.Pow(vVal, 3)
		dX3 = (pressure * coefficients(3) / (flowBEP ^ 2) - coefficients(0)) * System.Math.Pow(vVal, 2)
		dX2 = (pressure * coefficients(2) / flowBEP ^ 1) * System.Math.Pow(vVal, 1)
		dX1 = pressure * coefficients(1)
		
		FanFlowGoalCalc = dX4 + dX3 + dX2 + dX1
		
	End Function
	
	Function EstFanFlowGoalCalc(ByVal oChng As Object, ByVal vVal As Object, ByVal oRes As Object) As Double
		'=============================================================================
		' Find the results given a multiple order polynomial equation
		' The differece with originnal goal seek is: only the calulation is taken to
		' get the results without changing the sheet value
		'=============================================================================
		
		Dim dX4, dX3, dX2, dX1, dX0 As Double
		
		' With r = vVal / flowBEP, this equals pressure·vVal·(c1 + c2·r + c3·r² + c4·r³) −
		' xValue·effBEP·(c5 + c6·r + c7·r² + c8·r³). Nine coefficients are required.
		dX4 = (pressure * coefficients(4) / (flowBEP ^ 3)) * System.Math.Pow(vVal, 4)
		dX3 = (pressure * coefficients(3) / (flowBEP ^ 2) - xValue * effBEP * coefficients(8) / (flowBEP ^ 3)) * System.Math.Pow(vVal, 3)
		dX2 = (pressure * coefficients(2) / (flowBEP ^ 1) - xValue * effBEP * coefficients(7) / (flowBEP ^ 2)) * System.Math.Pow(vVal, 2)
		dX1 = (pressure * coefficients(1) - xValue * effBEP * coefficients(6) / (flowBEP ^ 1)) * System.Math.Pow(vVal, 1)
		dX0 = xValue * effBEP * coefficients(5)
		
		EstFanFlowGoalCalc = dX4 + dX3 + dX2 + dX1 - dX0
		
	End Function
	
	Function FanVSDGoalCalc(ByVal vVal As Double) As Double
		'=============================================================================
		' Find the results given a multiple order polynomial equation
		' The differece with originnal goal seek is: only the calulation is taken to
		' get the results without changing the sheet value
		'=============================================================================
		
		Dim dX4, dX3, dX2, dX1 As Double
		
		' With r = vVal / flowBEP, this is c4·r³ + c3·r² + c2·r + c1 − (pressure / pressBEP)·(vVal
		' / flowOP)². coefficients(0) is not used in this mode.
		dX4 = (coefficients(4) / (flowBEP ^ 3)) * System.Math.Pow(vVal, 3)
		dX3 = (coefficients(3) / (flowBEP ^ 2) - pressure / (pressBEP * (flowOP ^ 2))) * System.Math.Pow(vVal, 2)
		dX2 = (coefficients(2) / flowBEP) * vVal
		
		dX1 = coefficients(1)
		FanVSDGoalCalc = dX4 + dX3 + dX2 + dX1
		
	End Function
	
	'=== =====================================================================
	' 'Uses least squares to fit a least squares line to a data set.
	'=== =====================================================================
	Function LeastSquaresLine(ByVal X() As Double, ByVal Y() As Double) As LINEAR
		Dim i As Integer
		Dim dSumX, dSumY, dSumXSq, dSumXY As Double
		Dim dDenominator As Double
		Dim EA As LINEAR
		For i = 0 To X.Length - 1
			dSumX = dSumX + X(i)
			dSumXSq = dSumXSq + X(i) * X(i)
			dSumY = dSumY + Y(i)
			dSumXY = dSumXY + X(i) * Y(i)
		Next 
		
		' The denominator is zero when X is empty or all X values are equal; both outputs are then
		' 0. Y must have at least as many elements as X.
		dDenominator = (X.Length * dSumXSq) - (dSumX * dSumX)
		If dDenominator = 0 Then
			EA.slope = 0
			EA.intercept = 0
		Else
			' Slope and intercept are clamped to be no lower than 0. Example: (1,2),(2,4) gives
			' denominator 10 − 9 = 1, slope (20 − 18) / 1 = 2 and intercept (30 − 30) / 1 = 0.
			EA.slope = System.Math.Max(((X.Length * dSumXY) - (dSumY * dSumX)) / dDenominator, 0)
			EA.intercept = System.Math.Max(((dSumY * dSumXSq) - (dSumX * dSumXY)) / dDenominator, 0)
		End If
		LeastSquaresLine = EA
	End Function
	
	'Syntax polynomialCoefficients(Data(), Degree)
	'Returns a ROW vector containing the coefficients
	'of the polynomial. The vector begins with the highest
	'order coefficient as the first element and ends with
	'the constant term.
	'
	'Data      - Required. A two-dimensional array of points whose
	'            first subscript has a lower bound of 0 and whose
	'            second subscript has a size of 2. Each point is an
	'            x-y pair suitable for input into a graph.
	'Degree    - Required. Specifies the degree (highest order) of the
	'            polynomial.
	'
    Function PolynomialCoefficients(ByVal Data() As POINT, ByVal Degree As Long) As Double()
        Dim i, j, k As Long
        Dim nDataLength As Long
        Dim dSumX() As Double
        Dim dSumXY() As Double
        Dim dMxX(,) As Double
        Dim dInvX(,) As Double
        Dim dMxY(,) As Double
        Dim dMxC(,) As Double
        Dim dUpperC() As Double
        Dim PolyPts() As POINT
        ' From here on Degree counts coefficients, e.g. 3 for a quadratic. The original Degree
        ' must be at least 1 so that dSumXY has an entry for each row.
        Degree = Degree + 1

        ' Make dSumX of size 2(Degree-1)
        ' Make dSumXY of size 2(Degree-1)
        ReDim dSumX(2 * (Degree - 1) - 1)
        ReDim dSumXY(2 * (Degree - 1) - 1)

        nDataLength = UBound(Data) + 1
        For j = 0 To 2 * (Degree - 1) - 1
            For k = 0 To nDataLength - 1
                ' dSumX(j) holds Σx^(j+1), shifted by one, while dSumXY(j) holds Σx^j·y. For a
                ' quadratic, dSumX holds Σx through Σx⁴.
                dSumX(j) = dSumX(j) + (Data(k).x ^ (j + 1))
                dSumXY(j) = dSumXY(j) + (Data(k).x ^ j) * Data(k).y
            Next k
        Next j

        ReDim dMxX(Degree - 1, Degree - 1)
        ' Put the ( Degree - 1) summation values into the matrix X
        For i = 0 To Degree - 1
            For j = 0 To Degree - 1
                If i = 0 And j = 0 Then
                    dMxX(i, j) = nDataLength
                Else
                    ' Normal-equation entry (i, j) is Σx^(i+j), which is dSumX(i + j − 1). Entry
                    ' (0, 0) is the point count.
                    dMxX(i, j) = dSumX(i + j - 1)
                End If
            Next j
        Next i

        'make a row vaector Y
        ReDim dMxY(Degree - 1, 0)
        'Put the (Degree - 1) summation values into the vector XY
        For i = 0 To Degree - 1
            dMxY(i, 0) = dSumXY(i)
        Next i

        'MxInverse takes a matrix as input(X%) as input and returns %X^-1
        dInvX = MxInverse(dMxX)
        'To evaluate MxC%=MxInverse(MxX%)*MxY%
        dMxC = MxMultiplyCV(dInvX, dMxY)

        'comput the points to draw the line of best fit
        nDataLength = nDataLength - 1
        ReDim PolyPts(nDataLength)
        For k = 0 To nDataLength
            PolyPts(k).x = Data(k).x
            PolyPts(k).y = dMxC(0, 0)
        Next k

        'we rewrite the PolyPts%(k) values according to
        '            PolyPts%(i).y = c(0) * data(k)^0 + c(1) * data(k)^1 + c(2) * data(k)^2 + ...
        For k = 0 To nDataLength ' for each x-value
            For j = 1 To Degree - 1  ' start with the (1)th term, since the (0)th term is already y-point
                PolyPts(k).y = PolyPts(k).y + dMxC(j, 0) * (PolyPts(k).x ^ j)
            Next j
        Next k

        ReDim dUpperC(Degree - 1)
        ' dUpperC(j) is the coefficient of x^j, so the constant term comes first.
        For j = 0 To Degree - 1
            dUpperC(j) = dMxC(j, 0)
        Next j
        PolynomialCoefficients = dUpperC

    End Function
	
	Function MxMultiplyCV(ByVal Matrix1(,) As Double, ByVal ColumnVector(,) As Double) As Double(,)
		'count columns and row the matrix (M-1 x N-1)
		Dim i, j As Long
		Dim k As Long
		Dim l As Long
		Dim NewColumnVector(,) As Double
		
		j = UBound(Matrix1, 2)
		l = UBound(Matrix1, 1)
		
		' The result has one row per row of ColumnVector, while the loop runs over the rows of
		' Matrix1. Both must have the same count.
		ReDim NewColumnVector(UBound(ColumnVector, 1), 0)
        For k = 0 To l
            For i = 0 To j
                NewColumnVector(k, 0) = NewColumnVector(k, 0) + Matrix1(k, i) * ColumnVector(i, 0)
            Next
        Next
		
		MxMultiplyCV = NewColumnVector 'return the product
	End Function
	
	Function MxInverse(ByVal Matrix(,) As Double) As Double(,)
		' Count columns and rows in the matrix (M-1 x N-1)
		Dim j, i, m, n As Long
		Dim temp(,) As Double
		Dim Inverse(,) As Double
		
		temp = Matrix
		
		m = UBound(temp, 1)
		j = UBound(temp, 2)
		n = j + 1
		
		' ReDim Preserve can resize only the last dimension. That is why the identity block is
		' appended as extra columns, forming [A | I]. Preserve also gives temp a new array, so the
		' caller's Matrix is not altered.
		ReDim Preserve temp(m, n * 2 - 1)
		
		For i = n To n * 2 - 1
			' Column n + r receives a 1 in row r, which places the identity to the right of A.
			temp(i Mod n, i) = 1
		Next 
		
		' The array is passed ByVal, but only the reference is copied, so the elimination writes
		' straight into temp.
		MxGaussJordan(temp)
		
		ReDim Inverse(m, j)
		For i = 0 To m
			For j = n To n * 2 - 1
				Inverse(i, j - n) = temp(i, j)
			Next 
		Next 
		
		MxInverse = Inverse 'Return the inverse of Matrix()
		
	End Function
	
	Sub MxGaussJordan(ByVal Matrix(,) As Double)
		Dim j, i, m, n, k As Long
		Dim scale As Double
		Dim dRatio As Double
		
		m = UBound(Matrix, 1)
		j = UBound(Matrix, 2)
		
        ' No rows are swapped, so every diagonal element Matrix(k, k) must be nonzero when it is
        ' reached. Row k itself is never changed during pass k, so scale stays valid for the whole
        ' pass.
        For k = 0 To m
            scale = Matrix(k, k)
            For n = 0 To m
                If (k <> n) Then
                    dRatio = (Matrix(n, k) / scale)
                    For i = 0 To j
                        Matrix(n, i) = Matrix(n, i) + (Matrix(k, i) * -dRatio)
                    Next
                End If
            Next
        Next

        For n = 0 To m
            scale = Matrix(n, n)
            For i = 0 To j
                Matrix(n, i) = Matrix(n, i) / scale
            Next
        Next

    End Sub
End Class

' Stores a decimal number as a string in the current culture's format and does exact arithmetic on
' its digits, so no precision is lost to floating-point types. Every construction passes through
' the Value setter, which trims the text, removes group separators and redundant zeros, and turns
' malformed text into "0". int, fraction and uValue split that normalized string. op_Add lines
' both operands up to the same number of decimals, joins their digits into whole numbers and lets
' sumWholeNumbers add or subtract them digit by digit. op_Multiply turns both operands into whole
' numbers, multiplies them by repeated op_Add calls and then places the separator.
Imports Welbetor.BarcodeLabel
Imports System.Globalization

Namespace Global.Welbetor.Windows.Forms
Public Class precisionNumber
    Private mAccurateNumber As String
    ''' <summary>
    ''' All input, including the intermediate results of op_Add and op_Multiply, is normalized by
    ''' the Value setter.
    ''' </summary>
    Public Sub New(ByVal accurateNumber As String)
        Me.Value = accurateNumber
    End Sub

    ''' <summary>
    ''' Compares signs first, then the lengths of the unsigned strings, then digits from left to
    ''' right; for two negatives each outcome is inverted. Length stands for magnitude only because
    ''' leading zeros are stripped, which holds for the whole numbers without separators that
    ''' sumWholeNumbers passes in. Equal values leave the loop and return False, the Boolean
    ''' default.
    ''' </summary>
    Public Function greaterThan(ByVal n As precisionNumber) As Boolean
        If Me.isPositive And Not n.isPositive Then
            Return True
        ElseIf n.isPositive And Not Me.isPositive Then
            Return False
        Else
            'If sign is the same
            If Len(n.uValue) < Len(Me.uValue) Then 'if n is shorter and has the same sign
                Return Me.isPositive
            ElseIf Len(n.uValue) > Len(Me.uValue) Then 'if n is longer and has the same sign
                Return Not Me.isPositive
            Else
                Dim i As Integer
                For i = 1 To Len(n.uValue) ' Since they have the same length, then the greater is the one with the higest digit
                    Dim thisDigit As Byte
                    Dim nDigit As Byte
                    ' CByte on each character expects both strings to hold only digits here.
                    nDigit = CByte(Mid(n.uValue, i, 1))
                    thisDigit = CByte(Mid(Me.uValue, i, 1))
                    If thisDigit > nDigit Then
                        If Me.isPositive Then Return True Else Return False
                    ElseIf thisDigit < nDigit Then
                        If Me.isPositive Then Return False Else Return True
                    End If
                Next
            End If
        End If
    End Function
    ''' <summary>
    ''' Zero is stored as "0", so it counts as positive.
    ''' </summary>
    Public Function isPositive() As Boolean
        If Strings.Left(mAccurateNumber, 1) = Globalization.CultureInfo.CurrentCulture.NumberFormat.NegativeSign Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' A number without a separator reports the fraction "0", which counts as one decimal digit.
    ''' Example 1.25 + 3: this gives int "1" and fraction "25", and pn gives "3" and "0". k is -1
    ''' and decimalS is 2. "30" is padded to "300", 125 + 300 = 425, and inserting the separator two
    ''' places from the right gives 4.25.
    ''' </summary>
    Public Function op_Add(ByVal pn As precisionNumber) As precisionNumber
        Dim decimalS As Integer
        'Split the numbers in Int and Fraction
        Dim opInt As String = Me.int
        Dim opFraction As String = Me.fraction
        Dim pnFraction As String
        Dim pnInt As String
        Dim bigger As String
        Dim smaller As String
        Dim opSign As String
        Dim pnSign As String

        ' Signs are split off, so each operand is carried as its own sign string followed by bare
        ' digits.
        If Not Me.isPositive Then
            opSign = Globalization.CultureInfo.CurrentCulture.NumberFormat.NegativeSign
            If Strings.Left(opFraction, 1) = Globalization.CultureInfo.CurrentCulture.NumberFormat.NegativeSign Then opFraction = Strings.Right(opFraction, Strings.Len(opFraction) - 1)
            If Strings.Left(opInt, 1) = Globalization.CultureInfo.CurrentCulture.NumberFormat.NegativeSign Then opInt = Strings.Right(opInt, Strings.Len(opInt) - 1)
        End If

        pnInt = pn.int
        pnFraction = pn.fraction
        If Not pn.isPositive Then
            pnSign = Globalization.CultureInfo.CurrentCulture.NumberFormat.NegativeSign
            If Strings.Left(pnFraction, 1) = Globalization.CultureInfo.CurrentCulture.NumberFormat.NegativeSign Then pnFraction = Strings.Right(pnFraction, Strings.Len(pnFraction) - 1)
            If Strings.Left(pnInt, 1) = Globalization.CultureInfo.CurrentCulture.NumberFormat.NegativeSign Then pnInt = Strings.Right(pnInt, Strings.Len(pnInt) - 1)
        End If
        'Look at both numbers and see wich one has more decimals
        Dim k As Integer = Strings.Len(pn.fraction) - Strings.Len(fraction)
        'Add 0s to the one with less decimals to make the decimals the same
        If k >= 0 Then 'pn has more decimals
            ' Here bigger means the operand with more decimals, not the larger magnitude;
            ' sumWholeNumbers orders the operands by magnitude itself.
            decimalS = Strings.Len(pnFraction)
            bigger = pnSign & pnInt & pnFraction
            smaller = opSign & opInt & opFraction
        Else 'This has more decimals
            decimalS = Strings.Len(opFraction)
            bigger = opSign & opInt & opFraction
            smaller = pnSign & pnInt & pnFraction
        End If
        Dim g As Integer
        For g = 0 To Math.Abs(k) - 1
            'pad zero's to the end of it until they have the same decimals
            smaller = smaller & "0"
        Next g

        Dim resultAsAWholeNumber As String
        ' Both operands are now whole numbers scaled by the same power of ten, so one whole-number
        ' sum gives every digit of the result.
        resultAsAWholeNumber = sumWholeNumbers(smaller, bigger)

        ' Reinserts the separator decimalS digits from the right, and the constructor then drops
        ' trailing zeros. For example, 2 + 3 sums "20" and "30" to "50", which becomes "5.0" and
        ' then "5".
        resultAsAWholeNumber = Left(resultAsAWholeNumber, Len(resultAsAWholeNumber) - decimalS) & Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator & Right(resultAsAWholeNumber, decimalS)
        Return New precisionNumber(resultAsAWholeNumber)
    End Function
    ''' <summary>
    ''' Multiplies by repeated addition. tmp starts at the second operand's digits and adds them
    ''' once more for each unit of the first operand's digits above one. The number of op_Add calls
    ''' therefore grows with the digit value of this number; 1.5 takes 14 calls.
    ''' </summary>
    Public Function op_Multiply(ByVal pn As precisionNumber) As precisionNumber

        Dim pnFraction As String
        Dim pnInt As String
        Dim pnSign As String
        Dim opFraction As String
        Dim opInt As String
        Dim opSign As String
        Dim decimalS As Integer
        opInt = Me.int
        opFraction = Me.fraction
        If Not Me.isPositive Then
            opSign = Globalization.CultureInfo.CurrentCulture.NumberFormat.NegativeSign
            If Strings.Left(opFraction, 1) = Globalization.CultureInfo.CurrentCulture.NumberFormat.NegativeSign Then opFraction = Strings.Right(opFraction, Strings.Len(opFraction) - 1)
            If Strings.Left(opInt, 1) = Globalization.CultureInfo.CurrentCulture.NumberFormat.NegativeSign Then opInt = Strings.Right(opInt, Strings.Len(opInt) - 1)
        End If

        pnInt = pn.int
        pnFraction = pn.fraction
        If Not pn.isPositive Then
            pnSign = Globalization.CultureInfo.CurrentCulture.NumberFormat.NegativeSign
            If Strings.Left(pnFraction, 1) = Globalization.CultureInfo.CurrentCulture.NumberFormat.NegativeSign Then pnFraction = Strings.Right(pnFraction, Strings.Len(pnFraction) - 1)
            If Strings.Left(pnInt, 1) = Globalization.CultureInfo.CurrentCulture.NumberFormat.NegativeSign Then pnInt = Strings.Right(pnInt, Strings.Len(pnInt) - 1)
        End If
        ' Each real fraction digit adds one decimal to the product, and a fraction of "0" marks a
        ' missing separator and is subtracted below. Example 1.5 × 2: decimalS goes from 2 to 1,
        ' whole1 is 15, tmp adds up 2 fifteen times to 30, and a separator before the last digit
        ' gives 3.
        decimalS = Strings.Len(pnFraction) + Strings.Len(opFraction)

        'Convert the fraction and int to a Whole number

        Dim whole1 As precisionNumber
        If opFraction <> "0" Then
            whole1 = New precisionNumber(opInt & opFraction)
        Else
            whole1 = New precisionNumber(opInt)
            decimalS = decimalS - 1

        End If
        Dim whole2 As precisionNumber
        Dim tmp As precisionNumber

        If pnFraction <> "0" Then
            whole2 = New precisionNumber(pnInt & pnFraction)
            tmp = New precisionNumber(pnInt & pnFraction)
        Else
            whole2 = New precisionNumber(pnInt)
            tmp = New precisionNumber(pnInt)
            decimalS = decimalS - 1
        End If

        ' A zero multiplier returns at once, because the countdown below stops only at 1 and could
        ' not reach it from 0.
        If whole1.int = "0" Then Return New precisionNumber("0")

        ' whole1 is unsigned here, so subtracting 1 each pass counts it down to exactly 1.
        Do Until whole1.int = "1"
            tmp = tmp.op_Add(whole2)
            whole1 = whole1.op_Add(New precisionNumber("-1"))
        Loop
        ' Leading zeros give the separator its place when the product has fewer digits than
        ' decimals. Example: 0.1 × 0.1 gives "1" with 2 decimals, read as "001" and so 0.01.
        Dim product As String = tmp.Value.PadLeft(decimalS + 1, "0"c)
        ' The product is negative when exactly one operand is negative.
        If (pn.isPositive And (Not Me.isPositive)) Or ((Not pn.isPositive) And Me.isPositive) Then
            Return New precisionNumber(NumberFormatInfo.CurrentInfo.NegativeSign & Left(product, Len(product) - decimalS) & Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator & Right(product, decimalS))
        Else
            Return New precisionNumber(Left(product, Len(product) - decimalS) & Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator & Right(product, decimalS))
        End If
    End Function
    ''' <summary>
    ''' Adds two signed whole-number strings digit by digit from the right. The operand with the
    ''' larger magnitude becomes bigger, and its sign becomes the result's sign. Equal signs add
    ''' with a carry (takeOne); unequal signs subtract the smaller magnitude with a borrow
    ''' (carrOver). Example 95 + 7: 5 + 7 = 12 writes 2 and carries, 9 + 1 = 10 writes 0 and
    ''' carries, and the final carry prepends 1, giving 102.
    ''' </summary>
    Private Function sumWholeNumbers(ByVal n1 As String, ByVal n2 As String) As String
        Dim uN1 As String
        Dim uN2 As String
        If Strings.Left(n1, 1) = Globalization.CultureInfo.CurrentCulture.NumberFormat.NegativeSign Then
            uN1 = Strings.Right(n1, Len(n1) - 1)
        Else
            uN1 = n1
        End If
        If Strings.Left(n2, 1) = Globalization.CultureInfo.CurrentCulture.NumberFormat.NegativeSign Then
            uN2 = Strings.Right(n2, Len(n2) - 1)
        Else
            uN2 = n2
        End If

        Dim bigger As String
        Dim smaller As String
        If New precisionNumber(uN1).greaterThan(New precisionNumber(uN2)) Then
            bigger = n1
            smaller = n2
        Else
            bigger = n2
            smaller = n1
        End If
        Dim x As Integer
        Dim y As Integer
        Dim z As Integer
        Dim sign1 As String
        Dim sign2 As String
        If Strings.Left(bigger, 1) = Globalization.CultureInfo.CurrentCulture.NumberFormat.NegativeSign Then
            x = Strings.Len(bigger) - 1
            bigger = Right(bigger, x)
            sign1 = Globalization.CultureInfo.CurrentCulture.NumberFormat.NegativeSign
        Else
            x = Strings.Len(bigger)
        End If
        If Strings.Left(smaller, 1) = Globalization.CultureInfo.CurrentCulture.NumberFormat.NegativeSign Then
            y = Strings.Len(smaller) - 1
            smaller = Strings.Right(smaller, y)
            sign2 = Globalization.CultureInfo.CurrentCulture.NumberFormat.NegativeSign
        Else
            y = Strings.Len(smaller)
        End If
        Dim takeOne As Boolean = False
        Dim sameSign As Boolean = False
        If sign1 = sign2 Then
            sameSign = True
        End If
        ' z walks smaller from its last digit in step with i over bigger, so both strings stay
        ' aligned on their right ends. Once z falls below 1, smaller contributes zeros.
        z = y + 1
        Dim i As Integer
        Dim result As String
        Dim carrOver As Boolean
        For i = x To 1 Step -1
            Dim cbigger As Integer
            Dim csmaller As Integer
            z = z - 1

            If Mid(bigger, i, 1) = "" Then
                cbigger = 0
            Else
                cbigger = CByte(Mid(bigger, i, 1))
            End If
            If z < 1 Then
                csmaller = 0
            Else
                If Mid(smaller, z, 1) = "" Then
                    csmaller = 0
                Else
                    csmaller = CByte(Mid(smaller, z, 1))
                End If
            End If
            ' A pending borrow meeting a 0 digit turns it into 9 and passes the borrow on to the
            ' next digit to the left. Example 100 - 1 writes 9, 9 and 0 and returns "099"; the
            ' leading zero is removed when the caller builds a precisionNumber from it.
            If carrOver Then
                If cbigger = 0 Then
                    cbigger = 9
                Else
                    cbigger = cbigger - 1
                    carrOver = False
                End If
            End If
            If takeOne Then
                cbigger = cbigger + 1
                takeOne = False
            End If
            If sameSign Then
                If cbigger + csmaller > 9 Then
                    result = Right(CStr(cbigger + csmaller), 1) & result
                    takeOne = True
                Else
                    result = CStr(cbigger + csmaller) & result
                End If
            Else
                If csmaller <= cbigger Then
                    result = CStr(cbigger - csmaller) & result
                Else
                    result = CStr(10 + cbigger - csmaller) & result
                    carrOver = True

                End If
            End If
        Next
        ' A carry left over after the leftmost digit adds a new leading 1.
        If takeOne Then
            result = "1" & result
        End If
        Return sign1 & result
    End Function
    ''' <summary>
    ''' Text after the decimal separator, or "0" when there is none; it never carries a sign.
    ''' </summary>
    Public ReadOnly Property fraction() As String
        Get
            If InStr(mAccurateNumber, Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator) > 0 Then
                Return Split(mAccurateNumber, Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)(1)
            Else
                Return "0"
            End If
        End Get
    End Property
    ''' <summary>
    ''' Text before the separator, including any negative sign. After normalization 0.5 is stored as
    ''' ".5", so int can be an empty string.
    ''' </summary>
    Public ReadOnly Property int() As String
        Get
            If InStr(mAccurateNumber, Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator) > 0 Then
                Return Split(mAccurateNumber, Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)(0)
            Else
                Return mAccurateNumber
            End If
        End Get
    End Property
    ''' <summary>
    ''' Drops the leading negative sign; the separator, if any, remains.
    ''' </summary>
    Public ReadOnly Property uValue() As String
        Get
            If Not Me.isPositive Then
                Return Right(Me.Value, Len(Me.Value) - 1)
            Else
                Return Me.Value
            End If
        End Get
    End Property

    Public Property Value() As String
        Get
            Return mAccurateNumber
        End Get
        Set(ByVal Value As String)
            'remove leading and trailing spaces
            Value = Trim(Value)
            'remove all group separators
            Value = Replace(Value, NumberFormatInfo.CurrentInfo.NumberGroupSeparator, "")

            ' Trailing zeros are stripped only when a separator exists, so 100 keeps its zeros
            ' while 2.500 becomes 2.5.
            If InStr(Value, NumberFormatInfo.CurrentInfo.NumberDecimalSeparator) > 0 Then
                'Remove all trailing zeroes
                While Microsoft.VisualBasic.Right(Value, 1) = "0" 'removes trailing zeros
                    Value = Strings.Left(Value, Len(Value) - 1)
                End While
            End If

            ' Leading zeros go too, including the one before the separator, so 0.5 becomes .5.
            While Microsoft.VisualBasic.Left(Value, 1) = "0" 'remove leading zeros
                Value = Microsoft.VisualBasic.Right(Value, Len(Value) - 1)
            End While

            ' Same for negatives: -007.5 becomes -7.5.
            While Microsoft.VisualBasic.Left(Value, 1) = NumberFormatInfo.CurrentInfo.NegativeSign And Mid(Value, 2, 1) = "0"                 'Remove 0s in case they have - 0000.0000
                Value = Globalization.CultureInfo.CurrentCulture.NumberFormat.NegativeSign & Right(Value, Len(Value) - 2)
            End While
            ' A separator with no digits after it is removed, so 5.0 ends as 5. 0.0 ends as an
            ' empty string, which the next check turns into "0".
            If Microsoft.VisualBasic.Right(Value, 1) = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator Then Value = Left(Value, Len(Value) - 1)
            If Value = NumberFormatInfo.CurrentInfo.NegativeSign Or Value = "" Then
                Value = "0"
            End If
            Dim ValueHasDecimalSeparatorInIt As Boolean 'Indicates if decimal point was previously found

            Dim positiveStart As Integer
            ' Validation starts after a leading negative sign.
            If Microsoft.VisualBasic.Left(Value, 1) = Globalization.CultureInfo.CurrentCulture.NumberFormat.NegativeSign Then positiveStart = 2 Else positiveStart = 1
            ValueHasDecimalSeparatorInIt = False
            Dim i As Integer
            For i = positiveStart To Len(Value)
                Dim x As String
                x = Mid(Value, i, 1)
                ' Digits and currency group separators pass unchanged. A second decimal separator
                ' or an inner negative sign silently makes the value 0. Any other character first
                ' shows a message box and then makes the value 0; because the constructor goes
                ' through this setter, construction can show that box too.
                If Not IsNumeric(x) Then
                    If x <> NumberFormatInfo.CurrentInfo.CurrencyGroupSeparator Then
                        If x = NumberFormatInfo.CurrentInfo.NumberDecimalSeparator Then
                            If ValueHasDecimalSeparatorInIt Then
                                Value = "0"
                                Exit For
                            Else
                                ValueHasDecimalSeparatorInIt = True
                            End If
                        ElseIf x = NumberFormatInfo.CurrentInfo.NegativeSign Then
                            Value = "0"
                            Exit For
                        Else
                            MsgBox("A number can not have a " & x & " in it." & Chr(13) & "Value not set(precisionNumber:Value)", CType(MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, MsgBoxStyle))
                            Value = "0"
                            Exit For
                        End If
                    End If
                End If

            Next
            mAccurateNumber = Value
        End Set
    End Property

End Class
End Namespace

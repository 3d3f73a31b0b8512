' Wraps a text box as a numeric input that keeps the last value assigned in code at full precision
' while showing it cut to a set number of decimals. Assigning Text or Value stores the number,
' writes the shortened digits to the inner box and then clears the changed flag. Typing sets the
' flag, reparses the text once and raises ValueChanged. Reads return the stored number until the
' user edits, and the parsed typed number after that. Debugger writes an exception report to a
' text file beside the application.
Imports Welbetor.BarcodeLabel
Imports System.Drawing.Drawing2D
Imports System.Globalization
Namespace Global.Welbetor.Windows.Forms
''' <summary>
'''  UserControl to accurately represent numbers at runtime
''' </summary>
Public Class NumberBox
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Raised from the inner box's TextChanged handler, so it fires for assignments made in code as
    ''' well as for typing, whenever the displayed text actually changes.
    ''' </summary>
    Public Event ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    Public _numberOfDecimalPlaces As Integer
    ''' <summary>
    ''' Caps how many fraction digits are displayed by the Text and Value setters; the full value
    ''' stays in original.
    ''' </summary>
    Public Property numberOfDecimalPlaces() As Integer
        Get
            Return _numberOfDecimalPlaces
        End Get
        Set(ByVal Value As Integer)
            _numberOfDecimalPlaces = Value
        End Set
    End Property
    Dim mpositiveNumbersOnly As Boolean
    Public Property positiveNumbersOnly() As Boolean
        Get
            Return mpositiveNumbersOnly
        End Get
        Set(ByVal Value As Boolean)
            mpositiveNumbersOnly = Value
        End Set
    End Property
    ''' <summary>
    ''' original holds the last value assigned in code at full precision. changed records whether
    ''' the box text has changed since then. typed is the box text read once as it changes, so a
    ''' bad character is reported once, not on each read (Mono reads Text on every repaint).
    ''' </summary>
    Private original As precisionNumber
    Private changed As Boolean
    Private typed As New precisionNumber("0")
    ''' <summary>
    ''' String representing the value in the control
    ''' </summary>
    ''' <value>Accurately representes any number up to and beyond a Quadrillion</value>
    ''' <returns>Accurately representes any number up to and beyond a Quadrillion</returns>
    Public Overrides Property Text() As String
        Get
            ' Until the user edits, reads return the full-precision assigned value rather than the
            ' shortened display. For example, assigning "3.14159" with 2 decimal places shows
            ' "3.14", but Text still returns "3.14159".
            If Not changed Then
                If Not original Is Nothing Then Return original.Value
            End If
            ' A blank box reads as zero instead of being parsed.
            If Trim(dataTextBoxField.Text) <> "" Then
                Return typed.Value
            Else
                Return "0"
            End If

        End Get
        Set(ByVal Value As String)
            Dim p As precisionNumber = New precisionNumber(Value)
            original = p
            Dim sign As String
            If Not p.isPositive Then
                ' int already carries the leading negative sign, so the sign is prepended only
                ' when int does not start with it.
                If Strings.Left(p.int, 1) <> Globalization.CultureInfo.CurrentCulture.NumberFormat.NegativeSign Then sign = Globalization.CultureInfo.CurrentCulture.NumberFormat.NegativeSign
            End If
            If p.fraction <> "0" Then
                ' Strings.Left cuts the fraction instead of rounding it, so 2.999 with 2 places
                ' shows 2.99.
                dataTextBoxField.Text = sign & p.int & Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator & Strings.Left(p.fraction, numberOfDecimalPlaces)
            Else
                dataTextBoxField.Text = sign & p.int
            End If
            ' This must follow the text assignment. Writing dataTextBoxField.Text raises
            ' TextChanged, which sets changed to True, and resetting it here keeps original as the
            ' value that reads return.
            changed = False
        End Set
    End Property
    ''' <summary>
    ''' Same logic as Text, but hands back the stored precisionNumber instance itself rather than a
    ''' string. The setter keeps the passed object, not a copy.
    ''' </summary>
    Public Shadows Property Value() As precisionNumber
        Get
            If Not changed Then
                If Not original Is Nothing Then Return original
            End If
            If Trim(dataTextBoxField.Text) <> "" Then
                Return typed
            Else
                Return New precisionNumber("0")
            End If
        End Get
        Set(ByVal Value As precisionNumber)
            original = Value
            Dim sign As String
            If Not Value.isPositive Then
                If Strings.Left(Value.int, 1) <> Globalization.CultureInfo.CurrentCulture.NumberFormat.NegativeSign Then sign = Globalization.CultureInfo.CurrentCulture.NumberFormat.NegativeSign
            End If
            If Value.fraction <> "0" Then
                dataTextBoxField.Text = sign & Value.int & Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator & Strings.Left(Value.fraction, numberOfDecimalPlaces)
            Else
                dataTextBoxField.Text = sign & Value.int
            End If
            changed = False
        End Set
    End Property

    Private Sub dataTextBoxField_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dataTextBoxField.TextChanged
        changed = True
        ' Set before ValueChanged is raised, so handlers that read Text or Value already see the
        ' new number.
        typed = New precisionNumber(dataTextBoxField.Text)
        RaiseEvent ValueChanged(sender, e)
    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
End Class
''' <summary>
''' Writes a diagnostic report for an exception.
''' </summary>
Public Class Debugger
    Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Overwrites NumberBox-error.txt in the application startup folder with the header, message
    ''' and stack trace, so each call replaces the previous report. Any failure while writing is
    ''' swallowed, so logging never throws to the caller.
    ''' </summary>
    Public Overloads Shared Sub errorOut(ByVal headerMesg As String, ByVal ex As Exception)
        Dim errMsg As String
        Dim stkTrace As String
        Try
            If Not ex Is Nothing Then
                ' An exception that was never thrown has a null StackTrace, so ToString throws
                ' here and the catch falls back to the header as the message.
                stkTrace = ex.StackTrace.ToString
                errMsg = ex.Source & " - " & ex.Message
            End If
        Catch ex2 As Exception
            errMsg = headerMesg
        End Try
        Try
            Dim myLog As System.IO.StreamWriter
            myLog = System.IO.File.CreateText(System.Windows.Forms.Application.StartupPath & "\NumberBox-error.txt")
            myLog.WriteLine(headerMesg & Err.Erl)
            myLog.WriteLine("-------------------------------------------------------------")
            myLog.WriteLine(errMsg)
            myLog.WriteLine(stkTrace)
            myLog.WriteLine("-------------------------------------------------------------")
            myLog.Close()
        Catch ex3 As Exception
        End Try
    End Sub
End Class
End Namespace

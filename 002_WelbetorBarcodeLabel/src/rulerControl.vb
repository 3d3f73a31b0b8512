''' <summary>
''' A cm or inch ruler beside the label, horizontal or vertical, at the label's zoom.
''' </summary>
Public Class rulerControl
    Inherits System.Windows.Forms.UserControl

    Public Orientation As asrOrientationConstants
    Public RulerMode As supportedUnits
    Public Zoom As Single = 1
    ''' <summary>
    ''' Where the label's zero lies, in pixels from the ruler's start; it follows the scroll.
    ''' </summary>
    Public Origin As Single

    ''' <summary>
    ''' A centimetre is split in millimetres, an inch in eighths; long ticks carry the number.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Graphics = e.Graphics
        Dim horizontal As Boolean = Orientation = asrOrientationConstants.asrHorizontal
        Dim dpi As Single = IIf(horizontal, g.DpiX, g.DpiY)
        Dim unitPx As Single = dpi * Zoom
        Dim parts As Integer = 8
        If RulerMode = supportedUnits.cm Then
            unitPx = unitPx / 2.54F
            parts = 10
        End If
        Do While parts > 1 And unitPx / parts < 4
            parts = parts \ 2
        Loop
        Dim numberEvery As Integer = 1
        Do While unitPx * numberEvery < 24
            numberEvery *= 2
        Loop
        Dim length As Integer = IIf(horizontal, Me.Width, Me.Height)
        Dim across As Integer = IIf(horizontal, Me.Height, Me.Width)
        Dim first As Integer = CInt(Math.Floor(-Origin / unitPx)) * parts
        Dim last As Integer = CInt(Math.Ceiling((length - Origin) / unitPx)) * parts
        Dim b As New SolidBrush(Me.ForeColor)
        For i As Integer = first To last
            Dim pos As Single = Origin + i * unitPx / parts
            Dim tick As Single = across / 4
            If i Mod parts = 0 Then
                tick = across
            ElseIf parts Mod 2 = 0 AndAlso i Mod (parts \ 2) = 0 Then
                tick = across / 2
            End If
            If horizontal Then
                g.DrawLine(Pens.Black, pos, across - tick, pos, across)
            Else
                g.DrawLine(Pens.Black, across - tick, pos, across, pos)
            End If
            If i Mod (parts * numberEvery) = 0 Then
                Dim label As String = CStr(i \ parts)
                If horizontal Then
                    g.DrawString(label, Me.Font, b, pos + 1, 0)
                Else
                    g.DrawString(label, Me.Font, b, 0, pos + 1)
                End If
            End If
        Next
        b.Dispose()
    End Sub
End Class

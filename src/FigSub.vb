' Draws text centred on a point onto a Graphics surface, either horizontally or turned a quarter
' turn, and picks colours for components. A caller-supplied Label serves only to measure the text:
' its Text is set and its Height and Width are read back as the size of the text box. The vertical
' path depends on RotPos to map the wanted screen point into the rotated drawing frame.
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32 'Registry

''' <summary>
''' Collection of drawing subroutines
''' </summary>
Module FigSub

    ''' <summary>
    ''' The label's font and size after the Text assignment give the offsets that centre the text.
    ''' For example, a 40 by 14 box centred at (100, 50) is drawn from (81, 44).
    ''' </summary>
    Sub HString(ByVal str As String, ByRef DummyString As Windows.Forms.Label, ByVal brush As Brush, ByVal x As Integer, ByVal y As Integer, ByVal g As Graphics)
        Dim fnt As Font = DummyString.Font
        DummyString.Text = str
        Dim hgt As Integer = DummyString.Height
        Dim wdt As Integer = DummyString.Width
        g.DrawString(str, fnt, brush, x - wdt \ 2 + 1, y - hgt \ 2 + 1)
    End Sub

    Sub VString(ByVal str As String, ByRef DummyString As Windows.Forms.Label, ByVal brush As Brush, ByVal x As Integer, ByVal y As Integer, ByVal g As Graphics)
        Dim fnt As Font = DummyString.Font
        DummyString.Text = str
        Dim hgt As Integer = DummyString.Height
        Dim wdt As Integer = DummyString.Width
        ' A rotation of -90 degrees makes the text read from bottom to top. ResetTransform then
        ' restores the identity, which also discards any transform the caller had set on g
        ' beforehand.
        g.RotateTransform(-90)
        g.DrawString(str, fnt, brush, RotPos(x - hgt \ 2 + 1, y + wdt \ 2 - 1))
        g.ResetTransform()
    End Sub

    ''' <summary>
    ''' Under a -90 degree rotation, the drawing point (-y, x) lands on screen point (x, y), so
    ''' RotPos converts a screen position into rotated coordinates.
    ''' </summary>
    Function RotPos(ByVal x As Integer, ByVal y As Integer) As PointF
        Dim rpos As New PointF()
        rpos.X = -y
        rpos.Y = x
        Return rpos
    End Function

    ''' <summary>
    ''' Only k from 1 to 4 has a colour; any other k returns the default, empty Color.
    ''' </summary>
    Function CompColor(ByVal k As Integer, ByVal weak As Boolean) As Color
        Dim clr As Color
        If Not weak Then
            Select Case k
                Case 1
                    clr = Color.DarkRed
                Case 2
                    clr = Color.DarkBlue
                Case 3
                    clr = Color.DarkGreen
                Case 4
                    clr = Color.DarkMagenta
            End Select
        Else
            Select Case k
                Case 1
                    clr = Color.LightCoral
                Case 2
                    clr = Color.LightBlue
                Case 3
                    clr = Color.LightGreen
                Case 4
                    clr = Color.LightPink
            End Select
        End If
        Return clr
    End Function

End Module

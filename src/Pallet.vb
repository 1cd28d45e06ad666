' Draws the 216 palette colours as a fixed grid of 12 columns by 18 rows and lets the user pick
' one by clicking. The selection is a 1-based index into pallet_colors, and 0 highlights nothing.
' A click sets it, repaints and raises selectedChanged, while setting selectedNumber only
' repaints.
Imports System.Windows.Forms

Public Class Pallet
    Inherits Panel
    Private g As Graphics
    Private selected As Integer
    Private framePen, pen2 As Pen

    ''' <summary>
    ''' Shared, so one handler hears clicks on every Pallet instance alike.
    ''' </summary>
    Public Shared Event selectedChanged()
    Public Sub New()
        Me.Width = 290
        Me.Height = 290
        pallet_colors_load()
        Refresh()
    End Sub

    ''' <summary>
    ''' Size is pinned at 290, which fits 12 columns of 24 px or 18 rows of 16 px plus a 2 px
    ''' margin.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        Me.Width = 290
        Me.Height = 290
        MyBase.OnResize(e)
    End Sub

    Private Sub pallet_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Drawn on the paint event's Graphics, which stays valid when the handle is recreated.
        g = e.Graphics
        For i As Integer = 1 To 216
            Using Brush As New SolidBrush(pallet_colors(i).Color)
                ' Cell (x, y) starts at ((x-1)*24+2, (y-1)*16+2); e.g. entry 14, at column 2, row
                ' 2, is drawn at (26, 18).
                g.FillRectangle(Brush, (pallet_colors(i)._x - 1) * 24 + 2, (pallet_colors(i)._y - 1) * 16 + 2, 20, 12)
            End Using
            If i = selected Then framePen = New Pen(Color.Black, 2) : pen2 = New Pen(Color.White, 1) Else _
framePen = New Pen(Color.Gray, 1) : pen2 = New Pen(Color.Gray, 1)
            g.DrawRectangle(framePen, (pallet_colors(i)._x - 1) * 24 + 2, (pallet_colors(i)._y - 1) * 16 + 2, 20, 12)
            g.DrawRectangle(pen2, (pallet_colors(i)._x - 1) * 24 + 2, (pallet_colors(i)._y - 1) * 16 + 2, 19, 11)
            framePen.Dispose()
            pen2.Dispose()
        Next

    End Sub

    Private Sub pallet_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        For i As Integer = 1 To 216
            ' The hit box is the 20 by 12 px swatch. Clicks outside every cell change nothing.
            If ((pallet_colors(i)._x - 1) * 24 + 2 <= e.X) And ((pallet_colors(i)._x - 1) * 24 + 2 + 20 >= e.X) And ((pallet_colors(i)._y - 1) * 16 + 2 <= e.Y) And ((pallet_colors(i)._y - 1) * 16 + 2 + 12 >= e.Y) Then
                selected = i
                Invalidate()
                RaiseEvent selectedChanged()
            End If
        Next

    End Sub

    Public ReadOnly Property selectedName() As String
        Get
            ' Entry 0 is never filled, so this returns Nothing while selected is 0.
            Return pallet_colors(selected)._name
        End Get
    End Property

    Public Property selectedNumber() As Integer
        Get
            Return selected
        End Get
        Set(ByVal Value As Integer)
            selected = Value
            Invalidate()
        End Set
    End Property
End Class

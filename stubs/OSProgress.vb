' Stand-in for OSProgress: a bar of blocks that shows work is in progress; while visible with
' AutoProgress on, a lit block (IndicatorColor) runs along it, driven by a Timer.
Namespace OSProgress

    Public Class OSProgressBar
        Inherits Control

        Private WithEvents tmr As New Timer
        Private _position As Integer
        Private _speed As Byte = 200
        Private _auto As Boolean

        Public Sub New()
            DoubleBuffered = True
            tmr.Interval = 256 - _speed
        End Sub

        ''' <summary>Moves the indicator by itself while the bar is visible.</summary>
        Public Property AutoProgress As Boolean
            Get
                Return _auto
            End Get
            Set(value As Boolean)
                _auto = value
                tmr.Enabled = Visible AndAlso value
            End Set
        End Property

        ''' <summary>Higher is faster: the indicator moves one block every (256 - speed) ms.</summary>
        Public Property AutoProgressSpeed As Byte
            Get
                Return _speed
            End Get
            Set(value As Byte)
                _speed = value
                tmr.Interval = 256 - value
            End Set
        End Property

        Public Property IndicatorColor As Color = Color.ForestGreen

        ''' <summary>Index of the lit block.</summary>
        Public Property Position As Integer
            Get
                Return _position
            End Get
            Set(value As Integer)
                _position = value
                Invalidate()
            End Set
        End Property

        Private ReadOnly Property BlockCount As Integer
            Get
                Return Math.Max(1, (Width - 2) \ Math.Max(1, Height))
            End Get
        End Property

        Protected Overrides Sub OnVisibleChanged(e As EventArgs)
            MyBase.OnVisibleChanged(e)
            tmr.Enabled = Visible AndAlso _auto
        End Sub

        Private Sub tmr_Tick(sender As Object, e As EventArgs) Handles tmr.Tick
            Position = (_position + 1) Mod BlockCount
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim side = Height - 4
            For i = 0 To BlockCount - 1
                Dim r As New Rectangle(2 + i * Height, 2, side, side)
                Using b As New SolidBrush(If(i = _position Mod BlockCount, IndicatorColor, ForeColor))
                    e.Graphics.FillRectangle(b, r)
                End Using
                e.Graphics.DrawRectangle(Pens.Gray, r)
            Next
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then tmr.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace

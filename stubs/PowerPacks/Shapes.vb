' Stand-in for Microsoft.VisualBasic.PowerPacks (the shape controls): a ShapeContainer control that
' draws its line shapes.
Namespace Microsoft.VisualBasic.PowerPacks

    Public MustInherit Class Shape
        Inherits System.ComponentModel.Component
        Public Property Name As String
        Public Property BorderColor As Color = SystemColors.WindowText
        Friend MustOverride Sub Draw(ByVal g As Graphics)
    End Class

    Public Class LineShape
        Inherits Shape
        Public Property X1 As Integer
        Public Property Y1 As Integer
        Public Property X2 As Integer
        Public Property Y2 As Integer

        Friend Overrides Sub Draw(ByVal g As Graphics)
            ' Only BorderColor reaches the one-pixel pen here, while the PowerPacks line also
            ' draws its BorderWidth and BorderStyle.
            Using pen As New Pen(BorderColor)
                g.DrawLine(pen, X1, Y1, X2, Y2)
            End Using
        End Sub
    End Class

    Public Class ShapeContainer
        Inherits System.Windows.Forms.UserControl
        Public ReadOnly Property Shapes As New List(Of Shape)

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            BackColor = Color.Transparent
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each shape As Shape In Shapes
                shape.Draw(e.Graphics)
            Next
        End Sub
    End Class

End Namespace

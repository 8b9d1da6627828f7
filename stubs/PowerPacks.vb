' Stand-in for Microsoft.VisualBasic.PowerPacks (Visual Basic Power Packs shapes), which is not available here.
' Only what Form2's designer uses: a container control that draws its line shapes.
Namespace Global.Microsoft.VisualBasic.PowerPacks
    Public Class ShapeContainer
        Inherits System.Windows.Forms.Control
        Public ReadOnly Property Shapes As New System.Collections.Generic.List(Of Shape)
        Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
            MyBase.OnPaint(e)
            For Each s As LineShape In Shapes
                Using p As New System.Drawing.Pen(s.BorderColor)
                    e.Graphics.DrawLine(p, s.X1, s.Y1, s.X2, s.Y2)
                End Using
            Next
        End Sub
    End Class
    Public Class Shape
        Public Property Name As String
        Public Property BorderColor As System.Drawing.Color
    End Class
    Public Class LineShape
        Inherits Shape
        Public Property X1 As Integer
        Public Property X2 As Integer
        Public Property Y1 As Integer
        Public Property Y2 As Integer
    End Class
End Namespace

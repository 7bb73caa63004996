''' <summary>
''' Paints "hello my Control" in azure at (10, 10) on top of the base painting, creating and
''' disposing a font on each paint.
''' </summary>
Public Class CustomControl1

    Protected Overrides Sub OnPaint(pe As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(pe)

        Using f As New Font("宋体", 10)
            pe.Graphics.DrawString("hello my Control", f, Brushes.Azure, New PointF(10, 10))
        End Using
    End Sub

End Class

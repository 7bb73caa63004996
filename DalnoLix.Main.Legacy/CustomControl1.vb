Public Class CustomControl1

    Protected Overrides Sub OnPaint(pe As System.Windows.Forms.PaintEventArgs)
        ' Base painting runs first so the text is drawn on top of it.
        MyBase.OnPaint(pe)

        pe.Graphics.DrawString("hello my Control", New Font("宋体", 10), Brushes.Azure, New PointF(10, 10))
    End Sub

End Class

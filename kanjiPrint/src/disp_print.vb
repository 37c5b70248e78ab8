Imports System.Drawing.Printing
''' <summary>
''' The sheet preview on Form1, and the printing of the same sheet.
''' </summary>
Public Class disp_print
    Inherits System.Windows.Forms.UserControl
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

    Public Sub New()
        MyBase.New()
        PictureBox1 = New System.Windows.Forms.PictureBox
        PictureBox1.Dock = DockStyle.Fill
        PictureBox1.BackColor = Color.White
        Me.Controls.Add(PictureBox1)
        Me.Size = New System.Drawing.Size(392, 528)
    End Sub

    ''' <summary>
    ''' Draws the current sheet at scale 1 into a new picture and shows it.
    ''' </summary>
    Public Sub picturebox_disp()
        Dim bmp As Bitmap = New Bitmap(392, 528)
        Dim g As Graphics = Graphics.FromImage(bmp)
        F1.disp(g, 1)
        g.Dispose()
        If Not PictureBox1.Image Is Nothing Then
            PictureBox1.Image.Dispose()
        End If
        PictureBox1.Image = bmp
    End Sub

    Public Sub print_doc()
        F1.PrintDialog1.Document = F1.PrintDocument1
        If F1.PrintDialog1.ShowDialog() = DialogResult.OK Then
            F1.PrintDocument1.Print()
        End If
    End Sub

    ''' <summary>
    ''' Each page holds the sheet scaled to fit the 392×528 preview into the margins.
    ''' </summary>
    Public Sub print_page(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim bai As Single = Math.Min(e.MarginBounds.Width / 392, e.MarginBounds.Height / 528)
        e.Graphics.TranslateTransform(e.MarginBounds.Left, e.MarginBounds.Top)
        F1.disp(e.Graphics, bai)
    End Sub
End Class

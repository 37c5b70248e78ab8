''' <summary>
''' The data files of the working folder (*.csv), listed by file name.
''' </summary>
Public Class filelist
    Inherits System.Windows.Forms.UserControl
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox

    Public Sub New()
        MyBase.New()
        ComboBox1 = New System.Windows.Forms.ComboBox
        ComboBox1.Location = New System.Drawing.Point(0, 8)
        ComboBox1.Size = New System.Drawing.Size(280, 20)
        Me.Controls.Add(ComboBox1)
        Me.Size = New System.Drawing.Size(288, 40)
    End Sub

    ''' <summary>
    ''' Runs when the control loads and each time the list is opened, so newly saved sets appear.
    ''' </summary>
    Private Sub listup(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load, ComboBox1.DropDown
        ComboBox1.Items.Clear()
        For Each f As String In System.IO.Directory.GetFiles(".", "*.csv")
            ComboBox1.Items.Add(System.IO.Path.GetFileName(f))
        Next
    End Sub
End Class

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A drawing surface for Form1's drawing methods, which take theirs late-bound: it records what is
''' drawn and where.
''' </summary>
Public Class Surface
    Public Class Drawn
        Public Text As String
        Public Size As Single
        Public X As Single
        Public Y As Single
        Public Vertical As Boolean
    End Class
    Public ReadOnly Texts As New List(Of Drawn)
    Public ReadOnly Lines As New List(Of Single())

    Public Sub DrawString(ByVal s As String, ByVal font As Font, ByVal brush As Brush, ByVal x As Single, ByVal y As Single)
        Texts.Add(New Drawn With {.Text = s, .Size = font.Size, .X = x, .Y = y})
    End Sub
    Public Sub DrawString(ByVal s As String, ByVal font As Font, ByVal brush As Brush, ByVal x As Single, ByVal y As Single, ByVal sf As StringFormat)
        Texts.Add(New Drawn With {.Text = s, .Size = font.Size, .X = x, .Y = y, .Vertical = True})
    End Sub
    Public Sub DrawLine(ByVal pen As Pen, ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
        Lines.Add(New Single() {x1, y1, x2, y2})
    End Sub
    Public Sub Clear(ByVal color As Color)
    End Sub

    Public Function Find(ByVal text As String) As List(Of Drawn)
        Return Texts.Where(Function(d) d.Text = text).ToList()
    End Function
End Class

''' <summary>
''' Answers each dialog that the code under test shows on this thread: a message box is closed and
''' its text kept, any other dialog is answered OK.
''' </summary>
Public Class Dialogs
    Implements IDisposable
    Private WithEvents timer As New Timer With {.Interval = 100}
    Public ReadOnly Texts As New List(Of String)

    Public Sub New()
        timer.Start()
    End Sub
    Private Sub timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timer.Tick
        For Each dialog As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList()
            If dialog.GetType().Name = "MessageBoxForm" Then
                Texts.Add(dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dialog))
                dialog.Close()
            Else
                dialog.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
            End If
        Next
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub
End Class

''' <summary>
''' Each test works in a folder of its own, the working folder that KanjiPrint reads and writes.
''' </summary>
Public MustInherit Class InWorkingFolder
    Implements IDisposable
    Private ReadOnly home As String = Environment.CurrentDirectory
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Protected form As Form1

    Protected Sub New()
        Directory.CreateDirectory(folder)
        Environment.CurrentDirectory = folder
    End Sub

    ''' <summary>Writes the data file and starts Form1 on it, as a user who picks it in データ名.</summary>
    Protected Function Start(ByVal data As String, ByVal ParamArray lines() As String) As Form1
        File.WriteAllLines(data + ".csv", lines)
        form = New Form1
        form.Show()
        form.Filelist1.ComboBox1.Text = data + ".csv"
        Return form
    End Function

    Protected Shared Function IsDark(ByVal picture As Bitmap, ByVal x0 As Integer, ByVal y0 As Integer, ByVal x1 As Integer, ByVal y1 As Integer) As Boolean
        For x As Integer = x0 To x1
            For y As Integer = y0 To y1
                If picture.GetPixel(x, y).GetBrightness() < 0.5 Then Return True
            Next
        Next
        Return False
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If form IsNot Nothing Then form.Dispose()
        Environment.CurrentDirectory = home
        Directory.Delete(folder, True)
    End Sub
End Class

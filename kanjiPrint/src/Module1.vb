Module Module1
    ''' <summary>
    ''' The main form. Form1 sets it in its Load, and the other classes reach the form through it.
    ''' </summary>
    Public F1 As Form1
End Module

''' <summary>
''' Declares a class that adds no members or behavior here.
''' </summary>
Public Class XtraForm1

End Class

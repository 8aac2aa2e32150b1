''' <summary>
''' Parity price grid, used for both SOLVETOR.Parities and the raw feed SOLVETOR.Meta.
''' </summary>
Public Class GridParity
    Inherits GridControl
End Class

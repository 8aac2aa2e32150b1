''' <summary>
''' Providers' forward quotes; the same job as GridProviders on the rows with a TDay.
''' </summary>
Public Class GridProviersT
    Inherits GridProviders
End Class

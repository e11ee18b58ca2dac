''' <summary>
''' Signals that the user canceled ApplyFilter; it adds nothing to Exception.
''' </summary>
Public Class FilterCanceledException
    Inherits System.Exception
End Class

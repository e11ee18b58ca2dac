''' <summary>
''' Reads a setting string as a Boolean, ignoring case: Nothing, empty, "0", "false" and "no" give
''' False, and any other text gives True.
''' </summary>
Public Module mdlConfigFile
    Public Function StringToBool(ByVal Text As String) As Boolean
        Dim Val As String

        If Text Is Nothing Then Return False

        Val = LCase(Text)

        If Val = "0" OrElse Val = "false" OrElse _
           Val = "no" OrElse Val = "" Then Return False

        If Val = "1" OrElse Val = "true" OrElse _
           Val = "yes" Then Return True

        ' the string has a different value; use default
        Return True
    End Function
End Module

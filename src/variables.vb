''' <summary>
''' Shares one Language instance across the program; its fields start as Nothing.
''' </summary>
Module variables
    Public Lang As New Language
End Module

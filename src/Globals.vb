''' <summary>
''' Holds three public fields shared by all code in the project.
''' </summary>
Module Globals
    Public Ern As Integer
    Public Erd As String
    Public MyTesting As Boolean
End Module

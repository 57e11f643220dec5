' Declares public template types: a structure of three string fields and an enum of two output
' formats.
Option Explicit On 
Option Strict On

Public Module TemplateDataTypes

    Public Structure TemplateFields
        Dim TemplateID As String
        Dim RevField As String
        Dim NormalField As String
    End Structure


    Public Enum TemplateOutput As Integer
        TabbedDelim = 0
        XML = 1
    End Enum

End Module

' Keeps a private ResourceManager field, the .NET type for looking up resources.
Imports System.Resources

Class ResourceStrings
    Private LangText As ResourceManager
End Class

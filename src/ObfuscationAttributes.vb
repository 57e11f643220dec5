''' <summary>
''' Declares three attributes with no behaviour of their own: two markers without members for
''' classes, enums, methods, fields and parameters, and one repeatable assembly-level attribute that
''' stores the string passed to it.
''' </summary>
<AttributeUsage(AttributeTargets.Class Or AttributeTargets.Enum Or AttributeTargets.Method Or AttributeTargets.Field Or AttributeTargets.Parameter)> _
Friend Class ObfuscateAttribute
    Inherits Attribute
End Class

<AttributeUsage(AttributeTargets.Class Or AttributeTargets.Enum Or AttributeTargets.Method Or AttributeTargets.Field Or AttributeTargets.Parameter)> _
Friend Class DoNotObfuscateAttribute
    Inherits Attribute
End Class

<AttributeUsage(AttributeTargets.Assembly, AllowMultiple:=True)> _
Friend Class ObfuscateBlockAttribute
    Inherits Attribute
    Private item As String

    Public Sub New(ByVal item As String)
        Me.item = item
    End Sub
End Class

' Declares an attribute taking one string, which its constructor ignores.
Namespace A
Friend Class AssemblyInfoAttribute
    Inherits System.Attribute

    Public Sub New(str As String)
    End Sub

End Class
End Namespace

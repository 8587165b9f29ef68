' Stand-in for the outside library TextSecurity, which no registry serves. The registration
' window only creates a TextSecurity.Security, so the class and its constructor are all it has.
Namespace TextSecurity
    Public Class Security
    End Class
End Namespace

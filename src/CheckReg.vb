''' <summary>
''' Licence check: a registration code is valid only for the machine code that the registration
''' window shows on this computer.
''' </summary>
Public Class CheckReg
    Public Function MacAddress(ByVal checkcode As String) As Boolean
        Dim reg As New Form2
        reg.MacAddress()
        Dim valid As Boolean = checkcode <> "" AndAlso reg.jqm.Text <> "" AndAlso checkcode = reg.Enmd5(reg.jqm.Text)
        reg.Dispose()
        Return valid
    End Function
End Class

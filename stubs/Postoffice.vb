''' <summary>
''' Stand-in for the mail server's administration assembly: post offices. The members set before
''' a find are its criteria; a find that matches fills them from the record found.
''' </summary>
Public Class Postoffice
    Public Account As String
    Public Name As String
    Public Status As Integer
    Private intIndex As Integer = -1

    Public Function FindFirstPostoffice() As Integer
        intIndex = -1
        Return FindNextPostoffice()
    End Function

    Public Function FindNextPostoffice() As Integer
        Dim strValues() As String = FindRecord("Postoffice", New Object() {Account, Name, Status}, intIndex)

        If strValues Is Nothing Then Return 0
        Account = strValues(0)
        Name = strValues(1)
        Status = CInt(strValues(2))
        Return 1
    End Function

End Class

''' <summary>
''' Stand-in for the mail server's administration assembly: mailboxes. The members set before
''' a find are its criteria; a find that matches fills them from the record found.
''' </summary>
Public Class Mailbox
    Public Postoffice As String
    Public Mailbox As String
    Public Limit As Long
    Public RedirectAddress As String
    Public RedirectStatus As Integer
    Public Size As Long
    Public Status As Integer
    Private intIndex As Integer = -1

    Public Function FindFirstMailbox() As Integer
        intIndex = -1
        Return FindNextMailbox()
    End Function

    Public Function FindNextMailbox() As Integer
        Dim strValues() As String = FindRecord("Mailbox", New Object() {Postoffice, Mailbox, Limit, RedirectAddress, RedirectStatus, Size, Status}, intIndex)

        If strValues Is Nothing Then Return 0
        Postoffice = strValues(0)
        Mailbox = strValues(1)
        Limit = CLng(strValues(2))
        RedirectAddress = strValues(3)
        RedirectStatus = CInt(strValues(4))
        Size = CLng(strValues(5))
        Status = CInt(strValues(6))
        Return 1
    End Function

    ''' <summary>
    ''' Saves the given values on the mailbox that Postoffice and Mailbox name; 0 when there is none.
    ''' </summary>
    Public Function EditMailbox(ByVal Postoffice As String, ByVal Mailbox As String, ByVal RedirectAddress As String, ByVal RedirectStatus As Integer, ByVal Status As Integer, ByVal Limit As Long, ByVal Size As Long) As Integer
        Return SaveRecord("Mailbox", New Object() {Postoffice, Mailbox, Limit, RedirectAddress, RedirectStatus, Size, Status}, 2)
    End Function

End Class

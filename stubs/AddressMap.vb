''' <summary>
''' Stand-in for the mail server's administration assembly: address maps, each from a source
''' address to a destination such as "[SF:PO1/m1]". The members set before a find are its
''' criteria; a find that matches fills them from the record found.
''' </summary>
Public Class AddressMap
    Public Account As String
    Public DestinationAddress As String
    Public Scope As String
    Public SourceAddress As String
    Private intIndex As Integer = -1

    Public Function FindFirstAddressMap() As Integer
        intIndex = -1
        Return FindNextAddressMap()
    End Function

    Public Function FindNextAddressMap() As Integer
        Dim strValues() As String = FindRecord("AddressMap", New Object() {Account, DestinationAddress, Scope, SourceAddress}, intIndex)

        If strValues Is Nothing Then Return 0
        Account = strValues(0)
        DestinationAddress = strValues(1)
        Scope = strValues(2)
        SourceAddress = strValues(3)
        Return 1
    End Function

End Class

' Builds a comma-separated list of the source addresses mapped to one mailbox, for the address-map
' column of the main form's mailbox list.
Imports MailEnable.Administration
Module modMain
    Public Function GetAddressMaps(ByVal MailboxName As String, ByVal Postoffice As String) As String
        Dim objAddressMap As New AddressMap
        Dim strReturn As String

        With objAddressMap
            .Account = Postoffice
            ' With post office P1 and mailbox sales, the destination searched for is
            ' [SF:P1/sales].
            .DestinationAddress = "[SF:" & Postoffice & "/" & MailboxName & "]"
            .Scope = ""
            .SourceAddress = ""

            If .FindFirstAddressMap = 1 Then
                Do

                    ' The first match is taken alone and later ones follow a comma, giving a,b,c.
                    ' With no match, strReturn is never assigned and Nothing is returned.
                    If Len(strReturn) = 0 Then
                        strReturn = .SourceAddress
                    Else
                        strReturn = strReturn & "," & .SourceAddress
                    End If

                    .Account = Postoffice
                    .DestinationAddress = "[SF:" & Postoffice & "/" & MailboxName & "]"
                    .Scope = ""
                    .SourceAddress = ""

                Loop While .FindNextAddressMap = 1
            End If
        End With

        GetAddressMaps = strReturn
    End Function

End Module

Imports MailEnable.Administration
''' <summary>
''' Dialog showing the details of one mailbox.
''' </summary>
Public Class frmMailbox

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Finds the mailbox by post office and name, then copies the found record into the labels. If
    ''' nothing matches, the labels keep whatever text they already had.
    ''' </summary>
    Public Sub ShowmailboxDetails(ByVal Postoffice As String, ByVal MailboxName As String)
        Dim objMailbox As New Mailbox

        With objMailbox
            .Postoffice = Postoffice
            .Mailbox = MailboxName
            ' The find treats -1 and empty text as "match any value", so only the post office and
            ' mailbox name act as search keys.
            .Limit = -1
            .RedirectAddress = ""
            .RedirectStatus = -1
            .Size = -1
            .Status = -1

            ' A result of 1 means a record matched and the find has already overwritten the fields
            ' with that record's values.
            If .FindFirstMailbox = 1 Then
                lblMailbox.Text = "Mailbox: " & .Mailbox
                lblPostoffice.Text = "Postoffice: " & .Postoffice
                ' A stored limit of -1 is shown as "Unlimited", so 500 reads "Quota: 500".
                lblQuota.Text = "Quota: " & IIf(.Limit = -1, "Unlimited", .Limit)
                lblSize.Text = "Size: " & .Size
                lblStatus.Text = "Status: " & IIf(.Status = 1, "Enabled", "Disabled")
                ' The address is shown only when RedirectStatus is 1, for example "Redirection:
                ' fwd@x".
                lblRedirection.Text = "Redirection: " & IIf(.RedirectStatus = 1, .RedirectAddress, "Disabled")
                lblAddresses.Text = "Addresses: " & GetAddressMaps(.Mailbox, .Postoffice)
            End If
        End With
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

End Class

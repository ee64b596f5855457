' Loads the post office names into lstItems on startup, then lists the mailboxes of the clicked
' post office with quota, status, redirect and mapped addresses. The user can set one quota on all
' of those mailboxes or open one mailbox's details. Every search follows the same pattern: set the
' object's fields to blank or -1, call FindFirst, and while the call returns 1, read the fields it
' filled, reset them and call FindNext. The post office name selected in lstItems is the shared
' state that every mailbox search and edit uses.
Imports MailEnable.Administration
Public Class frmMain

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' End stops the process at once, so form closing events do not run.
    ''' </summary>
    Private Sub cmdQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuit.Click
        End
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' One Postoffice object is reused for the whole scan, and each Find call that returns 1
        ' leaves the found name in Name.
        Dim objPostOffice As New Postoffice

        lstItems.Items.Clear()
        With objPostOffice
            ' Blank Account and Name with Status -1 is the starting state for the search, and the
            ' loop restores these values before each FindNextPostoffice.
            .Account = ""
            .Name = ""
            .Status = -1

            If .FindFirstPostoffice = 1 Then
                Do
                    lstItems.Items.Add(.Name)
                    .Account = ""
                    .Name = ""
                    .Status = -1

                Loop While .FindNextPostoffice = 1
            End If
        End With
    End Sub

    Private Sub lstItems_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstItems.SelectedIndexChanged


    End Sub

    Private Sub lstItems_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstItems.Click
        Dim objItem As ListViewItem

        lvwItems.Items.Clear()
        ' The list view is cleared before this check, so a click with nothing selected leaves it
        ' empty.
        If lstItems.SelectedItem Is Nothing Then Exit Sub

        Dim objMailbox As New Mailbox

        With objMailbox
            ' Only the post office takes a real value, and the lines at the end of the loop
            ' restore exactly this state before each FindNextMailbox.
            .Postoffice = lstItems.SelectedItem
            .Mailbox = ""
            .Limit = -1
            .RedirectAddress = ""
            .RedirectStatus = -1
            .Size = -1
            .Status = -1

            ' Each match adds one row in the order mailbox, quota, status, redirect, address maps,
            ' so reordering these calls moves values between the list view's columns.
            If .FindFirstMailbox = 1 Then
                Do

                    'Get the mailbox information
                    objItem = lvwItems.Items.Add(.Mailbox)
                    ' A limit of -1 shows as Unlimited, matching the -1 that the quota prompt
                    ' takes for unlimited.
                    If .Limit = -1 Then
                        objItem.SubItems.Add("Unlimited")
                    Else
                        objItem.SubItems.Add(.Limit)
                    End If

                    ' Only status 1 counts as enabled, and any other value shows Disabled.
                    If .Status = 1 Then
                        objItem.SubItems.Add("Enabled")
                    Else
                        objItem.SubItems.Add("Disabled")
                    End If

                    If .RedirectStatus = 1 Then
                        objItem.SubItems.Add(.RedirectAddress)
                    Else
                        objItem.SubItems.Add("Disabled")
                    End If

                    'Get the mailbox address maps
                    objItem.SubItems.Add(GetAddressMaps(.Mailbox, .Postoffice))

                    .Postoffice = lstItems.SelectedItem
                    .Mailbox = ""
                    .Limit = -1
                    .RedirectAddress = ""
                    .RedirectStatus = -1
                    .Size = -1
                    .Status = -1

                Loop While .FindNextMailbox = 1
            End If
        End With
    End Sub

    Private Sub cmdQuota_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuota.Click
        Dim objMailbox As New Mailbox
        Dim strInput As String

        strInput = InputBox("What quota do you wish to set (-1 for unlimited)?", "Set Quota")

        ' Only a non-empty numeric entry is applied, and then to every mailbox of the selected
        ' post office; with none selected, nothing is.
        If Len(strInput) > 0 And IsNumeric(strInput) = True And Not lstItems.SelectedItem Is Nothing Then
            With objMailbox
                .Postoffice = lstItems.SelectedItem
                .Mailbox = ""
                .Limit = -1
                .RedirectAddress = ""
                .RedirectStatus = -1
                .Size = -1
                .Status = -1

                If .FindFirstMailbox = 1 Then
                    Do

                        ' Every found value is passed back unchanged except the limit, which takes
                        ' the typed text, so entering 500 sets each mailbox's quota to 500 and -1
                        ' makes it unlimited. The list view is not reloaded here.
                        .EditMailbox(lstItems.SelectedItem, .Mailbox, .RedirectAddress, .RedirectStatus, .Status, strInput, .Size)

                        .Postoffice = lstItems.SelectedItem
                        .Mailbox = ""
                        .Limit = -1
                        .RedirectAddress = ""
                        .RedirectStatus = -1
                        .Size = -1
                        .Status = -1

                    Loop While .FindNextMailbox = 1
                End If
            End With
        End If
    End Sub

    Private Sub lvwItems_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwItems.SelectedIndexChanged


    End Sub

    Private Sub lvwItems_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwItems.DoubleClick
        ' Details open only when exactly one row is selected, and the form is filled before
        ' ShowDialog, which blocks until the form closes.
        If lvwItems.SelectedItems.Count = 1 Then
            Dim wndMailbox As New frmMailbox

            wndMailbox.ShowmailboxDetails(lstItems.SelectedItem, lvwItems.SelectedItems(0).Text)
            wndMailbox.ShowDialog()
            wndMailbox.Dispose()
        End If
    End Sub
End Class

''' <summary>
''' Drives frmMain as a user does, each test on a data folder of its own that MAILADMIN_DATA names.
''' One class, so that the tests never share the screen at once.
''' </summary>
Public Class frmMainTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets a fresh random temp folder, because xUnit builds a new instance per test.
    ''' </summary>
    Private ReadOnly strFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ''' <summary>
    ''' This is a Windows Forms timer, so its ticks run on the message loop, including the loop of a
    ''' dialog the form under test opens.
    ''' </summary>
    Private WithEvents tmrAnswer As New Timer With {.Interval = 50}
    Private intFormsBefore As Integer
    Private actAnswer As Action(Of Form)

    Public Sub New()
        Directory.CreateDirectory(strFolder)
        ' Rows are written with "|" and turned into tabs by Tabs. Mailbox columns are post office,
        ' name, limit, redirect address, redirect status, size and status, so m2 has quota 500,
        ' redirect to fwd@x on, size 20 and is disabled.
        File.WriteAllLines(Path.Combine(strFolder, "Postoffice.txt"), {"po1|po1|1", "po2|po2|1"}.Select(AddressOf Tabs))
        File.WriteAllLines(Path.Combine(strFolder, "Mailbox.txt"), {"po1|m1|-1||0|10|1", "po1|m2|500|fwd@x|1|20|0", "po2|m3|100||0|30|1"}.Select(AddressOf Tabs))
        File.WriteAllLines(Path.Combine(strFolder, "AddressMap.txt"), {"po1|[SF:po1/m1]|0|a@po1", "po1|[SF:po1/m1]|0|b@po1"}.Select(AddressOf Tabs))
        ' The variable is set for the whole process, so every table lookup reads this folder.
        Environment.SetEnvironmentVariable("MAILADMIN_DATA", strFolder)
    End Sub

    ''' <summary>
    ''' Removes the folder and all the tables in it.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        tmrAnswer.Dispose()
        Directory.Delete(strFolder, True)
    End Sub

    Private Shared Function Tabs(ByVal strLine As String) As String
        Return strLine.Replace("|", vbTab)
    End Function

    ''' <summary>Hands the next form that opens to Answer, from within its message loop.</summary>
    Private Sub AnswerNextForm(ByVal Answer As Action(Of Form))
        ' The count taken here lets the tick spot any later form, which is taken to be the last
        ' entry in OpenForms.
        intFormsBefore = Application.OpenForms.Count
        actAnswer = Answer
        tmrAnswer.Start()
    End Sub

    Private Sub tmrAnswer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrAnswer.Tick
        If Application.OpenForms.Count > intFormsBefore Then
            ' The timer stops before the answer runs, so a later tick cannot hand the same form
            ' over again.
            tmrAnswer.Stop()
            actAnswer(Application.OpenForms(Application.OpenForms.Count - 1))
        End If
    End Sub

    Private Shared Function Find(Of T As Control)(ByVal frm As Form, ByVal strName As String) As T
        ' The search covers nested controls and takes the first match; it throws if none is found.
        Return CType(frm.Controls.Find(strName, True)(0), T)
    End Function

    Private Shared Sub Raise(ByVal ctl As Control, ByVal strEvent As String)
        ' Calls the protected OnClick or OnDoubleClick through reflection, so the form's handlers
        ' run as they would for a user.
        GetType(Control).GetMethod("On" & strEvent, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ctl, {EventArgs.Empty})
    End Sub

    ''' <summary>Shows frmMain and clicks the post office; returns its mailbox rows, values joined by "|".</summary>
    Private Shared Function ClickPostoffice(ByVal frm As frmMain, ByVal strPostoffice As String) As String()
        Dim lstItems = Find(Of ListBox)(frm, "lstItems")

        frm.Show()
        ' Setting Nothing leaves no item selected, which is how the tests express "no post
        ' office".
        lstItems.SelectedItem = strPostoffice
        Raise(lstItems, "Click")
        ' Each row becomes one string, for example "m1|Unlimited|Enabled|Disabled|a@po1,b@po1".
        Return Find(Of ListView)(frm, "lvwItems").Items.Cast(Of ListViewItem).Select(Function(objItem) String.Join("|", objItem.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(objSub) objSub.Text))).ToArray()
    End Function

    Private Sub SetQuota(ByVal frm As frmMain, ByVal strQuota As String)
        ' The answer is armed before the click because the input form opens during it. Single
        ' throws unless that form holds exactly one text box.
        AnswerNextForm(Sub(frmInput)
                           frmInput.Controls.OfType(Of TextBox).Single().Text = strQuota
                           CType(frmInput.AcceptButton, Button).PerformClick()
                       End Sub)
        Find(Of Button)(frm, "cmdQuota").PerformClick()
    End Sub

    <Fact>
    Public Sub EntryPointRunsFrmMainListingEveryPostoffice()
        Dim strShown As String = Nothing

        AnswerNextForm(Sub(frmShown)
                           strShown = frmShown.GetType().Name & ":" & String.Join(",", Find(Of ListBox)(frmShown, "lstItems").Items.Cast(Of String))
                           frmShown.Close()
                       End Sub)
        ' The answer closes the form it was given, which lets the entry point finish.
        GetType(frmMain).Assembly.EntryPoint.Invoke(Nothing, Nothing)

        Assert.Equal("frmMain:po1,po2", strShown)
    End Sub

    <Fact>
    Public Sub ClickOnPostofficeListsItsMailboxes()
        Using frm As New frmMain
            ' With no post office selected, the list is empty. Mailbox m2 has an empty address
            ' column because both address maps point to po1/m1.
            Assert.Empty(ClickPostoffice(frm, Nothing))
            Assert.Equal({"m1|Unlimited|Enabled|Disabled|a@po1,b@po1", "m2|500|Disabled|fwd@x|"}, ClickPostoffice(frm, "po1"))
        End Using
    End Sub

    <Fact>
    Public Sub QuotaIsSetOnEveryMailboxOfTheSelectedPostofficeOnly()
        Using frm As New frmMain
            ClickPostoffice(frm, "po1")
            SetQuota(frm, "250")

            ' The first six characters keep only the name and quota, such as "m1|250". Mailbox m3
            ' in po2 must keep its quota of 100.
            Assert.Equal({"m1|250", "m2|250"}, ClickPostoffice(frm, "po1").Select(Function(strRow) strRow.Substring(0, 6)))
            Assert.Equal("m3|100", ClickPostoffice(frm, "po2").Single().Substring(0, 6))
        End Using
    End Sub

    <Theory>
    <InlineData("po1", "")>
    <InlineData("po1", "abc")>
    <InlineData(Nothing, "250")>
    Public Sub QuotaThatIsEmptyOrNotANumberOrWithNoPostofficeSelectedChangesNothing(ByVal strPostoffice As String, ByVal strQuota As String)
        ' Each case expects the mailbox file's text to be exactly the same afterwards.
        Dim strBefore As String = File.ReadAllText(Path.Combine(strFolder, "Mailbox.txt"))

        Using frm As New frmMain
            ClickPostoffice(frm, strPostoffice)
            SetQuota(frm, strQuota)
        End Using

        Assert.Equal(strBefore, File.ReadAllText(Path.Combine(strFolder, "Mailbox.txt")))
    End Sub

    <Fact>
    Public Sub DoubleClickOnSelectedMailboxShowsItsDetails()
        Dim strShown As String() = Nothing

        Using frm As New frmMain
            ClickPostoffice(frm, "po1")
            Dim lvwItems = Find(Of ListView)(frm, "lvwItems")

            AnswerNextForm(Sub(frmShown)
                               strShown = frmShown.Controls.OfType(Of Label).Select(Function(lbl) lbl.Text).OrderBy(Function(strText) strText).ToArray()
                               Find(Of Button)(frmShown, "cmdClose").PerformClick()
                           End Sub)
            Raise(lvwItems, "DoubleClick")
            ' Nothing is selected yet, so no form opens and the answer stays armed for the next
            ' double click.
            Assert.Null(strShown)

            ' Row 1 is m2.
            lvwItems.Items(1).Selected = True
            Raise(lvwItems, "DoubleClick")
        End Using

        ' Labels are sorted by text. Size 20 and status 0 give "Disabled", and redirect status 1
        ' shows fwd@x.
        Assert.Equal({"Addresses: ", "Mailbox: m2", "Postoffice: po1", "Quota: 500", "Redirection: fwd@x", "Size: 20", "Status: Disabled"}, strShown)
    End Sub

End Class

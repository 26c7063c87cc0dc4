''' <summary>
''' Each test writes its own mail store, starts the add-in on it as Outlook does and opens a form
''' through the add-in's ribbon callback, then reads what the form shows.
''' </summary>
Public Class AddInTests

    ''' <summary>
    ''' Writes each file, given as its path in the store then its lines, separated by "|", and
    ''' returns the form that the ribbon callback opens.
    ''' </summary>
    Private Shared Function OpenForm(callback As String, formName As String, ParamArray files As String()) As Form
        Dim store = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        For Each file In files
            Dim parts = file.Split("|"c)
            Dim filePath = Path.Combine(store, parts(0))
            Directory.CreateDirectory(Path.GetDirectoryName(filePath))
            System.IO.File.WriteAllLines(filePath, parts.Skip(1))
        Next
        Dim addIn As New OutlookAddInSTATS.ThisAddIn(New Microsoft.Office.Interop.Outlook.Application(store))
        CallByName(addIn, callback, CallType.Method, CType(Nothing, Microsoft.Office.Core.IRibbonControl))
        Return Application.OpenForms(formName)
    End Function

    <Fact>
    Public Sub SendersListsAddressesAndDomainsByCount()
        Dim form = OpenForm("btnSenders_Click", "frmSenders",
            "Mailbox/Inbox/1.mail|SenderEmailAddress: ann@alpha.example",
            "Mailbox/Inbox/2.mail|SenderEmailAddress: ann@alpha.example",
            "Mailbox/Inbox/Old/3.mail|SenderEmailAddress: ann@alpha.example",
            "Mailbox/Inbox/4.mail|SenderEmailAddress: bob@beta.example",
            "Mailbox/Sent Items/5.mail|SenderEmailAddress: bob@beta.example",
            "Mailbox/Inbox/6.mail|SenderEmailAddress: cid@alpha.example",
            "Mailbox/Inbox/contact.vcf|SenderEmailAddress: eve@beta.example")
        Assert.Equal("[3]" & vbTab & "ann@alpha.example" & vbCrLf & "[2]" & vbTab & "bob@beta.example" & vbCrLf & "[1]" & vbTab & "cid@alpha.example" & vbCrLf,
                     form.Controls("txtSenders").Text)
        Assert.Equal("[4]" & vbTab & "@alpha.example" & vbCrLf & "[2]" & vbTab & "@beta.example" & vbCrLf, form.Controls("txtSendersDomains").Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub ReceiversListsRecipientListsAndDomainListsByCount()
        Dim form = OpenForm("btnReceivers_Click", "frmReceivers",
            "Mailbox/Inbox/1.mail|Recipients: ann@alpha.example;bob@beta.example",
            "Mailbox/Inbox/2.mail|Recipients: ann@alpha.example;bob@beta.example",
            "Mailbox/Inbox/Old/3.mail|Recipients: ann@alpha.example;bob@beta.example",
            "Mailbox/Sent Items/4.mail|Recipients: ann@alpha.example",
            "Mailbox/Sent Items/5.mail|Recipients: ann@alpha.example",
            "Mailbox/Sent Items/6.mail|Recipients: Team;cid@gamma.example",
            "Mailbox/Inbox/meeting.ics|Recipients: ann@alpha.example")
        Assert.Equal("[3]" & vbTab & ";ann@alpha.example;bob@beta.example" & vbCrLf & "[2]" & vbTab & ";ann@alpha.example" & vbCrLf & "[1]" & vbTab & ";Team;cid@gamma.example" & vbCrLf,
                     form.Controls("txtReceivers").Text)
        Assert.Equal("[3]" & vbTab & ";@alpha.example;@beta.example" & vbCrLf & "[2]" & vbTab & ";@alpha.example" & vbCrLf & "[1]" & vbTab & ";@gamma.example" & vbCrLf,
                     form.Controls("txtReceiversDomains").Text)
        form.Close()
    End Sub

End Class

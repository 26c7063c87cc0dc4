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
        ' A random folder name under the temp folder gives each test its own store, so mails
        ' written by one test are never counted by another.
        Dim store = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        For Each file In files
            ' The first piece is the path inside the store and each later piece becomes one line
            ' of the file; a value holding "|" would be split too.
            Dim parts = file.Split("|"c)
            Dim filePath = Path.Combine(store, parts(0))
            ' Creates every missing folder on the path, such as Mailbox/Inbox/Old; Mailbox then
            ' becomes the one top-level store, since Folders lists the subfolders of the store
            ' folder.
            Directory.CreateDirectory(Path.GetDirectoryName(filePath))
            System.IO.File.WriteAllLines(filePath, parts.Skip(1))
        Next
        Dim addIn As New OutlookAddInSTATS.ThisAddIn(New Microsoft.Office.Interop.Outlook.Application(store))
        ' Nothing stands for the ribbon control because the callbacks never read it; the call goes
        ' by name as the host's button click does.
        CallByName(addIn, callback, CallType.Method, CType(Nothing, Microsoft.Office.Core.IRibbonControl))
        ' Show leaves each form in OpenForms, and forms from earlier tests can still be open, so
        ' Last picks the one just opened.
        Return Application.OpenForms.Cast(Of Form)().Last(Function(f) f.Name = formName)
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
        ' ann sends three mails across Inbox and its subfolder Old, bob two across Inbox and Sent
        ' Items, and cid one; contact.vcf is not a .mail file, so eve is never counted. Domains
        ' add up to alpha 3 + 1 = 4 and beta 2, each list ordered by count, highest first.
        Assert.Equal("[3]" & vbTab & "ann@alpha.example" & vbCrLf & "[2]" & vbTab & "bob@beta.example" & vbCrLf & "[1]" & vbTab & "cid@alpha.example" & vbCrLf,
                     form.Controls("txtSenders").Text)
        Assert.Equal("[4]" & vbTab & "@alpha.example" & vbCrLf & "[2]" & vbTab & "@beta.example" & vbCrLf, form.Controls("txtSendersDomains").Text)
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
        ' Mails are grouped by their whole recipient list, with each address written after a ";":
        ' mails 1 to 3 share one list, 4 and 5 another, and meeting.ics is skipped. In the domain
        ' line, "Team" has no "@" and drops out, leaving ";@gamma.example" for mail 6.
        Assert.Equal("[3]" & vbTab & ";ann@alpha.example;bob@beta.example" & vbCrLf & "[2]" & vbTab & ";ann@alpha.example" & vbCrLf & "[1]" & vbTab & ";Team;cid@gamma.example" & vbCrLf,
                     form.Controls("txtReceivers").Text)
        Assert.Equal("[3]" & vbTab & ";@alpha.example;@beta.example" & vbCrLf & "[2]" & vbTab & ";@alpha.example" & vbCrLf & "[1]" & vbTab & ";@gamma.example" & vbCrLf,
                     form.Controls("txtReceiversDomains").Text)
    End Sub

    ''' <summary>
    ''' Opens the statistics screen on the files, picks the period, types the dates and clicks Graphic.
    ''' </summary>
    Private Shared Function Graphic(period As Integer, startDate As String, endDate As String, ParamArray files As String()) As Form
        Dim form = OpenForm("btnStats_Click", "frmStats", files)
        ' Choosing the period fills both date boxes, as PeriodChoiceFillsTheDates shows, so the
        ' dates are typed afterwards to override them.
        CType(form.Controls("cboPeriod"), ComboBox).SelectedIndex = period
        form.Controls("txtStartDate").Text = startDate
        form.Controls("txtEndDate").Text = endDate
        CType(form.Controls("btnDisplay"), Button).PerformClick()
        Return form
    End Function

    Private Shared Function Points(form As Form, series As Integer) As String
        ' Each point becomes label=value, with at most two decimals in invariant culture, so 2/3
        ' reads 0.67.
        Return String.Join(" ", CType(form.Controls("Chart1"), Chart).Series(series).Points.Select(Function(p) p.AxisLabel & "=" & p.YValues(0).ToString("0.##", CultureInfo.InvariantCulture)))
    End Function

    <Fact>
    Public Sub StatisticsDrawsReceivedAndSentCountsWithTheirAverages()
        Dim form = Graphic(2, "2025-01-01", "2025-12-31",
            "Mailbox/Inbox/1.mail|ReceivedByName: Me|ReceivedTime: 2025-03-05 10:00:00",
            "Mailbox/Inbox/2.mail|ReceivedByName: Me|ReceivedTime: 2025-03-20 18:30:00",
            "Mailbox/Inbox/Old/3.mail|ReceivedByName: Me|ReceivedTime: 2025-05-01 08:00:00",
            "Mailbox/Inbox/4.mail|ReceivedByName: Me|ReceivedTime: 2024-12-31 23:00:00",
            "Mailbox/Sent Items/5.mail|SentOn: 2025-05-15 09:00:00",
            "Mailbox/Sent Items/6.mail|SentOn: 2025-07-02 12:00:00",
            "Mailbox/Sent Items/7.mail|SentOn: 2026-01-01 00:00:01")
        ' Month grouping over 2025: received mails give March 2 and May 1, and the one from the
        ' last day of 2024 falls outside the range. Sent mails give May 1 and July 1, while the
        ' one dated 2026 is dropped. July has only a sent mail, so the received series shows 0
        ' there.
        Assert.Equal("2025-03=2 2025-05=1 2025-07=0", Points(form, 0))
        Assert.Equal("2025-03=0 2025-05=1 2025-07=1", Points(form, 1))
        ' Series 2 is the received average (2 + 1 + 0) / 3 = 1 repeated at each label, and series
        ' 3 is the sent average (0 + 1 + 1) / 3, shown as 0.67.
        Assert.Equal("2025-03=1 2025-05=1 2025-07=1", Points(form, 2))
        Assert.Equal("2025-03=0.67 2025-05=0.67 2025-07=0.67", Points(form, 3))
    End Sub

    <Theory>
    <InlineData(0, "2024-06-01 12:00=1 2025-03-05 10:00=2 2025-03-20 09:00=1")>
    <InlineData(1, "2024-06-01=1 2025-03-05=2 2025-03-20=1")>
    <InlineData(3, "2024=1 2025=3")>
    Public Sub StatisticsGroupsByThePeriod(period As Integer, expected As String)
        ' All four mails fall inside 2024 to 2025. Period 0 puts the 10:00 and 10:45 mails under
        ' one label ending in 10:00, so it groups by hour; period 1 groups by day and period 3 by
        ' year.
        Dim form = Graphic(period, "2024-01-01", "2025-12-31",
            "Mailbox/Inbox/1.mail|ReceivedByName: Me|ReceivedTime: 2025-03-05 10:00:00",
            "Mailbox/Inbox/2.mail|ReceivedByName: Me|ReceivedTime: 2025-03-05 10:45:00",
            "Mailbox/Inbox/3.mail|ReceivedByName: Me|ReceivedTime: 2025-03-20 09:00:00",
            "Mailbox/Inbox/4.mail|ReceivedByName: Me|ReceivedTime: 2024-06-01 12:00:00")
        Assert.Equal(expected, Points(form, 0))
    End Sub

    <Fact>
    Public Sub StatisticsMarksAnEmptyStartDateAndDrawsNothing()
        ' An empty start date turns its box red, and the received series stays without points.
        Dim form = Graphic(3, "", "2025-12-31", "Mailbox/Inbox/1.mail|ReceivedByName: Me|ReceivedTime: 2025-03-05 10:00:00")
        Assert.Equal(Color.Red, form.Controls("txtStartDate").BackColor)
        Assert.Equal("", Points(form, 0))
    End Sub

    <Fact>
    Public Sub PeriodChoiceFillsTheDates()
        Dim form = OpenForm("btnStats_Click", "frmStats")
        Dim period = CType(form.Controls("cboPeriod"), ComboBox)
        Dim dates = Function() form.Controls("txtStartDate").Text & " to " & form.Controls("txtEndDate").Text
        period.SelectedIndex = 1
        ' Index 1 spans the current month from its first day to its last, index 2 the current
        ' year, and index 3 runs from twenty years back to the end of this year. Index 0 spans
        ' today from midnight to 23:59:59.
        Assert.Equal(Today.ToString("yyyy-MM") & "-01 to " & Today.ToString("yyyy-MM") & "-" & Date.DaysInMonth(Today.Year, Today.Month), dates())
        period.SelectedIndex = 2
        Assert.Equal(Today.Year & "-01-01 to " & Today.Year & "-12-31", dates())
        period.SelectedIndex = 3
        Assert.Equal(Today.Year - 20 & "-01-01 to " & Today.Year & "-12-31", dates())
        period.SelectedIndex = 0
        Assert.Equal(Today.ToString("yyyy-MM-dd") & " 00:00:00 to " & Today.ToString("yyyy-MM-dd") & " 23:59:59", dates())
    End Sub

End Class

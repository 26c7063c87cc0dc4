' Counts mail in every Outlook folder and charts it by time bucket. calcStats walks the folders
' recursively through exploreFolder. Each mail item whose time falls between the two date text
' boxes is keyed by GetDate into an hour, day, month or year bucket, and buckets for received mail
' and sent mail are kept in two lists. After the walk, both lists are sorted by date and drawn as
' four chart series: each list's counts, plus a flat line at each list's mean.
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting

Public Class frmStats

    ''' <summary>
    ''' Text log of the visited folders and bucket keys, rebuilt from empty on each calcStats run.
    ''' </summary>
    Public msg As String = ""

    ''' <summary>
    ''' BeanDict buckets whose counts come from mail that has a ReceivedByName; they exist only
    ''' while calcStats runs.
    ''' </summary>
    Dim arlDict As ArrayList
    ''' <summary>
    ''' BeanDict buckets whose counts come from mail with an empty ReceivedByName, dated by SentOn.
    ''' </summary>
    Dim arlDict2 As ArrayList


    Private Sub FrmStats_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cboPeriod.Items.Clear()
        cboPeriod.Items.Add("Hourly")
        cboPeriod.Items.Add("Daily")
        cboPeriod.Items.Add("Monthly")
        cboPeriod.Items.Add("Yearly")

        ' With index 0 set here, only the hourly branch below runs during load: today from
        ' 00:00:00 to 23:59:59.
        cboPeriod.SelectedIndex = 0

        If cboPeriod.SelectedIndex = 0 Then
            txtStartDate.Text = Today.Year & "-" & addZero(Today.Month) & "-" & addZero(Today.Day) & " " & "00:00:00"
            txtEndDate.Text = Today.Year & "-" & addZero(Today.Month) & "-" & addZero(Today.Day) & " " & "23:59:59"
        ElseIf cboPeriod.SelectedIndex = 1 Then
            txtStartDate.Text = Today.Year & "-" & addZero(Today.Month) & "-01"
            If Today.Month = 1 Or Today.Month = 3 Or Today.Month = 5 Or Today.Month = 7 Or Today.Month = 8 Or Today.Month = 10 Or Today.Month = 12 Then
                txtEndDate.Text = Today.Year & "-" & addZero(Today.Month) & "-31"
            ElseIf Today.Month = 4 Or Today.Month = 6 Or Today.Month = 9 Or Today.Month = 11 Then
                txtEndDate.Text = Today.Year & "-" & addZero(Today.Month) & "-30"
            ElseIf Today.Month = 2 And isBisextil(Today.Year) Then
                txtEndDate.Text = Today.Year & "-" & addZero(Today.Month) & "-29"
            ElseIf Today.Month = 2 And Not isBisextil(Today.Year) Then
                txtEndDate.Text = Today.Year & "-" & addZero(Today.Month) & "-28"
            End If
        ElseIf cboPeriod.SelectedIndex = 2 Then
            txtStartDate.Text = Today.Year & "-01-01"
            txtEndDate.Text = Today.Year & "-12-31"
        Else
            ' The yearly range reaches back twenty whole years before the current one.
            txtStartDate.Text = Today.Year - 20 & "-01-01"
            txtEndDate.Text = Today.Year & "-12-31"
        End If

        Chart1.ChartAreas("ChartArea1").Area3DStyle.Enable3D = False
        Chart1.ChartAreas("ChartArea1").Area3DStyle.Inclination = 12
        Chart1.ChartAreas("ChartArea1").Area3DStyle.IsRightAngleAxes = False
        Chart1.ChartAreas("ChartArea1").Area3DStyle.IsClustered = True
        Chart1.ChartAreas("ChartArea1").AxisX.LabelStyle.IsEndLabelVisible = True
    End Sub

    Private Sub calcStats()

        txtStartDate.BackColor = Color.White
        txtEndDate.BackColor = Color.White

        ' An empty bound is flagged in red and stops the run before any Outlook access.
        If txtStartDate.Text.Equals("") Then
            txtStartDate.BackColor = Color.Red
            Exit Sub
        End If

        If txtEndDate.Text.Equals("") Then
            txtEndDate.BackColor = Color.Red
            Exit Sub
        End If

        msg = ""
        arlDict = New ArrayList()
        arlDict2 = New ArrayList()

        Dim _nameSpace As Microsoft.Office.Interop.Outlook.NameSpace
        _nameSpace = ThisAddIn.OutlookApp.GetNamespace("MAPI")

        ' Get all the inbox folders 
        Dim _foldersList As Microsoft.Office.Interop.Outlook.Folders
        _foldersList = _nameSpace.Folders

        ThisAddIn.ProgressForm.pgrLoading.Value = 0
        ' Starts at the number of top-level stores; exploreFolder raises it by each folder's
        ' subfolder count, so Value reaches Maximum once every folder is visited.
        ThisAddIn.ProgressForm.pgrLoading.Maximum = _foldersList.Count
        ThisAddIn.ProgressForm.Show()
        ThisAddIn.ProgressForm.Update()

        Dim _folder As Object
        For Each _folder In _foldersList
            msg = msg & "Folder : " & _folder.Name & vbCrLf
            exploreFolder(_folder)
        Next

        _foldersList = Nothing

        ThisAddIn.ProgressForm.Hide()

        _nameSpace = Nothing

        ' Series 0 to 3 are all cleared when the chart has any series, so the chart must hold at
        ' least four.
        If Chart1.Series.Count > 0 Then
            Chart1.Series(0).Points.Clear()
            Chart1.Series(1).Points.Clear()
            Chart1.Series(2).Points.Clear()
            Chart1.Series(3).Points.Clear()
        End If

        ' Sorting goes through BeanDict.CompareTo, which orders buckets by the date of the first
        ' mail that created them. Buckets are disjoint periods, so this puts them in time order.
        arlDict.Sort()
        arlDict2.Sort()
        For Each elem In arlDict
            Chart1.Series(0).Points.AddXY(elem.getDateX, elem.getCount)
            msg = msg & " " & elem.getDateX & vbCrLf
        Next

        For Each elem In arlDict2
            Chart1.Series(1).Points.AddXY(elem.getDateX, elem.getCount)
            msg = msg & " " & elem.getDateX & vbCrLf
        Next

        ' Adds up all bucket counts. For example, counts 3, 5 and 4 give 12, so series 2 is drawn
        ' flat at 12 / 3 = 4 across the same X keys.
        Dim iNb As Integer = 0
        For Each elem In arlDict
            iNb += elem.getCount
        Next
        ' With an empty list this loop body never runs, so the division by Count is never
        ' evaluated.
        For Each elem In arlDict
            Chart1.Series(2).Points.AddXY(elem.getDateX, (iNb / arlDict.Count))
        Next

        Dim iNb2 As Integer = 0
        For Each elem In arlDict2
            iNb2 += elem.getCount
        Next
        For Each elem In arlDict2
            Chart1.Series(3).Points.AddXY(elem.getDateX, (iNb2 / arlDict2.Count))
        Next

        arlDict = Nothing
        arlDict2 = Nothing

    End Sub

    ''' <summary>
    ''' Recursive depth-first visit: advances the progress bar once for this folder, counts its
    ''' mail, then descends into each subfolder.
    ''' </summary>
    Private Sub exploreFolder(ByVal _myFolder As Microsoft.Office.Interop.Outlook.Folder)

        ThisAddIn.ProgressForm.pgrLoading.Increment(1)
        ThisAddIn.ProgressForm.Update()

        Dim _itemsInFolder As Microsoft.Office.Interop.Outlook.Items
        _itemsInFolder = _myFolder.Items

        Dim obj As Object
        For Each obj In _itemsInFolder

            ' Non-mail items such as meetings or contacts are skipped.
            If TypeOf obj Is Microsoft.Office.Interop.Outlook.MailItem Then

                ' A non-empty ReceivedByName makes the item count as received mail, dated by
                ' ReceivedTime; otherwise it is counted as sent mail, dated by SentOn.
                If Not obj.ReceivedByName.Equals("") Then

                    ' The bounds are parsed from the text boxes again for each item, so the
                    ' yyyy-MM-dd text they hold must stay parseable by CDate.
                    If (obj.ReceivedTime >= CDate(txtStartDate.Text)) And (obj.ReceivedTime <= CDate(txtEndDate.Text)) Then

                        ' A bucket for the key is made in both lists, but only the received list
                        ' is incremented below. The sent list therefore may gain zero-count
                        ' buckets that still count toward its mean.
                        If Not exists(GetDate(obj.ReceivedTime), arlDict) Then
                            ' The bucket keeps this first mail's full time for sorting; the count
                            ' starts at zero and is raised by the loop below.
                            arlDict.Add(New BeanDict(GetDate(obj.ReceivedTime), obj.ReceivedTime, 0))
                        End If

                        If Not exists(GetDate(obj.ReceivedTime), arlDict2) Then
                            arlDict2.Add(New BeanDict(GetDate(obj.ReceivedTime), obj.ReceivedTime, 0))
                        End If

                        For Each _dict As BeanDict In arlDict
                            If _dict.getDateX.Equals(GetDate(obj.ReceivedTime)) Then
                                _dict.setCount(_dict.getCount + 1)
                            End If
                        Next

                    End If


                Else

                    ' Sent branch: mirrors the received branch, but keys on SentOn and increments
                    ' only arlDict2.
                    If (obj.SentOn >= CDate(txtStartDate.Text)) And (obj.SentOn <= CDate(txtEndDate.Text)) Then

                        If Not exists(GetDate(obj.SentOn), arlDict) Then
                            arlDict.Add(New BeanDict(GetDate(obj.SentOn), obj.SentOn, 0))
                        End If

                        If Not exists(GetDate(obj.SentOn), arlDict2) Then
                            arlDict2.Add(New BeanDict(GetDate(obj.SentOn), obj.SentOn, 0))
                        End If

                        For Each _dict As BeanDict In arlDict2
                            If _dict.getDateX.Equals(GetDate(obj.SentOn)) Then
                                _dict.setCount(_dict.getCount + 1)
                            End If
                        Next

                    End If

                End If


            End If

        Next

        ' COM references are released by setting them to Nothing once they are no longer needed.
        _itemsInFolder = Nothing

        'Scan SubFolders 
        Dim _subFolders As Microsoft.Office.Interop.Outlook.Folders
        _subFolders = _myFolder.Folders

        ' The progress range grows before the subfolders are visited, so Increment never pushes
        ' Value past Maximum.
        ThisAddIn.ProgressForm.pgrLoading.Maximum = ThisAddIn.ProgressForm.pgrLoading.Maximum + _myFolder.Folders.Count

        Dim _subFolder As Object
        For Each _subFolder In _subFolders
            msg = msg & "SubFolder : " & _subFolder.Name & vbCrLf
            exploreFolder(_subFolder)
        Next

        _subFolders = Nothing
    End Sub

    ''' <summary>
    ''' Linear search by bucket key; returns True at the first match and False for an empty list.
    ''' </summary>
    Private Function exists(_sDateX As String, _arlDict As ArrayList) As Boolean

        Dim _bExists As Boolean = False

        For Each _dict As BeanDict In _arlDict
            If _sDateX.Equals(_dict.getDateX) Then
                _bExists = True
                Exit For
            End If
        Next

        Return _bExists

    End Function

    ''' <summary>
    ''' Builds the bucket key for the selected period, zero-padded so that equal periods give equal
    ''' strings. Hourly gives yyyy-MM-dd HH:00, so 9 o'clock becomes 09:00; daily gives yyyy-MM-dd;
    ''' monthly gives yyyy-MM. Any other index falls through to the bare year.
    ''' </summary>
    Private Function GetDate(dt As Date) As String

        If cboPeriod.SelectedIndex = 0 Then
            Return dt.Year & "-" & addZero(dt.Month) & "-" & addZero(dt.Day) & " " & addZero(dt.Hour) & ":00"
        ElseIf cboPeriod.SelectedIndex = 1 Then
            Return dt.Year & "-" & addZero(dt.Month) & "-" & addZero(dt.Day)
        ElseIf cboPeriod.SelectedIndex = 2 Then
            Return dt.Year & "-" & addZero(dt.Month)
        End If

        ' The Integer year converts implicitly to the String return type.
        Return dt.Year

    End Function

    Private Sub btnDisplay_Click(sender As Object, e As EventArgs) Handles btnDisplay.Click

        calcStats()

    End Sub

    ''' <summary>
    ''' Resets both bounds whenever the period changes, discarding any hand-typed range. Hourly
    ''' covers today, daily covers the current month, monthly covers the current year, and yearly
    ''' covers twenty years back through the end of this one.
    ''' </summary>
    Private Sub CboPeriod_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPeriod.SelectedIndexChanged

        If cboPeriod.SelectedIndex = 0 Then
            txtStartDate.Text = Today.Year & "-" & addZero(Today.Month) & "-" & addZero(Today.Day) & " " & "00:00:00"
            txtEndDate.Text = Today.Year & "-" & addZero(Today.Month) & "-" & addZero(Today.Day) & " " & "23:59:59"
        ElseIf cboPeriod.SelectedIndex = 1 Then
            txtStartDate.Text = Today.Year & "-" & addZero(Today.Month) & "-01"
            ' Chooses the last day of the month; February checks isBisextil to pick 29 or 28.
            If Today.Month = 1 Or Today.Month = 3 Or Today.Month = 5 Or Today.Month = 7 Or Today.Month = 8 Or Today.Month = 10 Or Today.Month = 12 Then
                txtEndDate.Text = Today.Year & "-" & addZero(Today.Month) & "-31"
            ElseIf Today.Month = 4 Or Today.Month = 6 Or Today.Month = 9 Or Today.Month = 11 Then
                txtEndDate.Text = Today.Year & "-" & addZero(Today.Month) & "-30"
            ElseIf Today.Month = 2 And isBisextil(Today.Year) Then
                txtEndDate.Text = Today.Year & "-" & addZero(Today.Month) & "-29"
            ElseIf Today.Month = 2 And Not isBisextil(Today.Year) Then
                txtEndDate.Text = Today.Year & "-" & addZero(Today.Month) & "-28"
            End If
        ElseIf cboPeriod.SelectedIndex = 2 Then
            txtStartDate.Text = Today.Year & "-01-01"
            txtEndDate.Text = Today.Year & "-12-31"
        Else
            txtStartDate.Text = Today.Year - 20 & "-01-01"
            txtEndDate.Text = Today.Year & "-12-31"
        End If

    End Sub

    ''' <summary>
    ''' Gregorian leap rule: divisible by 4 and either not by 100 or by 400. So 2000 is a leap year
    ''' and 1900 is not.
    ''' </summary>
    Private Function isBisextil(_iYear As Integer) As Boolean

        If ((_iYear Mod 4 = 0) And ((_iYear Mod 100 <> 0) Or (_iYear Mod 400 = 0))) Then
            Return True
        End If

        Return False

    End Function

    ''' <summary>
    ''' Pads values 0 to 9 to two digits, so 7 gives "07" and 12 stays "12"; the number converts
    ''' implicitly to String on return.
    ''' </summary>
    Private Function addZero(_i As Integer) As String
        If _i <= 9 Then
            Return "0" & _i
        End If
        Return _i
    End Function

    ''' <summary>
    ''' One chart bucket, holding the key shown on the X axis, the full date used for ordering, and
    ''' its running count.
    ''' </summary>
    Private Class BeanDict
        Implements System.IComparable
        Private sFullDate As Date
        Private sDateX As String
        Private iCount As Integer = 0

        Public Sub New(_sDateX As String, _sFullDate As Date, _iCount As Integer)
            sDateX = _sDateX
            sFullDate = _sFullDate
            iCount = _iCount
        End Sub
        Public Function getFullDate() As Date
            Return sFullDate
        End Function
        Public Function getDateX() As String
            Return sDateX
        End Function
        Public Function getCount() As Integer
            Return iCount
        End Function
        Public Sub setFullDate(v As Date)
            sFullDate = v
        End Sub
        Public Sub setDateX(v As String)
            sDateX = v
        End Sub
        Public Sub setCount(v As Integer)
            iCount = v
        End Sub

        Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
            ' The argument is late-bound through getFullDate, so ArrayList.Sort works only while
            ' the list holds BeanDict objects alone.
            Return getFullDate.CompareTo(obj.getFullDate)
        End Function
    End Class

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Opens the link in the system's default handler.
        System.Diagnostics.Process.Start("https://www.cylevia.example/")
    End Sub
End Class

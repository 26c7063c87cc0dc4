' Counts mail items by sender across every Outlook mail store and lists the results when the form
' loads. It walks each folder recursively and keeps two tallies, one per full sender address and
' one per domain part. Both are then sorted by descending count and shown in two text boxes. The
' two list fields are shared by calcSenders and exploreFolder, so they must be created before any
' folder is explored. A shared progress form is advanced once per folder visited while the walk
' runs.
Imports Microsoft.Office.Interop

Public Class frmSenders

    Private arlDict As ArrayList
    Private arlDict2 As ArrayList

    ''' <summary>
    ''' Holds one key string with its running count; the same type serves both the address list and
    ''' the domain list.
    ''' </summary>
    Private Class BeanDict
        Implements IComparable

        Private sX As String
        Private iCount As Integer = 0

        Sub New(ByVal _sX As String, ByVal _iCount As Integer)
            Me.sX = _sX
            Me.iCount = _iCount
        End Sub

        Function getX() As String
            Return Me.sX
        End Function

        Function getCount() As Integer
            Return Me.iCount
        End Function

        Public Sub setX(v As String)
            Me.sX = v
        End Sub

        Public Sub setCount(v As Integer)
            Me.iCount = v
        End Sub

        ''' <summary>
        ''' Compares the other item's count with this one's, reversed, so ArrayList.Sort puts the
        ''' highest counts first: counts 2 and 5 sort as 5, 2.
        ''' </summary>
        Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
            Return obj.getCount().CompareTo(getCount())
        End Function
    End Class

    Private Sub FrmSenders_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        calcSenders()
    End Sub

    Private Sub calcSenders()

        arlDict = New ArrayList()
        arlDict2 = New ArrayList()

        Dim ns As Outlook.NameSpace = ThisAddIn.OutlookApp.GetNamespace("MAPI")
        Dim myFolders As Outlook.Folders = ns.Folders

        ThisAddIn.ProgressForm.pgrLoading.Value = 0
        ' Starts at the number of top-level stores; exploreFolder raises it as it finds
        ' subfolders.
        ThisAddIn.ProgressForm.pgrLoading.Maximum = myFolders.Count
        Call ThisAddIn.ProgressForm.Show()
        Call ThisAddIn.ProgressForm.Update()

        For Each oSubfolder In myFolders
            exploreFolder(oSubfolder)
        Next
        myFolders = Nothing

        Call ThisAddIn.ProgressForm.Hide()

        ns = Nothing

        arlDict.Sort()
        arlDict2.Sort()

        Dim sSortie As String = ""
        For Each myDict As BeanDict In arlDict
            ' Each entry appears as the count in brackets, a tab, then the key, such as "[3]"
            ' followed by the address.
            sSortie &= "[" & myDict.getCount() & "]" & vbTab & myDict.getX() & vbCrLf
        Next
        txtSenders.Text = sSortie

        Dim sSortie2 As String = ""
        For Each myDict As BeanDict In arlDict2
            sSortie2 &= "[" & myDict.getCount() & "]" & vbTab & myDict.getX() & vbCrLf
        Next
        txtSendersDomains.Text = sSortie2

        arlDict = Nothing

    End Sub

    Private Sub exploreFolder(ByVal _myFolder As Outlook.Folder)
        Call ThisAddIn.ProgressForm.pgrLoading.Increment(1)
        Call ThisAddIn.ProgressForm.Update()

        Dim myFiles As Outlook.Items = _myFolder.Items
        For Each mail In myFiles
            If (TypeOf mail Is Outlook.MailItem) Then

                ' A new key starts at 0, and the loop below increments the matching entry, so an
                ' address seen once ends at 1.
                If exists(mail.SenderEmailAddress, arlDict) = False Then
                    arlDict.Add(New BeanDict(mail.SenderEmailAddress, 0))
                End If
                For Each myDict As BeanDict In arlDict
                    If myDict.getX().Equals(mail.SenderEmailAddress) Then
                        myDict.setCount(myDict.getCount() + 1)
                    End If
                Next

                If mail.SenderEmailAddress.Contains("@") Then

                    If exists(mail.SenderEmailAddress.substring(mail.SenderEmailAddress.indexOf("@"), mail.SenderEmailAddress.Length() - mail.SenderEmailAddress.indexOf("@")), arlDict2) = False Then
                        arlDict2.Add(New BeanDict(mail.SenderEmailAddress.substring(mail.SenderEmailAddress.indexOf("@"), mail.SenderEmailAddress.Length() - mail.SenderEmailAddress.indexOf("@")), 0))
                    End If
                    For Each myDict As BeanDict In arlDict2
                        If myDict.getX().Equals(mail.SenderEmailAddress.substring(mail.SenderEmailAddress.indexOf("@"), mail.SenderEmailAddress.Length() - mail.SenderEmailAddress.indexOf("@"))) Then
                            myDict.setCount(myDict.getCount() + 1)
                        End If
                    Next

                End If

            End If
        Next
        myFiles = Nothing

        Dim oSubFolders As Outlook.Folders = _myFolder.Folders
        ' Raised by the child count before recursing, so the increment each child makes stays
        ' within the maximum.
        ThisAddIn.ProgressForm.pgrLoading.Maximum += _myFolder.Folders.Count
        For Each oSubfolder In oSubFolders
            exploreFolder(oSubfolder)
        Next
        oSubFolders = Nothing
    End Sub

    ''' <summary>
    ''' Does a linear, case-sensitive scan and stops at the first entry whose key matches.
    ''' </summary>
    Private Overloads Function exists(ByVal _sX As String, ByVal _arlDict As ArrayList) As Boolean
        Dim bResultat As Boolean = False
        For Each myDict As BeanDict In _arlDict
            If _sX.Equals(myDict.getX()) Then
                bResultat = True
                Exit For
            End If
        Next
        Return bResultat
    End Function

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("https://www.cylevia.example/")
    End Sub
End Class

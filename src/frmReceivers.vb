' Tallies the mail items in every Outlook store and folder, once by their exact recipient list and
' once by their recipient domains, then shows both tallies sorted by frequency. Load calls
' calcReceivers, which resets the two shared ArrayLists and recurses through the folders with
' exploreFolder. Along the way it drives the shared progress form, then sorts both lists and
' writes them into the two text boxes.
Imports System
Imports Outlook = Microsoft.Office.Interop.Outlook

Public Class frmReceivers


    ''' <summary>
    ''' Entries keyed by the whole recipient string of a mail item. This list exists only while
    ''' calcReceivers runs.
    ''' </summary>
    Private arlDict As ArrayList
    ''' <summary>
    ''' Same as arlDict, but keyed by the string of recipient domains.
    ''' </summary>
    Private arlDict2 As ArrayList
    ''' <summary>
    ''' Pairs a key string with the number of mail items that produced it; sorting relies on its
    ''' CompareTo.
    ''' </summary>
    Private Class BeanDict
        Implements IComparable

        Private sX As String
        Private iCount As Integer = 0
        Public Sub New(ByVal _sX As String, ByVal _iCount As Integer)
            sX = _sX
            iCount = _iCount
        End Sub
        Public Function getX() As String
            Return sX
        End Function
        Public Function getCount() As Integer
            Return iCount
        End Function

        Public Sub setX(ByVal v As String)
            sX = v
        End Sub

        Public Sub setCount(ByVal v As Integer)
            iCount = v
        End Sub

        ''' <summary>
        ''' The usual order of the two counts is reversed so that ArrayList.Sort puts higher counts
        ''' first: counts 2 and 7 sort as 7, then 2. The call on obj is late bound.
        ''' </summary>
        Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
            Return obj.getCount().CompareTo(getCount())
        End Function
    End Class


    Private Sub FrmReceivers_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        calcReceivers()
    End Sub

    Private Sub calcReceivers()
        arlDict = New ArrayList()
        arlDict2 = New ArrayList()
        Dim oNS As Outlook.NameSpace
        oNS = ThisAddIn.OutlookApp.GetNamespace("MAPI")
        Dim oFolders As Outlook.Folders
        oFolders = oNS.Folders
        '----------------------
        'LOADING 
        ThisAddIn.ProgressForm.pgrLoading.Value = 0
        ' The maximum starts at the number of top-level stores. exploreFolder raises it as it
        ' finds subfolders, so it tracks the total found so far.
        ThisAddIn.ProgressForm.pgrLoading.Maximum = oFolders.Count
        ThisAddIn.ProgressForm.Show()
        ThisAddIn.ProgressForm.Update()
        '---------------------
        For Each ofolder As Outlook.Folder In oFolders
            exploreFolder(ofolder)
        Next
        ThisAddIn.ProgressForm.Hide()
        oFolders = Nothing
        oNS = Nothing

        arlDict.Sort()
        arlDict2.Sort()

        Dim sResult As String = ""
        Dim b As BeanDict
        ' Each line is the bracketed count, a tab, then the key.
        For Each b In arlDict
            sResult &= "[" & b.getCount() & "]" & vbTab & b.getX() & vbNewLine
        Next
        txtReceivers.Text = sResult


        Dim sResult2 As String = ""
        Dim b2 As BeanDict
        For Each b2 In arlDict2
            sResult2 &= "[" & b2.getCount() & "]" & vbTab & b2.getX() & vbNewLine
        Next
        txtReceiversDomains.Text = sResult2

        arlDict = Nothing
        arlDict2 = Nothing
    End Sub

    ''' <summary>
    ''' Each recipient address gets a leading semicolon, so the same recipients in a different order
    ''' give a different key.
    ''' </summary>
    Private Function getRecipients(ByVal _mi As Outlook.MailItem) As String
        Dim sResult As String = ""
        For Each r As Outlook.Recipient In _mi.Recipients
            sResult &= ";" & r.Address
        Next
        Return sResult
    End Function
    Private Function getRecipientsDomains(ByVal _mi As Outlook.MailItem) As String
        Dim sResult As String = ""
        For Each r As Outlook.Recipient In _mi.Recipients
            If Not IsNothing(r.Address) Then
                If r.Address.Contains("@") Then
                    ' Keeps the text from the first "@" to the end, "@" included. With length 10
                    ' and "@" at index 3, this is Substring(3, 7), the last 7 characters.
                    ' Recipients with no address or no "@" add nothing.
                    sResult &= ";" & r.Address.Substring(r.Address.IndexOf("@"), r.Address.Length - r.Address.IndexOf("@"))
                End If
            End If
        Next
        Return sResult
    End Function

    ''' <summary>
    ''' Works depth first. Each call adds one step to the progress bar before it counts this
    ''' folder's items.
    ''' </summary>
    Private Sub exploreFolder(ByVal _myFolder As Outlook.Folder)
        '----------------------
        'LOADING 
        ThisAddIn.ProgressForm.pgrLoading.Increment(1)
        ThisAddIn.ProgressForm.Update()
        '---------------------

        Dim oItems As Outlook.Items
        oItems = _myFolder.Items

        Dim oFolders As Outlook.Folders

        ' Only mail items are counted; other item types are skipped.
        For Each o As Object In oItems
            If TypeOf o Is Outlook.MailItem Then
                ' A new key starts at 0, so the loop below raises it to 1 like any existing key.
                ' The key is rebuilt for each comparison.
                If Not exists(getRecipients(CType(o, Outlook.MailItem)), arlDict) Then
                    arlDict.Add(New BeanDict(getRecipients(CType(o, Outlook.MailItem)), 0))
                End If
                For Each b As BeanDict In arlDict
                    If b.getX().Equals(getRecipients(CType(o, Outlook.MailItem))) Then
                        b.setCount(b.getCount() + 1)
                    End If
                Next

                If Not exists(getRecipientsDomains(CType(o, Outlook.MailItem)), arlDict2) Then
                    arlDict2.Add(New BeanDict(getRecipientsDomains(CType(o, Outlook.MailItem)), 0))
                End If
                For Each b As BeanDict In arlDict2
                    If b.getX().Equals(getRecipientsDomains(CType(o, Outlook.MailItem))) Then
                        b.setCount(b.getCount() + 1)
                    End If
                Next
            End If
        Next
        oItems = Nothing


        ' Subfolder counts are added to the maximum before recursing, so each subfolder's
        ' Increment stays within range.
        oFolders = _myFolder.Folders
        '----------------------
        'LOADING 
        ThisAddIn.ProgressForm.pgrLoading.Maximum += _myFolder.Folders.Count
        '---------------------
        For Each oSubFolder As Outlook.Folder In oFolders
            exploreFolder(oSubFolder)
        Next
        oFolders = Nothing
    End Sub

    ''' <summary>
    ''' Linear, case-sensitive search for an entry whose key equals _sX, stopping at the first
    ''' match.
    ''' </summary>
    Private Function exists(ByVal _sX As String, ByVal _arlDict As ArrayList) As Boolean
        Dim bResult As Boolean = False
        For Each b As BeanDict In _arlDict
            If _sX.Equals(b.getX()) Then
                bResult = True
                Exit For
            End If
        Next
        Return bResult
    End Function

    ''' <summary>
    ''' Opens the same fixed web address as the progress form's link.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("https://www.cylevia.net/")
    End Sub
End Class

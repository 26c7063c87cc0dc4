' Stand-in for Outlook's object model, which can't run here: a mail store is read from a folder.
' Each subfolder of the store folder is a top-level store, each folder below it an Outlook
' folder, each *.mail file a MailItem and any other file an item that is not a mail.

Namespace Microsoft.Office.Interop.Outlook

    Public Class Application
        Private ReadOnly storeFolder As String

        Public Sub New(storeFolder As String)
            Me.storeFolder = storeFolder
        End Sub

        ''' <summary>
        ''' The Type argument is ignored here, so any value gives the folder store, while Outlook's
        ''' GetNamespace supports only "MAPI".
        ''' </summary>
        Public Function GetNamespace(Type As String) As [NameSpace]
            Return New [NameSpace](storeFolder)
        End Function
    End Class

    Public Class [NameSpace]
        Public ReadOnly Property Folders As Folders

        Public Sub New(storeFolder As String)
            Folders = New Folders(storeFolder)
        End Sub
    End Class

    ''' <summary>
    ''' This list is indexed from 0, unlike Outlook's Folders collection, whose items are numbered
    ''' from 1.
    ''' </summary>
    Public Class Folders
        Inherits List(Of Folder)

        Public Sub New(path As String)
            For Each subfolder In Directory.GetDirectories(path)
                Add(New Folder(subfolder))
            Next
        End Sub
    End Class

    Public Class Folder
        Private ReadOnly path As String

        Public Sub New(path As String)
            Me.path = path
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return System.IO.Path.GetFileName(path)
            End Get
        End Property

        Public ReadOnly Property Items As Items
            Get
                Return New Items(path)
            End Get
        End Property

        Public ReadOnly Property Folders As Folders
            Get
                Return New Folders(path)
            End Get
        End Property
    End Class

    Public Class Items
        Inherits List(Of Object)

        Public Sub New(path As String)
            For Each file In Directory.GetFiles(path)
                If file.EndsWith(".mail") Then
                    Add(New MailItem(file))
                Else
                    Add(New FileInfo(file))
                End If
            Next
        End Sub
    End Class

    ''' <summary>
    ''' A mail read from lines "Property: value"; dates are written yyyy-MM-dd HH:mm:ss.
    ''' </summary>
    Public Class MailItem
        Private ReadOnly values As New Dictionary(Of String, String)

        Public ReadOnly Property SenderEmailAddress As String
        Public ReadOnly Property ReceivedByName As String
        Public ReadOnly Property ReceivedTime As Date
        Public ReadOnly Property SentOn As Date
        Public ReadOnly Property Recipients As New Recipients()

        Public Sub New(path As String)
            For Each line In File.ReadAllLines(path)
                Dim colon = line.IndexOf(":"c)
                If colon > 0 Then values(line.Substring(0, colon).Trim()) = line.Substring(colon + 1).Trim()
            Next
            SenderEmailAddress = Value("SenderEmailAddress")
            ReceivedByName = Value("ReceivedByName")
            ReceivedTime = DateValue("ReceivedTime")
            SentOn = DateValue("SentOn")
            For Each address In Value("Recipients").Split(";"c)
                If address.Trim() <> "" Then Recipients.Add(New Recipient With {.Address = address.Trim()})
            Next
        End Sub

        Private Function Value(name As String) As String
            Dim text As String = ""
            values.TryGetValue(name, text)
            Return If(text, "")
        End Function

        Private Function DateValue(name As String) As Date
            If Value(name) = "" Then Return Nothing
            Return Date.ParseExact(Value(name), "yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        End Function
    End Class

    Public Class Recipients
        Inherits List(Of Recipient)
    End Class

    Public Class Recipient
        Public Property Address As String
    End Class

End Namespace

''' <summary>
''' Plays Outlook's part of loading the add-in, and no more: it opens the stand-in Application on
''' the mail-store folder given as argument, creates ThisAddIn with it, and shows one button for
''' each button of the add-in's ribbon, whose click calls the button's onAction callback.
''' </summary>
Module OutlookHost

    Sub Main(ByVal args As String())
        Dim addIn As New OutlookAddInSTATS.ThisAddIn(New Microsoft.Office.Interop.Outlook.Application(args(0)))
        Dim window As New Form With {.Text = "Outlook", .AutoSize = True}
        Dim ribbon As New FlowLayoutPanel With {.AutoSize = True}
        For Each element In XElement.Parse(addIn.GetCustomUI("Microsoft.Outlook.Explorer")).Descendants().Where(Function(e) e.Name.LocalName = "button")
            Dim control As New RibbonControl(element.@id)
            Dim onAction As String = element.@onAction
            Dim button As New Button With {.Text = element.@label, .AutoSize = True}
            AddHandler button.Click, Sub() CallByName(addIn, onAction, CallType.Method, control)
            ribbon.Controls.Add(button)
        Next
        window.Controls.Add(ribbon)
        Application.Run(window)
    End Sub

    Private Class RibbonControl
        Implements Microsoft.Office.Core.IRibbonControl

        Public ReadOnly Property Id As String Implements Microsoft.Office.Core.IRibbonControl.Id

        Public Sub New(ByVal _id As String)
            Id = _id
        End Sub
    End Class

End Module

''' <summary>
''' The class that Outlook loads: it keeps the host's Application and the progress window for the
''' forms, and its ribbon buttons open them.
''' </summary>
Public Class ThisAddIn
    Implements Microsoft.Office.Core.IRibbonExtensibility

    ''' <summary>
    ''' Shared, so each new ThisAddIn replaces both values for every reader in the process; only the
    ''' Application given to the latest instance is kept.
    ''' </summary>
    Public Shared OutlookApp As Microsoft.Office.Interop.Outlook.Application
    Public Shared ProgressForm As frmProgress

    Public Sub New(ByVal _application As Microsoft.Office.Interop.Outlook.Application)
        OutlookApp = _application
        ProgressForm = New frmProgress()
    End Sub

    ''' <summary>
    ''' RibbonID is ignored, so every ribbon gets this same XML; the host calls each onAction value
    ''' by name with CallByName, so each one must match a public Sub here that takes one
    ''' IRibbonControl.
    ''' </summary>
    Public Function GetCustomUI(RibbonID As String) As String Implements Microsoft.Office.Core.IRibbonExtensibility.GetCustomUI
        Return <customUI xmlns="http://schemas.microsoft.com/office/2009/07/customui">
                   <ribbon>
                       <tabs>
                           <tab idMso="TabMail">
                               <group id="grpStats" label="STATS">
                                   <button id="btnStats" label="Statistics" onAction="btnStats_Click"/>
                                   <button id="btnSenders" label="Senders" onAction="btnSenders_Click"/>
                                   <button id="btnReceivers" label="Receivers" onAction="btnReceivers_Click"/>
                               </group>
                           </tab>
                       </tabs>
                   </ribbon>
               </customUI>.ToString()
    End Function

    ''' <summary>
    ''' The control argument goes unused, and each click builds a new window, so repeated clicks
    ''' leave several copies open at once.
    ''' </summary>
    Public Sub btnStats_Click(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Call New frmStats().Show()
    End Sub

    Public Sub btnSenders_Click(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Call New frmSenders().Show()
    End Sub

    Public Sub btnReceivers_Click(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Call New frmReceivers().Show()
    End Sub
End Class

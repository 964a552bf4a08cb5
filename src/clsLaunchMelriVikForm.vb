''' <summary>
''' The toolbar's launcher. Each toolbar button raises ToolBarButtonClicked with the browser window
''' handle and the tab to show, and IEModule opens the options window on that tab.
''' </summary>
Public Class clsLaunchMelriVikForm

    Public Event ToolBarButtonClicked(ByVal handle As Integer, ByVal TabIndex As Integer)

    Public Sub RaiseButtonClickEvent(ByVal handle As Integer, ByVal TabIndex As Integer)
        RaiseEvent ToolBarButtonClicked(handle, TabIndex)
    End Sub
End Class

Imports System.ComponentModel
Imports System.Configuration.Install

''' <summary>
''' The setup program's custom action: Install shows frmLocale, where the user picks the locale.
''' </summary>
<RunInstaller(True)> _
Public Class MelriVikInstaller
    Inherits Installer

    Public Overrides Sub Install(ByVal stateSaver As IDictionary)
        MyBase.Install(stateSaver)
        Dim frmUserLocale As New frmLocale
        frmUserLocale.ShowDialog()
    End Sub
End Class

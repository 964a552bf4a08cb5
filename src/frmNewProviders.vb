''' <summary>
''' Dialog that closes when OK is pressed and can open the support web page in the system's default
''' handler.
''' </summary>
Public Class frmNewProviders
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub lnkSupport_LinkClicked(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Call VisitLink()
    End Sub

    ''' <summary>
    ''' Public, so code outside this form can open the same page; Process.Start lets the system
    ''' choose the browser.
    ''' </summary>
    Public Sub VisitLink()
        Process.Start("http://www.support.example")
    End Sub

    Private Sub rtxProviders_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtxProviders.TextChanged

    End Sub
End Class

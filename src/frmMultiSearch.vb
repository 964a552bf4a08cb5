' Handles the multi-search settings form's user-interface events: it sets and toggles hover tool
' tips, opens web pages in the default browser, switches tabs and closes the form. The ttMelriVik
' tool tip component is shared by the hover handlers, and chkToolTip decides whether any of its
' tips appear at all. Page launches go through VisitLink, which ignores failures so the form keeps
' running.
Option Strict ON

Imports AddinExpress.IE
Imports Microsoft.Win32
Imports SHDocVw
Imports System.Web
Imports System.Diagnostics
Imports System.Web.Services.Protocols
Imports System.Threading.Thread
Imports System.Net.WebRequestMethods

Public Class frmMultiSearch

    '***********************----******************************
    Public intTopXProvider As Integer
    Private Sub btnProviderUP_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.ttMelriVik.SetToolTip(Me.btnProviderUP, "Move the selected search provider up the list")
    End Sub

    Private Sub btnProviderDown_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.ttMelriVik.SetToolTip(Me.btnProviderDown, "Move the selected search provider down the list")
    End Sub
    '***********************----******************************
    Sub VisitLink(ByVal Link As String)
        ' Process.Start hands the string to the shell, which opens a URL in the default browser;
        ' any exception, such as no registered handler, is caught and dropped, so a failed launch
        ' does nothing visible.
        Try
            Process.Start(Link)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnRequest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Process.Start("http://www.searchprovider.example")
    End Sub

    Private Sub lnkWebSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            VisitLink("http://www.searchprovider.example")
        Catch ex As Exception

        End Try
    End Sub


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' For a form shown with ShowDialog, Close only hides it, so the following Dispose releases
        ' its resources; calling Dispose on a form that Close already disposed does no harm.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub chkToolTip_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkToolTip.CheckedChanged
        ' Only the Checked state turns tips on; Unchecked and Indeterminate both fall to Case
        ' Else, and setting Active to False hides every tip registered on ttMelriVik, including
        ' those the hover handlers set.
        Select Case chkToolTip.CheckState
            Case CheckState.Checked
                Me.ttMelriVik.Active = True
            Case Else
                'not check will react as this - you 
                Me.ttMelriVik.Active = False
        End Select

    End Sub
    '***********************----******************************

    '***********************----*******************************
    ' 'SEARCH BUTTON TOOL TIP
    Private Sub btnMelriVikSearch_MouseHover1(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMelriVikSearch.MouseHover
    End Sub

    ' 'SEARCH TEXT BOX TOOL TIP
    Private Sub txbSearchWord_MouseHover1(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbSearchWord.MouseHover
        ' SetToolTip replaces any earlier text for this control rather than adding to it, so
        ' repeated hovers keep a single tip.
        Me.ttMelriVik.SetToolTip(Me.txbSearchWord, "You can manually amend selected text before performing a search")
    End Sub
    '***********************----******************************
    '***********************----******************************
    'LIST PROVIDER LIST BOX TOOL TIP
    Private Sub lstvProviders_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstvProviders.MouseHover
    End Sub

    Private Sub lnkSupport_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSupport.LinkClicked
        ' Goes through VisitLink so that a browser launch error is swallowed instead of reaching
        ' the user.
        VisitLink("http://www.searchprovider.example/hintsandtips.html")
    End Sub

    Private Sub rtMelriVikPlus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Process.Start("http://www.searchprovider.example/plus.aspx")
    End Sub

    'ADD/REMOVE PROVIDERS BUTTON CODE   
    Private Sub btnAddRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' SelectedIndex is zero-based, so this brings up the second tab page of tabMelriVikAdv.
        tabMelriVikAdv.SelectedIndex = 1
    End Sub
    '***********************----******************************

    '***********************----******************************
    Private Sub btnProviderDown_MouseHover2(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnProviderDown.MouseHover
        ' The last SetToolTip call for a control wins, so this text is the one shown whenever this
        ' handler runs.
        Me.ttMelriVik.SetToolTip(Me.btnProviderDown, "Move the selected Search Provider DOWN the 'Context Menu' priority list")
    End Sub

    Private Sub btnProviderUP_MouseHover2(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnProviderUP.MouseHover
        Me.ttMelriVik.SetToolTip(Me.btnProviderUP, "Move the selected Search Provider UP the 'Context Menu' priority list")
    End Sub

    Private Sub llblSite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        VisitLink("http://www.searchprovider.example")
    End Sub


    Private Sub rtxReqProvider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtxReqProvider.Click
        ' Opens the provider request page when the rich text box is clicked, again ignoring any
        ' launch failure.
        VisitLink("http://www.searchprovider.example/providerrequest.html")
    End Sub

    Private Sub imgMelriVik_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgMelriVik.Click
        VisitLink("http://www.searchprovider.example")
    End Sub

    Private Sub imgMelriVik_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgMelriVik.MouseHover
        ' MouseHover fires only after the pointer rests on the image, so the hand cursor appears
        ' after a short delay and signals that a click opens the web site.
        Me.imgMelriVik.Cursor = Cursors.Hand
    End Sub

    Private Sub imgMelriVik_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgMelriVik.MouseLeave
        ' Restores the default cursor; without this the hand cursor would stay set on the image.
        Me.imgMelriVik.Cursor = Cursors.Default
    End Sub

    Private Sub rtxAnounce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        VisitLink("http://www.searchprovider.example")
    End Sub
End Class

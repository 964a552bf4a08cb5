''' <summary>
''' Provides a COM-visible toolbar whose three buttons each pass the hosting browser window's handle
''' and a fixed command code to one shared clsLaunchMelriVikForm object, and whose picture opens a
''' link through the shell. The codes are 0 for btnMelriVik, 1 for btnMelriVikProviders and 2 for
''' btnMelriVikOptions. Each button shows a wait cursor while its click is handled. Each button
''' switches to Popup style on hover and back to Flat on leave. Because the launcher is Shared, all
''' instances of this class raise their events through the same object, which GetButtonClick exposes
''' to subscribers.
''' </summary>
<Global.System.Runtime.InteropServices.Guid("42E5200C-8E87-4C6F-B780-171DA593F5E0"), System.Runtime.InteropServices.ComVisible(True)> _
Public Class MelriVikToolBar

    Friend WithEvents objButtonClicked As clsLaunchMelriVikForm
    ''' <summary>
    ''' Shared, so every toolbar instance raises its button events through this single object.
    ''' </summary>
    Public Shared WithEvents objButtonClick As New clsLaunchMelriVikForm

    ''' <summary>
    ''' Creates the container on the first call and returns that same container on later calls.
    ''' </summary>
    Public Overrides Function GetContainer() As System.ComponentModel.IContainer
        If components Is Nothing Then
            components = New System.ComponentModel.Container
        End If
        GetContainer = components
    End Function

    Public Sub New()
        InitializeComponent()
    End Sub
    Public Sub New(ByVal mode As Integer)
        ' Passes mode straight to the base constructor before the controls are built.
        MyBase.New(mode)
        InitializeComponent()
    End Sub

    Public ReadOnly Property IEApp() As Interop.SHDocVw.WebBrowser
        Get
            ' CType throws if IEObj is not a WebBrowser, so the click handlers depend on their Try
            ' blocks here.
            Return CType(IEObj, Interop.SHDocVw.WebBrowser)
        End Get
    End Property

    Public ReadOnly Property HTMLDocument() As mshtml.HTMLDocument
        Get
            Return CType(HTMLDocumentObj, mshtml.HTMLDocument)
        End Get
    End Property

    Private Sub btnMelriVik_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMelriVik.Click
        ' Any exception, including a failed cast in IEApp, ends the click without raising the
        ' event, and Finally still restores the cursor.
        Try
            btnMelriVik.Cursor = Cursors.WaitCursor
            Dim hWnd As Integer = IEApp.HWND
            ' Code 0 marks the main button, while the providers button sends 1 and the options
            ' button sends 2.
            objButtonClick.RaiseButtonClickEvent(hWnd, 0)
        Catch ex As Exception
        Finally
            btnMelriVik.Cursor = Cursors.Default
        End Try
    End Sub

    Public Shared ReadOnly Property GetButtonClick() As clsLaunchMelriVikForm
        Get
            Return objButtonClick
        End Get
    End Property

    Private Sub btnMelriVik_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMelriVik.MouseHover
        ' Popup on hover and Flat on leave give the button a raised look only while the pointer is
        ' over it.
        btnMelriVik.FlatStyle = Windows.Forms.FlatStyle.Popup
    End Sub

    Private Sub btnMelriVik_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMelriVik.MouseLeave
        btnMelriVik.FlatStyle = Windows.Forms.FlatStyle.Flat
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        VisitLink("http://www.search-toolbar.example")
    End Sub

    Public Sub VisitLink(ByVal Link As String)
        Try
            ' Process.Start hands the string to the shell, so a URL opens in the default handler,
            ' and any exception is ignored.
            System.Diagnostics.Process.Start(Link)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PictureBox1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseHover
        PictureBox1.Cursor = Cursors.Hand
    End Sub

    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        PictureBox1.Cursor = Cursors.Default
    End Sub

    Private Sub btnMelriVikOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMelriVikOptions.Click
        Try
            btnMelriVikOptions.Cursor = Cursors.WaitCursor
            Dim hWnd As Integer = IEApp.HWND
            objButtonClick.RaiseButtonClickEvent(hWnd, 2)
        Catch ex As Exception
        Finally
            btnMelriVikOptions.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnMelriVikOptions_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMelriVikOptions.MouseHover
        btnMelriVikOptions.FlatStyle = Windows.Forms.FlatStyle.Popup
    End Sub

    Private Sub btnMelriVikOptions_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMelriVikOptions.MouseLeave
        btnMelriVikOptions.FlatStyle = Windows.Forms.FlatStyle.Flat
    End Sub

    Private Sub btnMelriVikProviders_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMelriVikProviders.Click
        Try
            btnMelriVikProviders.Cursor = Cursors.WaitCursor
            Dim hWnd As Integer = IEApp.HWND
            objButtonClick.RaiseButtonClickEvent(hWnd, 1)
        Catch ex As Exception
        Finally
            btnMelriVikProviders.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnMelriVikProviders_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMelriVikProviders.MouseHover
        btnMelriVikProviders.FlatStyle = Windows.Forms.FlatStyle.Popup
    End Sub

    Private Sub btnMelriVikProviders_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMelriVikProviders.MouseLeave
        btnMelriVikProviders.FlatStyle = Windows.Forms.FlatStyle.Flat
    End Sub
End Class

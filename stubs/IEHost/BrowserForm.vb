' The browser window of the Internet Explorer stand-in: the page tab, the add-on toolbars, the
' context menu and the tabs or windows that Navigate opens.
Imports System.Text.RegularExpressions
Imports AddinExpress.IE

Public Class BrowserForm
    Inherits Form
    Implements Interop.SHDocVw.WebBrowser

    Public ReadOnly Tabs As New TabControl With {.Dock = DockStyle.Fill}
    Public ReadOnly Page As New RichTextBox With {.Dock = DockStyle.Fill, .ReadOnly = True, .DetectUrls = False, .BackColor = Color.White}
    Public ReadOnly Document As PageDocument
    Public ReadOnly Modules As New List(Of ADXIEModule)
    Public ReadOnly Toolbars As New List(Of ADXIEToolbar)
    Private ReadOnly _closeTab As New Button With {.Text = "Close Tab", .Dock = DockStyle.Bottom}
    Private _started As Boolean

    Public Sub New(ByVal pageFile As String)
        Text = "Internet Explorer stand-in - " & IO.Path.GetFileName(pageFile)
        Size = New Size(800, 600)
        Document = New PageDocument(Page, IO.File.ReadAllText(pageFile))
        Dim pageTab As New TabPage(IO.Path.GetFileName(pageFile))
        pageTab.Controls.Add(Page)
        Tabs.TabPages.Add(pageTab)
        Controls.Add(Tabs)
        Controls.Add(_closeTab)
        AddHandler _closeTab.Click, Sub() CloseTab(Tabs.SelectedTab)
        AddHandler Page.MouseMove, Sub(s, e) MouseOverPage(e.Location)
        AddHandler Page.MouseUp, Sub(s, e) If e.Button = MouseButtons.Right Then ShowContextMenu(e.Location).Show(Page, e.Location)
    End Sub

    ''' <summary>As IE starts: creates each registered module, connects it and shows its toolbars.</summary>
    Public Sub Start(Optional ByVal ieVersion As Integer = 8)
        If _started Then Return
        _started = True
        For Each moduleType As Type In ADXIEModule.RegisteredModuleTypes()
            Dim addOn As ADXIEModule = CType(Activator.CreateInstance(moduleType), ADXIEModule)
            addOn.IEObj = Me
            addOn.HTMLDocumentObj = Document
            addOn.IEVersion = ieVersion
            Modules.Add(addOn)
            addOn.RaiseOnConnect(Threading.Thread.CurrentThread.ManagedThreadId)
            For Each item As ADXIEToolBarItem In addOn.ToolBars
                Dim bar As ADXIEToolbar = CType(Activator.CreateInstance(moduleType.Assembly.GetType(item.ToolBarType, True)), ADXIEToolbar)
                bar.IEObj = Me
                bar.HTMLDocumentObj = Document
                bar.Dock = DockStyle.Top
                Toolbars.Add(bar)
                Controls.Add(bar)
            Next
        Next
    End Sub

    Private Function DocEvents(ByVal addOn As ADXIEModule) As IEnumerable(Of ADXIEHTMLDocEvents)
        If addOn.GetContainer() Is Nothing Then Return New ADXIEHTMLDocEvents() {}
        Return addOn.GetContainer().Components.OfType(Of ADXIEHTMLDocEvents)()
    End Function

    Public Sub MouseOverPage(ByVal point As Point)
        Dim eventObject As New PageEventObj(point.X, point.Y)
        For Each addOn As ADXIEModule In Modules
            For Each events As ADXIEHTMLDocEvents In DocEvents(addOn)
                events.RaiseOnMouseMove(eventObject)
                events.RaiseOnMouseOver(eventObject)
            Next
        Next
    End Sub

    ''' <summary>Raises OnCreateContextMenu, then builds the menu from each module's visible items.</summary>
    Public Function ShowContextMenu(ByVal point As Point) As ContextMenuStrip
        MouseOverPage(point)
        Dim menu As New ContextMenuStrip
        For Each addOn As ADXIEModule In Modules
            addOn.RaiseOnCreateContextMenu()
            For Each item As ADXIEContextMenuItem In addOn.ContextMenu
                If Not item.Visible Then Continue For
                Dim command As ADXIEContextMenuCommandItem = TryCast(item, ADXIEContextMenuCommandItem)
                If command Is Nothing Then
                    menu.Items.Add(New ToolStripSeparator)
                    Continue For
                End If
                Dim menuItem As New ToolStripMenuItem(command.Caption) With {.Enabled = command.Enabled}
                If command.ImageList IsNot Nothing AndAlso command.Image >= 0 AndAlso command.Image < command.ImageList.Images.Count Then
                    menuItem.Image = command.ImageList.Images(command.Image)
                End If
                AddHandler menuItem.Click, Sub() command.RaiseOnClick(Nothing)
                menu.Items.Add(menuItem)
            Next
        Next
        Return menu
    End Function

    Public Sub CloseTab(ByVal tab As TabPage)
        If tab Is Nothing OrElse Tabs.TabPages.IndexOf(tab) = 0 Then Return
        Tabs.TabPages.Remove(tab)
        For Each addOn As ADXIEModule In Modules
            addOn.RaiseOnTabClosed()
        Next
    End Sub

    Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
        For Each addOn As ADXIEModule In Modules
            addOn.RaiseOnDisconnect()
        Next
        MyBase.OnFormClosed(e)
    End Sub

    Public ReadOnly Property HWND As Integer Implements Interop.SHDocVw.WebBrowser.HWND
        Get
            Return Handle.ToInt32()
        End Get
    End Property

    Public ReadOnly Property Busy As Boolean Implements Interop.SHDocVw.WebBrowser.Busy
        Get
            ' This is always False here. IE reports True while a navigation or download is under
            ' way, so code that polls it sees an idle browser at once.
            Return False
        End Get
    End Property

    ''' <summary>Flag 2048 opens a new tab, flag 1 a new window; either shows the URL (nothing is fetched).</summary>
    Public Sub Navigate(ByVal URL As String, ByVal Flags As Object) Implements Interop.SHDocVw.WebBrowser.Navigate
        Dim shown As New TextBox With {.Text = URL, .Dock = DockStyle.Top, .ReadOnly = True}
        ' Any flag other than 1, including 0, opens a new tab here. In IE, flag 0 navigates the
        ' current tab, and only 2048 asks for a new one.
        If CInt(Flags) = 1 Then
            Dim window As New Form With {.Text = URL, .Size = New Size(600, 200)}
            window.Controls.Add(shown)
            window.Show()
        Else
            Dim tab As New TabPage(URL)
            tab.Controls.Add(shown)
            Tabs.TabPages.Add(tab)
            Tabs.SelectedTab = tab
        End If
    End Sub
End Class

''' <summary>The page as the add-on sees it through mshtml: its text, its links and the selection.</summary>
Public Class PageDocument
    Implements mshtml.HTMLDocument

    Private ReadOnly _view As RichTextBox
    Private ReadOnly _links As New List(Of PageElement)

    Public Sub New(ByVal view As RichTextBox, ByVal html As String)
        _view = view
        Dim text As New Text.StringBuilder
        ' Text between tags is kept as written. Whitespace is therefore not collapsed, and the
        ' contents of script or style elements appear as page text, where IE would not show them.
        ' A link's inner markup, such as <b>, stays in its text undecoded, whereas IE's innerText
        ' strips it.
        For Each part As Match In Regex.Matches(html, "<a\s[^>]*>(.*?)</a>|<[^>]+>|[^<]+", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If part.Groups(1).Success Then
                _links.Add(New PageElement("A", part.Groups(1).Value, text.Length))
                text.Append(part.Groups(1).Value)
            ElseIf Not part.Value.StartsWith("<") Then
                text.Append(Net.WebUtility.HtmlDecode(part.Value))
            End If
        Next
        view.Text = text.ToString()
        For Each link As PageElement In _links
            view.Select(link.Start, link.innerText.Length)
            view.SelectionColor = Color.Blue
            view.SelectionFont = New Font(view.Font, FontStyle.Underline)
        Next
        view.Select(0, 0)
    End Sub

    Public ReadOnly Property selection As PageSelection
        Get
            Return New PageSelection(_view.SelectedText)
        End Get
    End Property

    ''' <summary>The link at a point of the page, else the body.</summary>
    Public Function elementFromPoint(ByVal x As Integer, ByVal y As Integer) As PageElement
        ' RichTextBox gives the nearest character even for a point in blank space. A point past
        ' the end of a link's line can therefore count as that link, where IE would return the
        ' body.
        Dim index As Integer = _view.GetCharIndexFromPosition(New Point(x, y))
        For Each link As PageElement In _links
            If link.Start <= index AndAlso index < link.Start + link.innerText.Length Then Return link
        Next
        Return New PageElement("BODY", _view.Text, 0)
    End Function
End Class

Public Class PageElement
    Public ReadOnly Property tagName As String
    Public ReadOnly Property innerText As String
    Friend ReadOnly Start As Integer

    Public Sub New(ByVal tagName As String, ByVal innerText As String, ByVal start As Integer)
        Me.tagName = tagName
        Me.innerText = innerText
        Me.Start = start
    End Sub
End Class

Public Class PageSelection
    Private ReadOnly _text As String

    Public Sub New(ByVal text As String)
        _text = text
    End Sub

    ''' <summary>As in IE when the selection is of type None (a right-click over a link), there is no range.</summary>
    Public Function createRange() As PageRange
        If _text = "" Then Throw New InvalidOperationException("The selection is empty.")
        Return New PageRange With {.text = _text}
    End Function
End Class

Public Class PageRange
    Public Property text As String
End Class

Public Class PageEventObj
    Implements mshtml.IHTMLEventObj

    Private ReadOnly _x, _y As Integer

    Public Sub New(ByVal x As Integer, ByVal y As Integer)
        _x = x
        _y = y
    End Sub

    Public ReadOnly Property clientX As Integer Implements mshtml.IHTMLEventObj.clientX
        Get
            Return _x
        End Get
    End Property

    Public ReadOnly Property clientY As Integer Implements mshtml.IHTMLEventObj.clientY
        Get
            Return _y
        End Get
    End Property
End Class

' Stand-in for Add-in Express for Internet Explorer: only the members that MelriVik calls, plus a
' public call for each event that a host raises. It is not the real library; see README.
Imports Microsoft.Win32

Namespace AddinExpress.IE

    Public Enum ADXIEHTMLSupportedEvents As Long
        None = 0
    End Enum

    Public Class ADXIEModule
        Inherits Component

        ' Where registered modules are recorded, in the registry that Mono keeps.
        Private Const RegistryKey As String = "Software\AddinExpress.IE stand-in\Modules"

        Public Event OnConnect(ByVal sender As Object, ByVal threadId As Integer)
        Public Event OnCreateContextMenu(ByVal sender As Object, ByVal e As EventArgs)
        Public Event OnDisconnect(ByVal sender As Object, ByVal e As EventArgs)
        Public Event OnTabClosed(ByVal sender As Object, ByVal e As EventArgs)

        Public Property IEObj As Object
        Public Property HTMLDocumentObj As Object
        Public Property IEVersion As Integer = 8
        Public Property ModuleName As String
        Public ReadOnly Property ContextMenu As New ADXIEContextMenuCommandCollection
        Public ReadOnly Property ToolBars As New List(Of ADXIEToolBarItem)

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
        End Sub

        Public Overridable Function GetContainer() As IContainer
            Return Nothing
        End Function

        Public Shared Sub RegisterIEModuleInternal(ByVal t As Type)
            Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(RegistryKey)
                key.SetValue(t.FullName, t.Assembly.Location)
            End Using
        End Sub

        Public Shared Sub UnregisterIEModuleInternal(ByVal t As Type)
            Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(RegistryKey)
                key.DeleteValue(t.FullName, False)
            End Using
        End Sub

        ''' <summary>The module types recorded by RegisterIEModuleInternal, for the browser to create.</summary>
        Public Shared Function RegisteredModuleTypes() As List(Of Type)
            Dim types As New List(Of Type)
            Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(RegistryKey)
                For Each name As String In key.GetValueNames()
                    Dim path As String = CStr(key.GetValue(name))
                    If Not IO.File.Exists(path) Then Continue For
                    ' The module's own references are found beside it, as the browser loads it from there.
                    Dim folder As String = IO.Path.GetDirectoryName(path)
                    AddHandler AppDomain.CurrentDomain.AssemblyResolve,
                        Function(sender, e)
                            Dim file As String = IO.Path.Combine(folder, New Reflection.AssemblyName(e.Name).Name & ".dll")
                            Return If(IO.File.Exists(file), Reflection.Assembly.LoadFrom(file), Nothing)
                        End Function
                    types.Add(Reflection.Assembly.LoadFrom(path).GetType(name, True))
                Next
            End Using
            Return types
        End Function

        Public Sub RaiseOnConnect(ByVal threadId As Integer)
            RaiseEvent OnConnect(Me, threadId)
        End Sub

        Public Sub RaiseOnCreateContextMenu()
            RaiseEvent OnCreateContextMenu(Me, EventArgs.Empty)
        End Sub

        Public Sub RaiseOnDisconnect()
            RaiseEvent OnDisconnect(Me, EventArgs.Empty)
        End Sub

        Public Sub RaiseOnTabClosed()
            RaiseEvent OnTabClosed(Me, EventArgs.Empty)
        End Sub

        Public Class ADXIEContextMenuCommandDispatcher
        End Class

        Public Class ADXIECommandDispatcher
        End Class
    End Class

    Public Class ADXIEToolbar
        Inherits UserControl

        Public Property IEObj As Object
        Public Property HTMLDocumentObj As Object

        Public Sub New()
        End Sub

        Public Sub New(ByVal mode As Integer)
        End Sub

        Public Overridable Function GetContainer() As IContainer
            Return Nothing
        End Function
    End Class

    Public Class ADXIEToolBarItem
        Inherits Component

        Public Property LoadAtStartup As Boolean
        Public Property MenuText As String
        Public Property ToolBarType As String

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
    End Class

    Public Class ADXIEContextMenuItem
        Inherits Component

        Public Property Visible As Boolean = True
    End Class

    Public Class ADXIEContextMenuSeparatorItem
        Inherits ADXIEContextMenuItem

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
    End Class

    Public Class ADXIEContextMenuCommandItem
        Inherits ADXIEContextMenuItem

        Public Event OnClick(ByVal sender As Object, ByVal eventObject As Object)

        Public Property Description As String
        Public Property Caption As String
        Public Property ImageList As ImageList
        Public Property Image As Integer = -1
        Public Property Enabled As Boolean = True

        Public Sub RaiseOnClick(ByVal eventObject As Object)
            RaiseEvent OnClick(Me, eventObject)
        End Sub
    End Class

    Public Class ADXIEContextMenuCommandCollection
        Inherits ObjectModel.Collection(Of ADXIEContextMenuItem)
    End Class

    Public Class ADXIEHTMLDocEvents
        Inherits Component

        Public Event OnMouseMove(ByVal sender As Object, ByVal eventObject As Object)
        Public Event OnMouseOver(ByVal sender As Object, ByVal eventObject As Object)

        Public Property SupportedEvents As ADXIEHTMLSupportedEvents

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub RaiseOnMouseMove(ByVal eventObject As Object)
            RaiseEvent OnMouseMove(Me, eventObject)
        End Sub

        Public Sub RaiseOnMouseOver(ByVal eventObject As Object)
            RaiseEvent OnMouseOver(Me, eventObject)
        End Sub
    End Class

End Namespace

Namespace Interop.SHDocVw
    Public Interface WebBrowser
        ReadOnly Property HWND As Integer
        ReadOnly Property Busy As Boolean
        ''' <summary>
        ''' Here Navigate takes only the URL and the flags. SHDocVw's WebBrowser.Navigate also takes
        ''' the target frame, post data and headers as optional by-reference arguments.
        ''' </summary>
        Sub Navigate(ByVal URL As String, ByVal Flags As Object)
    End Interface
End Namespace

Namespace mshtml
    ''' <summary>
    ''' The interface is empty here, whereas mshtml's HTMLDocument carries the whole document object
    ''' model, including selection and elementFromPoint.
    ''' </summary>
    Public Interface HTMLDocument
    End Interface

    ''' <summary>
    ''' Only clientX and clientY are declared here. mshtml's IHTMLEventObj also has srcElement,
    ''' type, button, keyCode and more.
    ''' </summary>
    Public Interface IHTMLEventObj
        ReadOnly Property clientX As Integer
        ReadOnly Property clientY As Integer
    End Interface
End Namespace

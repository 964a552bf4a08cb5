Imports mshtml
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Drawing
Imports System.Windows.Forms
Imports AddinExpress.IE

''' <summary>
''' The fixed Guid gives the COM class the same CLSID on every build, and ComVisible lets Internet
''' Explorer create it through COM.
''' </summary>
<Guid("C55D0AE7-038E-4F27-AD20-EE6409070B0C"), _
 ComVisible(True)> _
Public Class IEModule
    Inherits AddinExpress.IE.ADXIEModule

#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' Set in OnConnect from MelriVikToolBar.GetButtonClick; its ToolBarButtonClicked event opens
    ''' the search form at the tab index the toolbar passes.
    ''' </summary>
    Public WithEvents objButtonClick As clsLaunchMelriVikForm
    ''' <summary>
    ''' Pointed at the form's grid in ManageProviders, so that the WithEvents handlers below fire
    ''' for whichever form instance is current.
    ''' </summary>
    Friend WithEvents objDataGrid As DataGridView
    ''' <summary>
    ''' Text fetched from the service during the daily update, and copied into the form's
    ''' rtxReqProvider on Load when it is not empty.
    ''' </summary>
    Friend strFormAlert As String
    ''' <summary>
    ''' Filled from UserLocale during the update and passed to every service call there; GetLocale
    ''' and the context-menu handler declare locals of the same name, which leave this field
    ''' untouched.
    ''' </summary>
    Friend intLocale As Integer
    Friend strGridColSort As String
    ''' <summary>
    ''' The menu collection taken from the sender on each OnCreateContextMenu; item 0 is the
    ''' separator that InitializeComponent adds, and the rebuild code never removes it.
    ''' </summary>
    Friend objContextMenu As ADXIEContextMenuCommandCollection
    ''' <summary>
    ''' A single instance that is added to the menu again on each rebuild; its OnClick opens the
    ''' search form on tab 0.
    ''' </summary>
    Friend WithEvents objMenuItemAdv As New AddinExpress.IE.ADXIEContextMenuCommandItem
    ''' <summary>
    ''' The one connection shared by the database methods, so two of them must not hold it open at
    ''' once: each calls OpenConnection, does its work and calls CloseConnection.
    ''' </summary>
    Friend WithEvents cnProviders As New OleDbConnection
    ''' <summary>
    ''' cmProviders, drProviders and strSQL are overwritten by each method that queries, so their
    ''' values do not survive from one call to the next.
    ''' </summary>
    Friend cmProviders As OleDbCommand
    Friend drProviders As OleDbDataReader
    Friend strSQL As String
    ''' <summary>
    ''' Web service proxy, used only by CheckWSForProviderUpdates.
    ''' </summary>
    Friend objWS As New MelriVik.Service_RenmeTor.SearchProviderInfo
    ''' <summary>
    ''' While False, CellValueChanged on the grid writes nothing; ManageProviders clears it while it
    ''' loads the ticks from the database so that loading does not write them back.
    ''' </summary>
    Friend bSelectProvider As Boolean = True
    Friend bEventDisabled As Boolean = True
    Friend bEventCheckDisabled As Boolean
    ''' <summary>
    ''' A new form is assigned on each LaunchSearchForm; the field is Nothing until the first
    ''' launch, and several handlers rely on the exception that then raises.
    ''' </summary>
    Friend WithEvents frmMSearch As frmMultiSearch
    ''' <summary>
    ''' Modal dialog listing the web sites of providers inserted during an update.
    ''' </summary>
    Friend WithEvents frmProviders As frmNewProviders
    ''' <summary>
    ''' Starts as the roaming ApplicationData folder; OnConnect swaps Roaming for LocalLow, so the
    ''' database and XML paths are only right once OnConnect has run. For example
    ''' ...\AppData\Roaming becomes ...\AppData\LocalLow.
    ''' </summary>
    Friend strCommonAppData As String = _
    Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
    ''' <summary>
    ''' Holds provider images keyed by their file names; menu items find their icon with IndexOfKey
    ''' on that name.
    ''' </summary>
    Friend WithEvents imgRetrieveIT As System.Windows.Forms.ImageList
    ''' <summary>
    ''' intClientX and intClientY hold the last pointer position in window client coordinates, as
    ''' reported by the mouse events; GetMouseOverLink uses them when the menu opens.
    ''' </summary>
    Friend intClientX As Integer
    Friend intClientY As Integer
    ''' <summary>
    ''' The search text shared between handlers: set from the page selection when the menu opens, or
    ''' from the form's text box before a multi-search, read by SearchSelectedSite, and cleared when
    ''' the form or tab closes.
    ''' </summary>
    Friend strHighlightedText As String
    ''' <summary>
    ''' At most 25 characters of the search text, plus "..." when cut, used in menu captions.
    ''' </summary>
    Friend strDisplayText As String = ""
    ''' <summary>
    ''' Text of the link under the pointer, used as the search text when reading the page selection
    ''' fails.
    ''' </summary>
    Friend strLinkText As String
    ''' <summary>
    ''' Source of the page mouse events that keep the pointer position current.
    ''' </summary>
    Friend WithEvents AdxiehtmlDocEvents1 As AddinExpress.IE.ADXIEHTMLDocEvents
    Friend WithEvents AdxieContextMenuSeparatorItem1 As AddinExpress.IE.ADXIEContextMenuSeparatorItem
    Friend WithEvents AdxieToolBarItem1 As AddinExpress.IE.ADXIEToolBarItem
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private components As System.ComponentModel.IContainer
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
        imgRetrieveIT = New System.Windows.Forms.ImageList(components)
        AdxiehtmlDocEvents1 = New AddinExpress.IE.ADXIEHTMLDocEvents(components)
        AdxieContextMenuSeparatorItem1 = New AddinExpress.IE.ADXIEContextMenuSeparatorItem(components)
        AdxieToolBarItem1 = New AddinExpress.IE.ADXIEToolBarItem(components)
        '
        'imgRetrieveIT
        '
        imgRetrieveIT.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        imgRetrieveIT.ImageSize = New System.Drawing.Size(16, 16)
        imgRetrieveIT.TransparentColor = System.Drawing.Color.Transparent
        '
        'AdxiehtmlDocEvents1
        '
        AdxiehtmlDocEvents1.SupportedEvents = CType(2199023255551, AddinExpress.IE.ADXIEHTMLSupportedEvents)
        '
        'AdxieToolBarItem1
        '
        AdxieToolBarItem1.LoadAtStartup = True
        AdxieToolBarItem1.MenuText = "MelriVik Search"
        AdxieToolBarItem1.ToolBarType = "MelriVik.MelriVikToolBar"
        '
        'IEModule
        '
        ContextMenu.Add(AdxieContextMenuSeparatorItem1)
        ModuleName = "MelriVik"
        ToolBars.Add(AdxieToolBarItem1)

    End Sub
    ''' <summary>
    ''' Creates the container on first request, so the framework receives a container even when it
    ''' asks before InitializeComponent has run.
    ''' </summary>
    Public Overrides Function GetContainer() As System.ComponentModel.IContainer
        If components Is Nothing Then
            components = New System.ComponentModel.Container
        End If
        Return components
    End Function
    ''' <summary>
    ''' Called by COM registration of the assembly; the Add-in Express base class does the
    ''' registration work for the given type.
    ''' </summary>
    <System.Runtime.InteropServices.ComRegisterFunction()> _
    Public Shared Sub RegisterIEModule(ByVal t As Type)
        ADXIEModule.RegisterIEModuleInternal(t)
    End Sub
    ''' <summary>
    ''' Mirror of RegisterIEModule, called when the assembly is unregistered.
    ''' </summary>
    <System.Runtime.InteropServices.ComUnregisterFunction()> _
    Public Shared Sub UnregisterIEModule(ByVal t As Type)
        ADXIEModule.UnregisterIEModuleInternal(t)
    End Sub
#End Region
    ''' <summary>
    ''' InitializeComponent must run before any handler fires, because it creates the image list,
    ''' the document event source, the separator and the toolbar item that the handlers use.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call except Add-in registration
    End Sub
    ''' <summary>
    ''' The module is added to the supplied container before its components are created, so the
    ''' container owns it as well.
    ''' </summary>
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyBase.New(container)

        'This call is required by the Windows Form Designer.
        container.Add(Me)
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call except Add-in registration
    End Sub
    ''' <summary>
    ''' The browser object; SearchSelectedSite navigates with it and polls its Busy flag.
    ''' </summary>
    Public ReadOnly Property IEApp() As Interop.SHDocVw.WebBrowser
        Get
            Return MyBase.IEObj
        End Get
    End Property

    ''' <summary>
    ''' The current page's document; GetHighlightedText and GetMouseOverLink call it late-bound.
    ''' </summary>
    Public ReadOnly Property HTMLDocument() As mshtml.HTMLDocument
        Get
            Return MyBase.HTMLDocumentObj
        End Get
    End Property
    ''' <summary>
    ''' The order matters: the path fix comes first because the database and XML paths use
    ''' strCommonAppData, and the update runs before the images load so that images saved by the
    ''' update are included. If hooking the toolbar fails, the error is swallowed and toolbar clicks
    ''' go unhandled.
    ''' </summary>
    Private Sub IEModule_OnConnect(ByVal sender As Object, ByVal threadId As Integer) Handles MyBase.OnConnect
        If InStr(strCommonAppData, "Roaming", CompareMethod.Text) > 0 Then
            strCommonAppData = Replace(strCommonAppData, "Roaming", "LocalLow", , , CompareMethod.Text)
        End If
        CheckWSForProviderUpdates()
        AddImagesToImageBox(imgRetrieveIT)
        Try
            objButtonClick = MelriVikToolBar.GetButtonClick
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the connection string from strCommonAppData on each call. Any failure is swallowed,
    ''' including the exception ADO.NET raises when the string is set on a connection that is
    ''' already open, so callers that care test State afterwards.
    ''' </summary>
    Private Sub OpenConnection()

        Try
            With cnProviders
                .ConnectionString _
                = "Provider=Microsoft.Jet.OLEDB.4.0;" _
                & "Data Source=" _
                & strCommonAppData _
                & "\DALTETEC Development Ltd\MelriVik\MelriVik.mdb" _
                & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
                .Open()
            End With
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Closing a connection that is already closed does nothing, so callers may call this freely,
    ''' even when the open failed.
    ''' </summary>
    Private Sub CloseConnection()

        Try
            cnProviders.Close()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Returns UserLocale from the options table; the last row read wins, and it returns 0 when
    ''' there are no rows or any step fails. It opens and closes the shared connection itself, so
    ''' callers invoke it before their own OpenConnection.
    ''' </summary>
    Private Function GetLocale() As Integer

        ' This local shadows the field of the same name, so the module's intLocale is not changed
        ' here.
        Dim intLocale As Integer = 0

        Try
            strSQL = "SELECT UserLocale FROM tblMelriVikOptions"
            cmProviders = New OleDbCommand
            With cmProviders
                .CommandText = strSQL
                OpenConnection()
                .Connection = cnProviders
                Dim drLocale As OleDbDataReader
                drLocale = .ExecuteReader
                .Dispose()
                If drLocale.HasRows = True Then
                    Do While drLocale.Read
                        intLocale = drLocale.GetInt32(0)
                    Loop
                    drLocale.Close()
                End If
                CloseConnection()
            End With
        Catch ex As Exception
        End Try

        Return intLocale

    End Function
    ''' <summary>
    ''' Runs once per connect. It reads the last update date and the locale; when the date is from
    ''' an earlier day it fetches the alert text, writes the provider XML, stamps today's date, then
    ''' merges each service row into tblSearchProviders by name, updating existing rows or appending
    ''' new, unselected ones. Afterwards it may list the new sites in a dialog. Any failure outside
    ''' the merge shows the same message box, including a database that cannot be opened.
    ''' </summary>
    Private Sub CheckWSForProviderUpdates()

        Dim dtmDate As Date
        Dim strPrevProviders As String = ""
        Dim intCatID As Integer = 0
        Dim dsProviders As DataSet
        Dim ProviderImage As Byte() = Nothing

        Try
            strSQL = "SELECT ProviderListLastUpdated, UserLocale FROM tblMelriVikOptions"
            cmProviders = New OleDbCommand
            With cmProviders
                .CommandText = strSQL
                OpenConnection()
                .Connection = cnProviders
                drProviders = .ExecuteReader
                .Dispose()
                If drProviders.HasRows = True Then
                    Do While drProviders.Read
                        If IsDBNull(drProviders.GetValue(0)) = False Then
                            dtmDate = _
                            drProviders.GetDateTime(0)
                        Else
                            ' A missing date counts as yesterday, so DateDiff gives 1 and the
                            ' first run always updates.
                            dtmDate = DateAdd(DateInterval.Day, -1, Now)
                        End If
                        ' The field, not a local, is set, so the service calls below and later
                        ' readers see this locale.
                        intLocale = drProviders.GetInt32(1)
                        ' DateDiff in days counts calendar-day boundaries crossed, not 24-hour
                        ' spans: a stamp from yesterday at 23:59 against now at 00:01 gives 1 and
                        ' updates, while any time earlier today gives 0 and skips.
                        If DateDiff(DateInterval.Day, dtmDate, Now) > 0 Then
                            strFormAlert = objWS.GetMelriVikAddBottom("YOUR_SERVICE_KEY", intLocale).ToString
                            Dim SearchProviderInfo As DataSet
                            ' ManageProviders reads this file back and binds the table named
                            ' MelriVikProviders, so the dataset must contain a table of that name.
                            ' The schema is written along with it.
                            SearchProviderInfo = objWS.GetSelectProviderDatset(intLocale, "YOUR_SERVICE_KEY")
                            Dim fileName As String = strCommonAppData & _
                            "\DALTETEC Development Ltd\MelriVik\MelriVikProviderXML.xml"
                            ' The old file is deleted first, so the file on disk holds only this
                            ' run's providers.
                            If System.IO.File.Exists(fileName) = True Then
                                System.IO.File.Delete(fileName)
                            End If
                            SearchProviderInfo.WriteXml(fileName, XmlWriteMode.WriteSchema)
                            SearchProviderInfo.Dispose()
                            ' The date is formatted with the invariant culture so the month
                            ' abbreviation is English whatever the user's culture, which Jet's
                            ' #...# literal accepts. There is no WHERE clause, so every options
                            ' row gets the stamp. The time of day is dropped, which the day-based
                            ' DateDiff above ignores.
                            strSQL = "UPDATE tblMelriVikOptions" _
                            & " SET ProviderListLastUpdated=#" _
                            & Now.ToString("dd MMM yyyy", Globalization.CultureInfo.InvariantCulture) _
                            & "#"
                            cmProviders = New OleDbCommand
                            With cmProviders
                                .CommandText = strSQL
                                ' Runs on the connection the outer select opened, which stays open
                                ' until CloseConnection near the end of the method.
                                .Connection = cnProviders
                                .ExecuteNonQuery()
                                .Dispose()
                            End With
                            Try
                                dsProviders = objWS.GetProviderDatset(intLocale, "YOUR_SERVICE_KEY")
                                ' Each service row is matched to a stored provider by ProviderName
                                ' alone, so a renamed provider is treated as new.
                                For lngRow = 0 To dsProviders.Tables(0).Rows.Count - 1
                                    With dsProviders.Tables(0)
                                        Dim strProviderName As String = .Rows(lngRow)("ProviderName").ToString
                                        Dim strProviderURL As String = .Rows(lngRow)("ProviderURL").ToString
                                        Dim strProviderWebSite As String = .Rows(lngRow)("ProviderWebSite").ToString
                                        ' These assignments convert from Object implicitly; a
                                        ' DBNull in an integer or image column throws, which the
                                        ' catch below reports and which ends the merge of the
                                        ' remaining rows.
                                        Dim intProviderLocale As Integer = .Rows(lngRow)("ProviderLocale")
                                        Dim intProviderIconID As Integer = .Rows(lngRow)("ProviderIconID")
                                        Dim strMyID As String = .Rows(lngRow)("MyID").ToString
                                        ProviderImage = .Rows(lngRow)("ProviderImage")
                                        Dim ProviderImageName As String = .Rows(lngRow)("ProviderImageName").ToString
                                        intCatID = .Rows(lngRow)("ProviderCategory")
                                        cmProviders = New OleDbCommand
                                        With cmProviders
                                            ' Jet's OLE DB provider binds ? placeholders by
                                            ' position, so parameter names are ignored and the
                                            ' order of AddWithValue calls must match the order of
                                            ' the ? marks.
                                            .CommandText = "SELECT COUNT(*) FROM tblSearchProviders" _
                                            & " WHERE ProviderName=?"
                                            .Parameters.AddWithValue("@ProviderName", strProviderName)
                                            .Connection = cnProviders
                                            drProviders = .ExecuteReader
                                            .Dispose()
                                        End With
                                        If drProviders.HasRows = True Then
                                            Do While drProviders.Read
                                                If drProviders.GetInt32(0) > 0 Then
                                                    ' An existing provider, matched by name, has its
                                                    ' details refreshed. Its position, selection and
                                                    ' icon ID are kept.
                                                    Dim cmUpdateProviders As New OleDbCommand
                                                    ' Category and locale are numbers joined into the
                                                    ' text; the five string values go through ? in the
                                                    ' order URL, website, MyID, image name, name,
                                                    ' matching the AddWithValue calls below.
                                                    strSQL = "UPDATE tblSearchProviders" _
                                                    & " SET ProviderURL=?" _
                                                    & ", ProviderCategory=" _
                                                    & intCatID _
                                                    & ",ProviderWebSite=?" _
                                                    & ",ProviderLocale=" _
                                                    & intProviderLocale _
                                                    & ", MyID=?" _
                                                    & ", ProviderImageName=?" _
                                                    & " WHERE ProviderName=?"
                                                    With cmUpdateProviders
                                                        .CommandText = strSQL
                                                        .Parameters.AddWithValue("@ProviderURL", strProviderURL)
                                                        .Parameters.AddWithValue("@ProviderWebSite", strProviderWebSite)
                                                        .Parameters.AddWithValue("@MyID", strMyID)
                                                        .Parameters.AddWithValue("@ProviderImageName", ProviderImageName)
                                                        .Parameters.AddWithValue("@ProviderName", strProviderName)
                                                        .Connection = cnProviders
                                                        .ExecuteNonQuery()
                                                        .Dispose()
                                                    End With
                                                Else

                                                    ' A new provider goes after all existing rows: with
                                                    ' 8 rows stored, the count query gives 8 and the
                                                    ' insert uses position 9.
                                                    Dim cmProviderCount As New OleDbCommand
                                                    Dim intProviderCount As Integer
                                                    strSQL = "SELECT COUNT(*) FROM tblSearchProviders"
                                                    With cmProviderCount
                                                        .CommandText = strSQL
                                                        .Connection = cnProviders
                                                        drProviders = .ExecuteReader
                                                        .Dispose()
                                                    End With
                                                    If drProviders.HasRows = True Then
                                                        Do While drProviders.Read
                                                            intProviderCount = drProviders.GetInt32(0) + 1
                                                        Loop
                                                    End If
                                                    cmProviderCount.Dispose()

                                                    Dim cmUpdateProviders As New OleDbCommand
                                                    ' New rows are stored with ProviderSelected False,
                                                    ' so they appear in no menu or list until ticked in
                                                    ' the grid. The ? marks take name, URL, website,
                                                    ' MyID and image name, in that order.
                                                    strSQL = "INSERT INTO tblSearchProviders" _
                                                    & " (ProviderName," _
                                                    & " ProviderURL," _
                                                    & " ProviderWebSite," _
                                                    & " ProviderLocale," _
                                                    & " MyID," _
                                                    & " ProviderIconID," _
                                                    & " ProviderPosition," _
                                                    & " ProviderSelected," _
                                                    & " ProviderImageName," _
                                                    & " ProviderCategory)" _
                                                    & " VALUES(?, ?, ?, " _
                                                    & intProviderLocale _
                                                    & ", ?, " _
                                                    & intProviderIconID _
                                                    & "," _
                                                    & intProviderCount _
                                                    & ", False" _
                                                    & ", ?, " _
                                                    & intCatID _
                                                    & ")"
                                                    ' Collects the website of each inserted provider,
                                                    ' one per line, for the dialog below; updated
                                                    ' providers are not listed.
                                                    If strPrevProviders = "" Then
                                                        strPrevProviders = strProviderWebSite
                                                    Else
                                                        strPrevProviders = strPrevProviders _
                                                        & vbNewLine _
                                                        & strProviderWebSite
                                                    End If
                                                    With cmUpdateProviders
                                                        .CommandText = strSQL
                                                        .Parameters.AddWithValue("@ProviderName", strProviderName)
                                                        .Parameters.AddWithValue("@ProviderURL", strProviderURL)
                                                        .Parameters.AddWithValue("@ProviderWebSite", strProviderWebSite)
                                                        .Parameters.AddWithValue("@MyID", strMyID)
                                                        .Parameters.AddWithValue("@ProviderImageName", ProviderImageName)
                                                        .Connection = cnProviders
                                                        .ExecuteNonQuery()
                                                        .Dispose()
                                                    End With
                                                End If
                                                ' Existing or new, the provider's image is saved
                                                ' under the name the service sends.
                                                SaveProviderImage(ProviderImage, ProviderImageName)
                                            Loop
                                        End If
                                    End With
                                Next
                                dsProviders.Dispose()
                            Catch ex As Exception
                                ' A failure while fetching or merging is reported here and the
                                ' rest of the merge is skipped; the options loop then goes on.
                                MsgBox("Unable to connect to the MelriVik update service." _
                                & " If problems persist, please e-mail us at support@searchtools.example" _
                               , MsgBoxStyle.Exclamation, "MelriVik Update Service Error")
                            End Try
                        End If
                    Loop
                    ' A Jet True comes back from MelriVikOptionState as -1. The prompt appears
                    ' only when at least one provider was inserted during this run.
                    If MelriVikOptionState(SQLMethod.SQLSelect, "PromptNewProviders") = -1 And _
                    strPrevProviders > "" Then
                        ' ShowDialog blocks OnConnect until the user closes the dialog, so the
                        ' image list is loaded only afterwards.
                        frmProviders = New frmNewProviders
                        frmProviders.rtxProviders.Text = strPrevProviders
                        frmProviders.ShowDialog()
                    End If
                End If
                ' Closes the shared connection whether or not an update ran.
                CloseConnection()
            End With
        Catch ex As Exception
            ' Also reached when the options table cannot be read at all, for example when the
            ' database could not be opened.
            MsgBox("Unable to connect to the MelriVik update service." _
            & " If problems persist, please e-mail us at support@searchtools.example" _
           , MsgBoxStyle.Exclamation, "MelriVik Update Service Error")
        End Try


    End Sub
    ''' <summary>
    ''' Fills the given image list, either the module's or the form's, from the provider image files
    ''' in position order, keyed by file name, then adds earth_view.png for the multi-search item.
    ''' It builds its own LocalLow path rather than using strCommonAppData. A file that fails to
    ''' load ends the fill, so later providers and the globe image are missing from the list.
    ''' </summary>
    Private Sub AddImagesToImageBox(ByVal ImageProviders As ImageList)

        Try
            Dim strAppData As String _
            = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
            If InStr(strAppData, "Roaming", CompareMethod.Text) > 0 Then
                strAppData = Replace(strAppData, "Roaming", "LocalLow", , , CompareMethod.Text)
            End If
            ' GetFullPath normalises the folder, which keeps its trailing separator, so the file
            ' name can be appended directly.
            strAppData = IO.Path.GetFullPath(strAppData & "\DALTETEC Development Ltd\MelriVik\")
            Dim strImageSource As String
            Dim strProviderImage As String
            cmProviders = New OleDbCommand
            OpenConnection()
            With cmProviders
                .Connection = cnProviders
                .CommandText = "SELECT ProviderImageName FROM tblSearchProviders" _
                & " ORDER BY ProviderPosition ASC"
                drProviders = .ExecuteReader
            End With
            If drProviders.HasRows = True Then
                ' The list is cleared only when the table has rows; with an empty table the
                ' previous images stay.
                ImageProviders.Images.Clear()
                Do While drProviders.Read
                    strProviderImage = drProviders.GetString(0)
                    strImageSource = strAppData & strProviderImage
                    Dim imgSearchProvider As Image = System.Drawing.Image.FromFile(strImageSource)
                    ' The key is the stored ProviderImageName, which is what the menu and list
                    ' code look up; IndexOfKey returns -1 for a missing key, so that item shows no
                    ' image.
                    ImageProviders.Images.Add(strProviderImage, imgSearchProvider)
                Loop
                ' Added after every provider image, and looked up by this same name when the
                ' multi-search item is built.
                strProviderImage = "earth_view.png"
                strImageSource = strAppData & strProviderImage
                Dim newImage As Image = System.Drawing.Image.FromFile(strImageSource)
                ImageProviders.Images.Add(strProviderImage, newImage)
            End If
        Catch ex As Exception
        Finally
            CloseConnection()
        End Try

    End Sub
    ''' <summary>
    ''' Decodes the bytes as an image and saves it under ProviderImageName in the application
    ''' folder. It returns the image, or Nothing when the bytes are Nothing, decoding or saving
    ''' fails, or the name leads outside that folder.
    ''' </summary>
    Private Function SaveProviderImage(ByVal ProviderImage() As Byte, ByVal ProviderImageName As String) As System.Drawing.Image
        Dim stFileName As String
        Dim CommonAppData As String
        Dim imgSearchProvider As System.Drawing.Image

        CommonAppData = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        If InStr(CommonAppData, "Roaming", CompareMethod.Text) > 0 Then
            CommonAppData = Replace(CommonAppData, "Roaming", "LocalLow", , , CompareMethod.Text)
        End If
        stFileName = CommonAppData & "\DALTETEC Development Ltd\MelriVik\" & ProviderImageName
        imgSearchProvider = Nothing
        Try
            Dim strBaseFolder As String = IO.Path.GetFullPath(CommonAppData & "\DALTETEC Development Ltd\MelriVik\")
            ' GetFullPath resolves any ".." in the name; a name such as "..\x.png" resolves to the
            ' parent folder, fails the prefix test and is not written.
            stFileName = IO.Path.GetFullPath(stFileName)
            If Not stFileName.StartsWith(strBaseFolder, StringComparison.OrdinalIgnoreCase) Then
                Return Nothing
            End If
            If Not ProviderImage Is Nothing Then

                Using ms As IO.MemoryStream = New IO.MemoryStream(ProviderImage, 0, _
                ProviderImage.Length)

                    ' Convert byte() to Image
                    ms.Write(ProviderImage, 0, ProviderImage.Length)
                    ' The second argument asks GDI+ to apply any colour management embedded in the
                    ' image data.
                    imgSearchProvider = System.Drawing.Image.FromStream(ms, True)
                    imgSearchProvider.Save(stFileName)
                End Using
            Else
                imgSearchProvider = Nothing
            End If
        Catch ex As Exception
        End Try
        Return imgSearchProvider

    End Function

    ''' <summary>
    ''' Rebuilds the provider commands each time the menu opens. It captures and tidies the search
    ''' text, reads the count limit and the locale before opening the connection (both helpers close
    ''' it), then, when there is text, shows the separator, clears the old commands and adds one per
    ''' selected provider, plus the multi-search command. With no text it hides the separator and
    ''' clears the commands.
    ''' </summary>
    Private Sub IEModule_OnCreateContextMenu(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles MyBase.OnCreateContextMenu
        objContextMenu = sender.ContextMenu
        strHighlightedText = ""
        ' Must run before GetHighlightedText, which falls back to the link text this sets.
        GetMouseOverLink()
        ' Tabs become spaces, "&" becomes "and" and line breaks are removed: "Q&A" followed by a
        ' tab and "notes" becomes "QandA notes". The link text is used only when reading the
        ' selection throws.
        strHighlightedText = Replace(Replace(Replace(Trim(GetHighlightedText), vbTab, " ", , , CompareMethod.Text), "&", "and", , , CompareMethod.Text), vbNewLine, "")
        ' For a 30-character text the caption shows the first 25 characters followed by "...".
        strDisplayText = Left(strHighlightedText, 25)
        If Len(strHighlightedText) > 25 Then
            strDisplayText = strDisplayText & "..."
        End If
        Dim intProviderNo As Integer
        Dim intLocale As Integer
        intProviderNo = MelriVikOptionState(SQLMethod.SQLSelect, "DisplaySearchProvidersNo")
        intLocale = GetLocale()
        ' TOP takes the stored count, so only the first N selected providers by position are
        ' offered; rows with locale 6 are included alongside the user's locale.
        strSQL = "SELECT TOP " _
        & intProviderNo _
        & " ProviderID, ProviderImageName, ProviderWebSite FROM tblSearchProviders" _
        & " WHERE ProviderSelected = True AND ProviderLocale IN(6, " & intLocale & ") ORDER BY ProviderPosition ASC"
        If strHighlightedText > "" Then

            objContextMenu(0).Visible = True
            Dim StrCaption As String = " Search for '" & strDisplayText & "' on"
            Try
                ' Trailing command items are removed one at a time until only item 0, the
                ' separator, remains.
                While objContextMenu.Count > 1
                    If objContextMenu(objContextMenu.Count - 1).GetType.ToString = "AddinExpress.IE.ADXIEContextMenuCommandItem" Then
                        objContextMenu.Remove(objContextMenu(objContextMenu.Count - 1))
                    End If
                End While
                OpenConnection()
                ' OpenConnection hides its failures, so the open state is tested before querying.
                If cnProviders.State = ConnectionState.Open Then
                    cmProviders = New OleDbCommand
                    With cmProviders
                        .CommandText = strSQL
                        .Connection = cnProviders
                        drProviders = .ExecuteReader
                    End With
                    If IsNothing(drProviders) = False Then
                        Do While drProviders.Read

                            Dim MenuItem As New AddinExpress.IE.ADXIEContextMenuCommandItem
                            With MenuItem
                                ' Description carries the ProviderID as text;
                                ' EventContextMenuItem_Clicked converts it back to an integer.
                                .Description = drProviders.GetInt32(0).ToString
                                .Caption = StrCaption & " " & drProviders.GetValue(2).ToString
                                .ImageList = imgRetrieveIT
                                .Image = imgRetrieveIT.Images.IndexOfKey( _
                                drProviders.GetString(1))
                                .Visible = True
                            End With

                            ' Each new item gets its own handler, which is removed again once that
                            ' item is clicked.
                            AddHandler MenuItem.OnClick, _
                            AddressOf EventContextMenuItem_Clicked
                            objContextMenu.Add(MenuItem)
                        Loop
                        Try
                            ' Before the first launch frmMSearch is Nothing, so this throws and
                            ' the catch adds the same item; the item is left out only while a
                            ' search form exists and is visible.
                            If frmMSearch.Visible = False Then
                                With objMenuItemAdv
                                    .Caption = " Perform MelriVik Multi-Provider Search"
                                    .Description = " Perform MelriVik Multi-Provider Search"
                                    .ImageList = imgRetrieveIT
                                    .Image = imgRetrieveIT.Images.IndexOfKey("earth_view.png")
                                    .Visible = True
                                    .Enabled = True
                                End With
                                objContextMenu.Add(objMenuItemAdv)
                            End If
                        Catch ex As Exception
                            With objMenuItemAdv
                                .Caption = " Perform MelriVik Multi-Provider Search"
                                .Description = " Perform MelriVik Multi-Provider Search"
                                .ImageList = imgRetrieveIT
                                .Image = imgRetrieveIT.Images.IndexOfKey("earth_view.png")
                                .Visible = True
                                .Enabled = True
                            End With
                            objContextMenu.Add(objMenuItemAdv)
                        End Try
                    End If
                    drProviders.Dispose()
                    cmProviders.Dispose()
                End If
            Catch ex As Exception

            End Try
        Else
            ' With no text, the separator is hidden and the old commands are cleared, so the menu
            ' shows nothing of this module.
            objContextMenu.Item(0).Visible = False
            While objContextMenu.Count > 1
                If objContextMenu(objContextMenu.Count - 1).GetType.ToString = "AddinExpress.IE.ADXIEContextMenuCommandItem" Then
                    objContextMenu.Remove(objContextMenu(objContextMenu.Count - 1))
                End If
            End While
        End If
        ' Runs on both branches, including when the connection never opened.
        CloseConnection()

    End Sub
    ''' <summary>
    ''' Converts the item's Description back to a ProviderID, searches with the text captured when
    ''' the menu opened, then detaches its own handler; any failure is swallowed.
    ''' </summary>
    Private Sub EventContextMenuItem_Clicked(ByVal sender As Object, ByVal eventObject As Object)
        Try
            Dim intProvider As Integer
            Dim objMenuItem As AddinExpress.IE.ADXIEContextMenuCommandItem = sender

            intProvider = objMenuItem.Description
            SearchSelectedSite(intProvider, True)
            RemoveEventContextMenuItemEvent(objMenuItem)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub RemoveEventContextMenuItemEvent(ByVal sender As Object)
        Dim objMenuItem As AddinExpress.IE.ADXIEContextMenuCommandItem = sender
        RemoveHandler objMenuItem.OnClick, _
        AddressOf EventContextMenuItem_Clicked
    End Sub
    ''' <summary>
    ''' Fills the form's list view with the selected providers for the current locale, ordered by
    ''' position. Each item's text is " Search " and the website, and subitem 1 holds the ProviderID
    ''' that the search and move handlers read back; lngProviderIndex starts at 0 and tracks the
    ''' index of the item just added.
    ''' </summary>
    Private Sub AddSearchProviderstoListBox()
        Dim strSearch As String = " Search "
        Dim intLocale As Integer
        ' Called before OpenConnection because GetLocale opens and closes the shared connection
        ' itself.
        intLocale = GetLocale()
        Dim lngProviderIndex As Integer
        Try
            frmMSearch.lstvProviders.Items.Clear()
            strSQL = "SELECT ProviderName, ProviderWebSite, ProviderIconID," _
            & " ProviderPosition, ProviderID, ProviderImageName FROM tblSearchProviders" _
            & " WHERE ProviderSelected = True AND ProviderLocale IN(6, " & intLocale & ") ORDER BY ProviderPosition ASC"

            OpenConnection()
            If cnProviders.State = ConnectionState.Open Then
                cmProviders = New OleDbCommand
                With cmProviders
                    .CommandText = strSQL
                    .Connection = cnProviders
                    drProviders = .ExecuteReader
                End With
                If IsNothing(drProviders) = False Then
                    Do While drProviders.Read
                        With frmMSearch.lstvProviders
                            .Items.Add(strSearch & drProviders.GetString(1))
                            ' The integer ID becomes subitem 1's text; the handlers convert
                            ' SubItems(1).Text back to an integer.
                            .Items(lngProviderIndex).SubItems.Add(drProviders.GetInt32(4))
                            .Items(lngProviderIndex).ImageIndex = _
                            frmMSearch.imgRetrieveIT.Images.IndexOfKey( _
                            drProviders.GetString(5))
                            lngProviderIndex = lngProviderIndex + 1
                        End With
                    Loop
                End If
            End If
            CloseConnection()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Builds the search URL for one provider from the stored ProviderURL, the search text and the
    ''' optional MyID suffix, and opens it when LoadURL is True. It returns the URL, or "" when
    ''' navigation throws. If the lookup fails, strLinkURL stays "" and that is what gets navigated.
    ''' </summary>
    Private Function SearchSelectedSite(ByVal ProviderID As Integer, Optional ByVal LoadURL As Boolean = True) As String
        Dim SearchWord As String = ""
        Dim strLinkURL As String = ""

        Try
            ' Spaces become "+": "red shoes" becomes "red+shoes", and any leading or trailing
            ' space also becomes "+", since Trim finds no spaces left to remove.
            SearchWord = Trim(Replace(strHighlightedText, " ", "+"))
            Dim strWSQL As String
            strWSQL = "SELECT ProviderID, ProviderURL, MyID" _
            & " FROM tblSearchProviders" _
            & " WHERE ProviderID = " & ProviderID _
            & " ORDER BY ProviderPosition ASC"
            OpenConnection()
            If cnProviders.State = ConnectionState.Open Then
                cmProviders = New OleDbCommand
                With cmProviders
                    .CommandText = strWSQL
                    .Connection = cnProviders
                    drProviders = .ExecuteReader
                End With
                If IsNothing(drProviders) = False Then
                    Do While drProviders.Read
                        ' For the provider whose ID is 7, spaces are encoded as "%20" instead of
                        ' "+".
                        If drProviders.GetInt32(0) = 7 Then
                            SearchWord = Trim(Replace(strHighlightedText, " ", "%20"))
                        End If
                        ' With ProviderURL "P", text "red shoes" and MyID "S", the result is
                        ' "Pred+shoesS"; with an empty MyID it is "Pred+shoes".
                        If drProviders.GetValue(2).ToString > "" Then
                            strLinkURL = drProviders.GetValue(1).ToString _
                            & SearchWord _
                            & drProviders.GetValue(2).ToString
                        Else
                            strLinkURL = drProviders.GetValue(1).ToString _
                            & SearchWord
                        End If
                    Loop
                End If
            End If
            drProviders.Dispose()
            cmProviders.Dispose()
        Catch ex As Exception
        End Try

        Try
            ' Flag 1 opens the URL in a new window for IE before version 7, and flag 2048 opens it
            ' in a new tab; both callers pass True or leave the default.
            If LoadURL = True Then
                If Me.IEVersion < 7 Then
                    Me.IEApp.Navigate(strLinkURL, 1)
                Else
                    ' Open a new tab
                    Me.IEApp.Navigate(strLinkURL, 2048)

                    ' Spins until the browser reports it is no longer busy, so a multi-search
                    ' opens its tabs one after another.
                    Do While Me.IEApp.Busy
                    Loop
                End If
            End If
            SearchSelectedSite = strLinkURL
        Catch ex As Exception
            SearchSelectedSite = ""
        End Try
        ' The connection is closed only after navigation, including when the lookup failed.
        CloseConnection()

    End Function

    ''' <summary>
    ''' Keeps the latest pointer position, in client coordinates of the page window, for the link
    ''' lookup when the menu opens.
    ''' </summary>
    Private Sub AdxiehtmlDocEvents1_OnMouseMove(ByVal sender As Object, _
    ByVal eventObject As Object) Handles AdxiehtmlDocEvents1.OnMouseMove
        Try
            Dim eventObj As mshtml.IHTMLEventObj = eventObject
            intClientX = eventObj.clientX
            intClientY = eventObj.clientY
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Reads the page selection through late-bound selection.createRange().text; an empty selection
    ''' returns "", and the link text is returned only when one of these calls throws.
    ''' </summary>
    Private Function GetHighlightedText() As String
        Try
            Dim HTMLDoc As Object = Me.HTMLDocument
            Dim objRange = HTMLDoc.selection.createRange
            Dim selectedText As String = objRange.text.ToString
            Return selectedText
        Catch ex As Exception
            If strLinkText > "" Then
                Return strLinkText
            Else
                Return ""
            End If
        End Try

    End Function
    ''' <summary>
    ''' Sets strLinkText to the text of the link at the pointer position that the mouse events keep,
    ''' or "" where there is none.
    ''' </summary>
    Private Sub GetMouseOverLink()
        ' Cleared first, so a link from an earlier menu is not reused when no link is found now.
        strLinkText = ""
        Try
            Dim HTMLDoc As Object = Me.HTMLDocument
            ' Only an element that is itself an A tag counts; pointing at, for example, bold text
            ' inside a link returns the inner element and leaves the link text empty.
            Dim objElement = HTMLDoc.elementFromPoint(intClientX, intClientY)
            If objElement IsNot Nothing AndAlso UCase(objElement.tagName.ToString) = "A" Then
                strLinkText = objElement.innerText.ToString
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Opens the search form on its first tab.
    ''' </summary>
    Private Sub objMenuItemAdv_OnClick(ByVal sender As Object, ByVal eventObject As Object) Handles objMenuItemAdv.OnClick
        LaunchSearchForm(0)
    End Sub
    ''' <summary>
    ''' Binds the form's grid to the MelriVikProviders table from the XML the update wrote, makes
    ''' column 3 the only editable column, then fills column 3 from ProviderSelected in the
    ''' database, sorted by website. The Nth database row sets grid row N, so both lists must have
    ''' the same length and order; an extra database row makes the row lookup throw, which the catch
    ''' handles.
    ''' </summary>
    Private Sub ManageProviders()
        objDataGrid = frmMSearch.dgrdProviders
        Try
            Dim ds As DataSet = New DataSet()
            Dim fileName As String = strCommonAppData & _
            "\DALTETEC Development Ltd\MelriVik\MelriVikProviderXML.xml"
            ds.ReadXml(fileName)
            cmProviders = New OleDbCommand
            strSQL = "SELECT ProviderSelected" _
            & " FROM tblSearchProviders" _
            & " WHERE ProviderLocale IN(6, " & GetLocale() & ")" _
            & " ORDER BY ProviderWebSite ASC"

            With cmProviders
                .CommandText = strSQL
                OpenConnection()
                .Connection = cnProviders
                drProviders = .ExecuteReader
                Dim lngRow As Integer = 0

                With objDataGrid
                    .DataSource = ds.Tables("MelriVikProviders")
                    .Refresh()
                    With .Columns(0)
                        .ReadOnly = True
                        .Width = 70
                    End With
                    With .Columns(1)
                        .ReadOnly = True
                        .Width = 100
                        .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
                    End With
                    With .Columns(2)
                        .ReadOnly = True
                        .Width = 103
                        .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
                    End With
                    With .Columns(3)
                        .ReadOnly = False
                        .Width = 110
                        .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                    End With

                    If drProviders.HasRows = True Then
                        ' Turned off while the ticks load, so that CellValueChanged does not write
                        ' each loaded value back to the database.
                        bSelectProvider = False
                        Do While drProviders.Read

                            .Rows(lngRow).Cells(3).Value _
                            = drProviders.GetBoolean(0)
                            lngRow = lngRow + 1
                        Loop
                        bSelectProvider = True
                    End If

                End With
                .Dispose()
            End With
            CloseConnection()
        Catch ex As Exception
            ' Restored on failure so that later edits in the grid are still saved.
            bSelectProvider = True
        End Try
    End Sub
    ''' <summary>
    ''' Returns at once when any form is registered in CheckFormLoaded.Forms, so only one search
    ''' form exists at a time. Otherwise it renumbers the positions, loads the images and the
    ''' provider list, wires the form's handlers, and shows the form on top at the requested tab.
    ''' </summary>
    Public Sub LaunchSearchForm(ByVal TabIndex As Integer)
        Try
            If CheckFormLoaded.Forms.Count > 0 Then
                Exit Sub
            Else
                frmMSearch = New frmMultiSearch
                ' Renumbering comes before the list fill, so the list reflects compact positions.
                ReorderProviders()
                AddImagesToImageBox(frmMSearch.imgRetrieveIT)
                AddSearchProviderstoListBox()
                AddHandler frmMSearch.lstvProviders.ItemChecked, AddressOf EventAdvCheckBoxList_Clicked
                AddHandler frmMSearch.lstvProviders.SelectedIndexChanged, AddressOf EventProviderCheckBoxList_Clicked
                AddHandler frmMSearch.btnMelriVikSearch.Click, AddressOf EventAdvMelriVikButton_Clicked
                AddHandler frmMSearch.btnProviderUP.Click, AddressOf EventAdvUpButton_Clicked
                AddHandler frmMSearch.btnProviderDown.Click, AddressOf EventAdvDownButton_Clicked
                AddHandler frmMSearch.chkToolTip.CheckedChanged, AddressOf EventToolTip_Clicked
                AddHandler frmMSearch.chkPromptNewProviders.CheckedChanged, AddressOf EventPromptNewProviders_Clicked
                AddHandler frmMSearch.cmbTopProviders.LostFocus, AddressOf EventTopXProviders_LostFocus
                AddHandler frmMSearch.chkAutoCloseForm.CheckStateChanged, AddressOf EventCloseForm_Clicked
                AddHandler frmMSearch.txbSearchWord.TextChanged, AddressOf EventSelectedText_Changed
                AddHandler frmMSearch.txbSearchWord.TextChanged, AddressOf EventSelectedText_Changed
                AddHandler frmMSearch.chkAllProviders.Click, AddressOf EventCheckAllProviders_Changed
                AddHandler frmMSearch.tabMelriVikAdv.SelectedIndexChanged, AddressOf EventMultiSearch_Clicked
                frmMSearch.TopLevel = True
                frmMSearch.TopMost = True
                ' Show raises Load, which registers the form and loads the settings and the grid;
                ' the tab is selected only after that.
                frmMSearch.Show()
                frmMSearch.Focus()
                frmMSearch.tabMelriVikAdv.SelectedIndex = TabIndex
                frmMSearch.Focus()
            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Saves the check box state and then sets the box from the returned value: -1 checks it, while
    ''' 0 or the error value 1001 clears it. Setting the state it already has raises no further
    ''' event.
    ''' </summary>
    Private Sub EventToolTip_Clicked(ByVal sender As Object, ByVal e As System.EventArgs)

        If MelriVikOptionState(SQLMethod.SQLUpdate, "EnableToolTips", frmMSearch.chkToolTip.CheckState) = -1 Then
            frmMSearch.chkToolTip.CheckState = CheckState.Checked
        Else
            frmMSearch.chkToolTip.CheckState = CheckState.Unchecked
        End If

    End Sub
    ''' <summary>
    ''' Reads or writes one column of the options table, whose name is joined into the SQL, so
    ''' OptionField must be a real column name. A select returns DisplaySearchProvidersNo as a
    ''' number and any other column as Boolean converted to Integer (True is -1, False is 0). An
    ''' update returns the value requested, not a value read back. The result is 0 when the
    ''' connection does not open and 1001 on any exception.
    ''' </summary>
    Private Function MelriVikOptionState(ByVal SQLMethod As SQLMethod, ByVal OptionField As String, _
    Optional ByVal State As Integer = 0, Optional ByVal TopX As Integer = 0) As Integer
        Dim intOptionState As Integer
        Select Case SQLMethod
            Case SQLMethod.SQLSelect
                strSQL = "SELECT " & OptionField & " FROM tblMelriVikOptions"
            Case SQLMethod.SQLUpdate
                ' State is the CheckState of the option's check box.
                If State = CheckState.Checked Then
                    ' For the count column both check states write TopX, so callers pass TopX and
                    ' leave State at 0.
                    If OptionField = "DisplaySearchProvidersNo" Then

                        strSQL = "UPDATE tblMelriVikOptions" _
                        & " SET " & OptionField _
                        & "=" & TopX
                    Else
                        strSQL = "UPDATE tblMelriVikOptions" _
                        & " SET " & OptionField _
                        & "=True"
                    End If
                ElseIf State = CheckState.Unchecked Then
                    If OptionField = "DisplaySearchProvidersNo" Then

                        strSQL = "UPDATE tblMelriVikOptions" _
                        & " SET " & OptionField _
                        & "=" & TopX
                    Else
                        strSQL = "UPDATE tblMelriVikOptions" _
                        & " SET " & OptionField _
                        & "=False"
                    End If
                End If

        End Select
        Try
            OpenConnection()
            If cnProviders.State = ConnectionState.Open Then
                cmProviders = New OleDbCommand
                With cmProviders
                    .CommandText = strSQL
                    .Connection = cnProviders
                    ' ExecuteReader also runs the UPDATE statements; the value returned for an
                    ' update comes from the branch below, not from the database.
                    drProviders = .ExecuteReader
                End With
                If IsNothing(drProviders) = False Then
                    If SQLMethod = SQLMethod.SQLSelect Then
                        Do While drProviders.Read
                            If OptionField = "DisplaySearchProvidersNo" Then
                                intOptionState = drProviders.GetInt32(0)
                            Else
                                ' The Boolean is converted to Integer the VB way, so True gives
                                ' -1, which callers compare against.
                                intOptionState = drProviders.GetBoolean(0)
                            End If
                        Loop
                    Else
                        If OptionField = "DisplaySearchProvidersNo" Then
                            intOptionState = TopX
                        ElseIf State = CheckState.Checked Then
                            intOptionState = -1
                        Else
                            intOptionState = 0
                        End If
                    End If
                End If
            End If
            CloseConnection()
        Catch ex As Exception
            ' 1001 is neither -1 nor 0, so callers that test for -1 treat a failure as unchecked.
            intOptionState = 1001
        End Try
        Return intOptionState

    End Function
    ''' <summary>
    ''' Moves the selected provider one place up, first in the database and then in the list,
    ''' rebuilding the item with the same text, ID subitem and image at the index above and
    ''' selecting it. With no selection, SelectedItems(0) throws and nothing changes.
    ''' </summary>
    Private Sub EventAdvUpButton_Clicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lngRow As Integer
        Try
            With frmMSearch.lstvProviders
                lngRow = .SelectedItems.Item(0).Index
                Dim strProvider As String
                Dim intProviderID As Integer
                Dim intImageIndex As Integer
                strProvider = .Items(lngRow).Text
                intProviderID = .Items(lngRow).SubItems.Item(1).Text
                If strProvider IsNot Nothing Then
                    ' The database is changed before the list, so both orders move together.
                    ChangeProviderListPosition(intProviderID, -1)
                    intImageIndex = .Items(lngRow).ImageIndex
                    .Items.RemoveAt(lngRow)
                    .Items.Insert(lngRow - 1, strProvider)
                    .Items.Item(lngRow - 1).SubItems.Add(intProviderID)
                    .Items(lngRow - 1).ImageIndex = intImageIndex
                    ' Selecting the moved item raises SelectedIndexChanged, which resets the Up
                    ' and Down buttons for its new place.
                    .Items(lngRow - 1).Selected = True
                End If
            End With
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Swaps the provider with its neighbour: it reads the provider's position p, sets it to p-1
    ''' (up) or p+1 (down), then moves any other provider at that target position to p. For example,
    ''' ID 5 at position 3 moving up goes to 2 and the provider at 2 goes to 3; the second update
    ''' excludes ID 5 so it does not move the first one back. The local strSQL and drProviders
    ''' shadow the shared fields.
    ''' </summary>
    Private Sub ChangeProviderListPosition(ByVal ProviderID As Integer, ByVal Move As Integer)
        Dim intProviderPos As Integer
        Dim strSQL As String = ""
        Dim strPredicate As String
        If Move = -1 Then
            strPredicate = "UP"
        Else
            strPredicate = "DOWN"
        End If

        Try
            Dim drProviders As OleDbDataReader
            OpenConnection()
            If cnProviders.State = ConnectionState.Open Then
                cmProviders = New OleDbCommand
                With cmProviders
                    .CommandText = "SELECT ProviderPosition FROM tblSearchProviders WHERE ProviderID = " &
                    ProviderID
                    .Connection = cnProviders
                    drProviders = .ExecuteReader
                    Do While drProviders.Read
                        intProviderPos = drProviders.GetInt32(0)
                    Loop
                    drProviders.Close()
                End With
                Select Case strPredicate
                    Case "DOWN"
                        strSQL = "UPDATE tblSearchProviders" _
                         & " SET ProviderPosition = " _
                         & intProviderPos + 1 _
                         & " WHERE ProviderID = " _
                         & ProviderID
                    Case "UP"
                        strSQL = "UPDATE tblSearchProviders" _
                         & " SET ProviderPosition = " _
                         & intProviderPos - 1 _
                         & " WHERE ProviderID = " _
                         & ProviderID
                End Select
                cmProviders = New OleDbCommand
                With cmProviders
                    .CommandText = strSQL
                    .Connection = cnProviders
                    .ExecuteNonQuery()
                End With
                Select Case strPredicate
                    Case "DOWN"
                        strSQL = "UPDATE tblSearchProviders" _
                         & " SET ProviderPosition = " _
                         & intProviderPos _
                         & " WHERE ProviderID <> " _
                         & ProviderID _
                         & " AND ProviderPosition =" _
                         & intProviderPos + 1
                    Case "UP"
                        strSQL = "UPDATE tblSearchProviders" _
                         & " SET ProviderPosition = " _
                         & intProviderPos _
                         & " WHERE ProviderID <> " _
                         & ProviderID _
                         & " AND ProviderPosition =" _
                         & intProviderPos - 1
                End Select
                cmProviders = New OleDbCommand
                With cmProviders
                    .CommandText = strSQL
                    .Connection = cnProviders
                    .ExecuteNonQuery()
                End With
            End If
            CloseConnection()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Moves the selected provider one place down, in the database and then in the list, in the
    ''' same way as the Up handler does for the index above.
    ''' </summary>
    Private Sub EventAdvDownButton_Clicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lngRow As Integer
        Try
            With frmMSearch.lstvProviders
                lngRow = .SelectedItems.Item(0).Index
                Dim strProvider As String
                Dim intProviderID As Integer
                Dim intImageIndex As Integer
                strProvider = .Items(lngRow).Text
                intProviderID = .Items(lngRow).SubItems.Item(1).Text
                If strProvider IsNot Nothing Then
                    ChangeProviderListPosition(intProviderID, 1)
                    intImageIndex = .Items(lngRow).ImageIndex
                    .Items.RemoveAt(lngRow)
                    .Items.Insert(lngRow + 1, strProvider)
                    .Items.Item(lngRow + 1).SubItems.Add(intProviderID)
                    .Items(lngRow + 1).ImageIndex = intImageIndex
                    .Items(lngRow + 1).Selected = True
                End If
            End With
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Detaches what LaunchSearchForm attached. It runs from FormClosed, Disposed and tab close, so
    ''' it can run more than once per form; removing a handler that is not attached does nothing.
    ''' </summary>
    Private Sub RemoveAdvEventHandlers()

        RemoveHandler frmMSearch.lstvProviders.ItemChecked, AddressOf EventAdvCheckBoxList_Clicked
        RemoveHandler frmMSearch.lstvProviders.SelectedIndexChanged, AddressOf EventProviderCheckBoxList_Clicked
        RemoveHandler frmMSearch.btnMelriVikSearch.Click, AddressOf EventAdvMelriVikButton_Clicked
        RemoveHandler frmMSearch.btnProviderUP.Click, AddressOf EventAdvUpButton_Clicked
        RemoveHandler frmMSearch.btnProviderDown.Click, AddressOf EventAdvDownButton_Clicked
        RemoveHandler frmMSearch.chkToolTip.CheckedChanged, AddressOf EventToolTip_Clicked
        RemoveHandler frmMSearch.chkPromptNewProviders.CheckedChanged, AddressOf EventPromptNewProviders_Clicked
        RemoveHandler frmMSearch.cmbTopProviders.LostFocus, AddressOf EventTopXProviders_LostFocus
        RemoveHandler frmMSearch.chkAutoCloseForm.CheckStateChanged, AddressOf EventCloseForm_Clicked
        RemoveHandler frmMSearch.txbSearchWord.TextChanged, AddressOf EventSelectedText_Changed
        RemoveHandler frmMSearch.chkAllProviders.Click, AddressOf EventCheckAllProviders_Changed
        RemoveHandler frmMSearch.tabMelriVikAdv.SelectedIndexChanged, AddressOf EventMultiSearch_Clicked

    End Sub
    Private Sub EventMouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)

        bEventDisabled = False

    End Sub
    ''' <summary>
    ''' An empty search text disables the search button; a non-empty one enables it only when a
    ''' provider is checked, and otherwise leaves the button as it is.
    ''' </summary>
    Private Sub EventSelectedText_Changed(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim objText As TextBox = sender
        If objText.Text = "" Then
            frmMSearch.btnMelriVikSearch.Enabled = False
        ElseIf frmMSearch.lstvProviders.CheckedItems.Count > 0 Then
            frmMSearch.btnMelriVikSearch.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Sets column 3 in every grid row to match the box. Each change raises CellValueChanged, which
    ''' with bSelectProvider True saves that row, so checking the box writes every provider. The
    ''' local objDataGrid shadows the field but refers to the same grid.
    ''' </summary>
    Private Sub EventCheckAllProviders_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim objDataGrid As DataGridView
        objDataGrid = frmMSearch.dgrdProviders
        Dim objCheckAll As CheckBox = sender
        Try
            If objCheckAll.Checked = True Then
                For x As Integer = 0 To objDataGrid.Rows.Count - 1
                    objDataGrid.Rows(x).Cells(3).Value = True
                Next
            Else
                For x As Integer = 0 To objDataGrid.Rows.Count - 1
                    objDataGrid.Rows(x).Cells(3).Value = False
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub EventTopXProviders_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        ' State stays at 0, because for this column both branches write TopX. An empty box, as
        ' when the stored count is not in the list, is not a number and saves nothing.
        Try
            ' The box text is converted to an integer for TopX, so a non-number throws before any
            ' write. The box is then set to the returned value: "5" is saved and shown as 5, and a
            ' database error shows 1001.
            frmMSearch.cmbTopProviders.Text = _
            MelriVikOptionState(SQLMethod.SQLUpdate, "DisplaySearchProvidersNo", , frmMSearch.cmbTopProviders.Text)
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Same pattern as the tooltip option, for the CloseForm column.
    ''' </summary>
    Private Sub EventCloseForm_Clicked(ByVal sender As Object, ByVal e As System.EventArgs)

        If MelriVikOptionState(SQLMethod.SQLUpdate, "CloseForm", frmMSearch.chkAutoCloseForm.CheckState) = -1 Then
            frmMSearch.chkAutoCloseForm.CheckState = CheckState.Checked
        Else
            frmMSearch.chkAutoCloseForm.CheckState = CheckState.Unchecked
        End If

    End Sub
    ''' <summary>
    ''' Same pattern, for PromptNewProviders, which CheckWSForProviderUpdates reads to decide
    ''' whether to show the new-providers dialog.
    ''' </summary>
    Private Sub EventPromptNewProviders_Clicked(ByVal sender As Object, ByVal e As System.EventArgs)

        If MelriVikOptionState(SQLMethod.SQLUpdate, "PromptNewProviders", frmMSearch.chkPromptNewProviders.CheckState) = -1 Then
            frmMSearch.chkPromptNewProviders.CheckState = CheckState.Checked
        Else
            frmMSearch.chkPromptNewProviders.CheckState = CheckState.Unchecked
        End If

    End Sub
    Private Sub EventProviderCheckBoxList_Clicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lstvSender As ListView
        Dim intSelected As Integer
        Try
            lstvSender = sender
            With lstvSender
                ' Each pass reads item 0 of the selection, so intSelected ends as the first
                ' selected index, or stays 0 when nothing is selected.
                For x As Integer = 0 To .SelectedItems.Count - 1
                    intSelected = .SelectedItems(0).Index
                Next
                ' The first item, or no selection, enables only Down; the last enables only Up;
                ' any other enables both. The last-item test runs first, so a one-item list takes
                ' it, and Up stays disabled there, as the item is also the first.
                If intSelected > 0 And .Items.Count - 1 <> intSelected Then
                    frmMSearch.btnProviderDown.Enabled = True
                    frmMSearch.btnProviderUP.Enabled = True
                ElseIf .Items.Count - 1 = intSelected Then
                    frmMSearch.btnProviderUP.Enabled = intSelected > 0
                    frmMSearch.btnProviderDown.Enabled = False
                Else
                    frmMSearch.btnProviderUP.Enabled = False
                    frmMSearch.btnProviderDown.Enabled = True
                End If
            End With
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Enables the search button only when at least one provider is checked and the search text is
    ''' not empty; it runs for each item whose check changes.
    ''' </summary>
    Private Sub EventAdvCheckBoxList_Clicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lstv As ListView
        Try
            lstv = sender
            With frmMSearch
                If lstv.CheckedItems.Count > 0 And .txbSearchWord.Text > "" Then
                    .btnMelriVikSearch.Enabled = True
                Else
                    .btnMelriVikSearch.Enabled = False
                End If
            End With
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Copies the form's text into strHighlightedText, which SearchSelectedSite reads, then runs
    ''' one search per checked provider in list order, each opening its own tab or window. It closes
    ''' the form when the CloseForm option is set; closing raises FormClosed, which clears the text
    ''' again.
    ''' </summary>
    Private Sub EventAdvMelriVikButton_Clicked(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim intProvider As Integer
        Try
            strHighlightedText = frmMSearch.txbSearchWord.Text
            Dim lstvProvider As ListView
            lstvProvider = frmMSearch.lstvProviders
            With frmMSearch
                For x As Integer = 0 To lstvProvider.CheckedItems.Count - 1
                    intProvider = lstvProvider.CheckedItems(x).SubItems(1).Text
                    SearchSelectedSite(intProvider)
                Next
                If MelriVikOptionState(SQLMethod.SQLSelect, "CloseForm") = -1 Then
                    .Close()
                End If
            End With
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Closes and disposes the shared connection when the module disconnects from the browser.
    ''' </summary>
    Private Sub IEModule_OnDisconnect(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles MyBase.OnDisconnect
        CloseConnection()
        cnProviders.Dispose()
    End Sub
    Private Sub UpdateFormCount(ByVal SQL As String)
        OpenConnection()
        If cnProviders.State = ConnectionState.Open Then
            cmProviders = New OleDbCommand
            With cmProviders
                .CommandText = SQL
                .Connection = cnProviders
                .ExecuteNonQuery()
            End With
        End If
        CloseConnection()

    End Sub

    ''' <summary>
    ''' Disposed and FormClosed do the same cleanup; either one clears the registration, so the next
    ''' LaunchSearchForm creates a new form.
    ''' </summary>
    Private Sub frmMSearch_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles frmMSearch.Disposed
        Try
            RemoveAdvEventHandlers()
            strHighlightedText = ""
            CheckFormLoaded.Forms.Remove(frmMSearch.Name)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub frmMSearch_FormClosed(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles frmMSearch.FormClosed
        Try
            RemoveAdvEventHandlers()
            strHighlightedText = ""
            CheckFormLoaded.Forms.Remove(frmMSearch.Name)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Registers the form under its Name, which LaunchSearchForm checks, then loads the settings
    ''' into the controls. The CheckedChanged and CheckStateChanged handlers are already attached
    ''' when Show raises Load, so a box that changes here writes the same value straight back to the
    ''' database.
    ''' </summary>
    Private Sub frmMSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles frmMSearch.Load
        Try
            CheckFormLoaded.Forms.Add(frmMSearch.Name, frmMSearch)

            frmMSearch.txbSearchWord.Text = strHighlightedText
            If MelriVikOptionState(SQLMethod.SQLSelect, "EnableToolTips") = -1 Then
                frmMSearch.chkToolTip.CheckState = CheckState.Checked
            Else
                frmMSearch.chkToolTip.CheckState = CheckState.Unchecked
            End If
            If MelriVikOptionState(SQLMethod.SQLSelect, "PromptNewProviders") = -1 Then
                frmMSearch.chkPromptNewProviders.CheckState = CheckState.Checked
            Else
                frmMSearch.chkPromptNewProviders.CheckState = CheckState.Unchecked
            End If
            If MelriVikOptionState(SQLMethod.SQLSelect, "CloseForm") = -1 Then
                frmMSearch.chkAutoCloseForm.CheckState = CheckState.Checked
            Else
                frmMSearch.chkAutoCloseForm.CheckState = CheckState.Unchecked
            End If
            ' The stored count becomes the box text and is then read back as an integer into the
            ' form's intTopXProvider.
            frmMSearch.cmbTopProviders.Text = MelriVikOptionState(SQLMethod.SQLSelect, "DisplaySearchProvidersNo")
            frmMSearch.intTopXProvider = frmMSearch.cmbTopProviders.Text()
            frmMSearch.Focus()
            ' The grid must be filled before CheckTickState, which reads column 3 to set the
            ' select-all box.
            ManageProviders()
            CheckTickState()
            If strFormAlert > "" Then
                frmMSearch.rtxReqProvider.Text = strFormAlert
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Saves a tick change unless ManageProviders is loading the grid. Column 1's text is matched
    ''' against ProviderWebSite, and column 3's value arrives as the text "True" or "False". The
    ''' select-all box is refreshed before the save.
    ''' </summary>
    Private Sub objDataGrid_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles objDataGrid.CellValueChanged
        Dim strProvider As String
        Dim strBoolValue As String

        If bSelectProvider = True Then
            strBoolValue = objDataGrid.Rows(e.RowIndex).Cells(3).Value.ToString
            strProvider = _
            objDataGrid.Rows(e.RowIndex).Cells(1).Value.ToString
            CheckTickState()
            UpdateProviderPosition(strProvider, strBoolValue, objDataGrid.Rows.Count)
        End If

    End Sub
    ''' <summary>
    ''' Runs on any tab change: it renumbers the positions and refills the list, so ticks changed in
    ''' the grid show in the multi-search list.
    ''' </summary>
    Private Sub EventMultiSearch_Clicked(ByVal sender As Object, ByVal e As System.EventArgs)

        ReorderProviders()
        AddSearchProviderstoListBox()

    End Sub
    ''' <summary>
    ''' Checks the select-all box only when every row in column 3 is ticked. At the first unticked
    ''' row it clears the box and sets the loop variable to the last index to end the loop; an empty
    ''' grid leaves the box unchanged. Setting Checked in code raises no Click, so
    ''' EventCheckAllProviders_Changed does not run from here.
    ''' </summary>
    Private Sub CheckTickState()

        Try
            Dim objGrid As DataGridView = frmMSearch.dgrdProviders
            Dim intRowCount As Integer = objGrid.Rows.Count - 1
            For intRow As Integer = 0 To intRowCount
                If objGrid.Rows(intRow).Cells(3).Value = True Then
                    frmMSearch.chkAllProviders.Checked = True
                Else
                    frmMSearch.chkAllProviders.Checked = False
                    intRow = intRowCount
                End If
            Next
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Saves the selection and moves the provider toward the end. With 12 grid rows, ticking gives
    ''' position 13, after every row, and unticking gives 12. ReorderProviders later renumbers the
    ''' selected providers from 1. The two ? take the Boolean and then the website, in that order.
    ''' </summary>
    Private Sub UpdateProviderPosition(ByVal Provider As String, ByVal Value As String, ByVal ProviderCount As Integer)
        Dim intProviderCount As Integer
        ' Value is the text "True" or "False", which VB converts for this comparison and for CBool
        ' below.
        If Value = False Then
            intProviderCount = ProviderCount
        Else
            intProviderCount = ProviderCount + 1
        End If

        strSQL = "UPDATE tblSearchProviders" _
        & " SET ProviderPosition=" _
        & intProviderCount _
        & ", ProviderSelected=?" _
        & " WHERE ProviderWebSite=?"

        Try
            cmProviders = New OleDbCommand
            With cmProviders
                .CommandText = strSQL
                .Parameters.AddWithValue("@ProviderSelected", CBool(Value))
                .Parameters.AddWithValue("@ProviderWebSite", Provider)
                OpenConnection()
                .Connection = cnProviders
                .ExecuteNonQuery()
                .Dispose()
            End With
            CloseConnection()

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Renumbers the selected providers of the current locale from 1 in their current order, for
    ''' example positions 2, 5 and 13 become 1, 2 and 3. Unselected providers keep their positions.
    ''' Each update runs on the shared connection while the reader is still open on it.
    ''' </summary>
    Private Sub ReorderProviders()

        Dim intCount As Integer = 1
        Try
            strSQL = "SELECT ProviderWebSite FROM tblSearchProviders" _
            & " WHERE ProviderSelected=True AND ProviderLocale IN (6, " & GetLocale() & ")" _
            & " ORDER BY ProviderPosition ASC"
            cmProviders = New OleDbCommand
            OpenConnection()
            With cmProviders
                .CommandText = strSQL
                .Connection = cnProviders
                drProviders = .ExecuteReader
            End With
            If drProviders.HasRows = True Then
                Do While drProviders.Read
                    Dim cmUpdateProvider As New OleDbCommand
                    With cmUpdateProvider
                        .CommandText = "UPDATE tblSearchProviders SET ProviderPosition=" & intCount _
                        & " WHERE ProviderWebSite=?"
                        .Parameters.AddWithValue("@ProviderWebSite", drProviders.GetString(0))
                        .Connection = cnProviders
                        .ExecuteNonQuery()
                        .Dispose()
                    End With
                    intCount = intCount + 1
                Loop

            End If
            CloseConnection()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A check box edit otherwise stays pending until the cell loses focus; committing it on the
    ''' dirty-state change raises CellValueChanged as soon as the box is clicked.
    ''' </summary>
    Private Sub objDataGrid_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles objDataGrid.CurrentCellDirtyStateChanged
        If objDataGrid.IsCurrentCellDirty Then
            objDataGrid.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    ''' <summary>
    ''' Mono's checkbox cell toggles without raising the dirty event above, so a clicked tick is
    ''' committed here as well, which raises CellValueChanged at once.
    ''' </summary>
    Private Sub objDataGrid_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles objDataGrid.CellContentClick
        objDataGrid.EndEdit()
    End Sub

    ''' <summary>
    ''' Clears the form's handlers, the search text and the registration when the browser tab
    ''' closes, without closing the form; when no form was ever launched, frmMSearch is Nothing and
    ''' the exception is swallowed.
    ''' </summary>
    Private Sub IEModule_OnTabClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.OnTabClosed
        Try
            RemoveAdvEventHandlers()
            strHighlightedText = ""
            CheckFormLoaded.Forms.Remove(frmMSearch.Name)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Also records the pointer position when the pointer enters an element, so the position is
    ''' current even before any move event.
    ''' </summary>
    Private Sub AdxiehtmlDocEvents1_OnMouseOver(ByVal sender As Object, ByVal eventObject As Object) Handles AdxiehtmlDocEvents1.OnMouseOver
        Try
            Dim eventObj As mshtml.IHTMLEventObj = eventObject
            intClientX = eventObj.clientX
            intClientY = eventObj.clientY
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Opens the search form at the tab index the toolbar passes; a form that is already open is
    ''' left as it is.
    ''' </summary>
    Private Sub objButtonClick_ToolBarButtonClicked(ByVal handle As Integer, ByVal TabIndex As Integer) Handles objButtonClick.ToolBarButtonClicked
        LaunchSearchForm(TabIndex)

    End Sub

    ''' <summary>
    ''' COM-visible dispatcher types that the Add-in Express base class uses to route context menu
    ''' and command calls; neither adds members of its own.
    ''' </summary>
    <ComVisible(True)> _
    Public Class IECustomContextMenuCommands
        Inherits AddinExpress.IE.ADXIEModule.ADXIEContextMenuCommandDispatcher
    End Class
    <ComVisible(True)> _
    Public Class IECustomCommands
        Inherits AddinExpress.IE.ADXIEModule.ADXIECommandDispatcher
    End Class

    Private Enum Exec As Integer
        OLECMDID_OPTICAL_ZOOM = 63
    End Enum
    Private Enum ExecOpt As Integer
        OLECMDEXECOPT_DODEFAULT = 0
        OLECMDEXECOPT_PROMPTUSER = 1
        OLECMDEXECOPT_DONTPROMPTUSER = 2
        OLECMDEXECOPT_SHOWHELP = 3
    End Enum
    ''' <summary>
    ''' Chooses between the SELECT and UPDATE branches of MelriVikOptionState.
    ''' </summary>
    Private Enum SQLMethod As Integer
        SQLSelect = 0
        SQLUpdate = 1
    End Enum

End Class

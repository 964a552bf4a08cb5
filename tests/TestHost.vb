Imports System.Data.Common
Imports System.Net.Sockets
Imports AddinExpress.IE
Imports IEHost

''' <summary>Starts the update service stand-in once for all tests and points the add-on's setting at it.</summary>
Public Class UpdateServiceFixture
    Implements IDisposable

    ''' <summary>
    ''' The service address, which is also written into the add-on's setting.
    ''' </summary>
    Public ReadOnly Url As String
    Private ReadOnly _service As Process

    Public Sub New()
        ' Binding to port 0 lets the system choose a free port, which is then released for the
        ' service to take.
        Dim probe As New TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Dim exe As String = Path.GetFullPath(Path.Combine(TestHost.Root, "stubs/UpdateService/bin/Debug/net48/UpdateService.exe"))
        ' The service runs under mono with the port as its argument. Standard output is redirected
        ' so that its first line can be awaited.
        _service = Process.Start(New ProcessStartInfo("mono", """" & exe & """ " & port) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Blocks until the service writes its first line, which is taken as the sign that it is
        ' listening.
        _service.StandardOutput.ReadLine()
        Url = "http://127.0.0.1:" & port & "/SearchProviderInfo.asmx"
        ' The add-on reads the service address from this setting.
        My.MySettings.Default("MelriVik_Service_RenmeTor_SearchProviderInfo") = Url
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Kills the service once the whole collection has finished.
        _service.Kill()
    End Sub
End Class

''' <summary>
''' Ties every class marked "MelriVik" to one shared UpdateServiceFixture. xUnit runs the tests of
''' one collection one at a time, so the shared setting, forms and CheckFormLoaded state are never
''' used concurrently.
''' </summary>
<CollectionDefinition("MelriVik")>
Public Class MelriVikCollection
    Implements ICollectionFixture(Of UpdateServiceFixture)
End Class

''' <summary>A data folder of its own for each test, the database, dialogs and the browser stand-in.</summary>
Public Class TestHost
    Implements IDisposable

    ''' <summary>
    ''' Four levels up from the test binaries, where the src and stubs folders sit.
    ''' </summary>
    Public Shared ReadOnly Root As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../.."))
    Public ReadOnly AppData As String
    Public ReadOnly DataFolder As String
    ''' <summary>
    ''' Set by StartBrowser and Nothing until then, which Dispose checks.
    ''' </summary>
    Public Browser As BrowserForm
    ''' <summary>
    ''' Every timer that WhenShown creates, disposed together with the host.
    ''' </summary>
    Private ReadOnly _timers As New List(Of Timer)

    ''' <summary>ApplicationData ends in Roaming, so the add-on's data folder is under LocalLow.</summary>
    Public Sub New(Optional ByVal dataUnder As String = "LocalLow")
        ' Each host gets a fresh GUID-named tree. Mono takes the ApplicationData folder from
        ' XDG_CONFIG_HOME, so the Roaming folder created here becomes that folder.
        Dim top As String = Path.Combine(Path.GetTempPath(), "melrivik-tests", Guid.NewGuid().ToString("N"))
        AppData = Path.Combine(top, "Roaming")
        Directory.CreateDirectory(AppData)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", AppData)
        DataFolder = Path.Combine(top, dataUnder, "DALTETEC Development Ltd", "MelriVik")
        Directory.CreateDirectory(DataFolder)
        File.Copy(Path.Combine(Root, "src/Data/earth_view.png"), Path.Combine(DataFolder, "earth_view.png"))
        ' Running the schema script on a new connection creates the database file in the data
        ' folder.
        Execute(File.ReadAllText(Path.Combine(Root, "src/Data/MelriVik.sql")))
    End Sub

    Private Function Open() As DbConnection
        ' The .mdb file is opened as an SQLite database. Each call returns a new open connection
        ' that the caller disposes.
        Dim connection As DbConnection = DbProviderFactories.GetFactory("Mono.Data.Sqlite").CreateConnection()
        connection.ConnectionString = "Data Source=" & Path.Combine(DataFolder, "MelriVik.mdb")
        connection.Open()
        Return connection
    End Function

    Public Sub Execute(ByVal sql As String)
        Using connection As DbConnection = Open(), command As DbCommand = connection.CreateCommand()
            command.CommandText = sql
            command.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>The first column of each row, as text.</summary>
    Public Function Column(ByVal sql As String) As List(Of String)
        Dim values As New List(Of String)
        Using connection As DbConnection = Open(), command As DbCommand = connection.CreateCommand()
            command.CommandText = sql
            Using reader As DbDataReader = command.ExecuteReader()
                While reader.Read()
                    ' Convert.ToString turns NULL into an empty string, which the option tests
                    ' compare against.
                    values.Add(Convert.ToString(reader.GetValue(0)))
                End While
            End Using
        End Using
        Return values
    End Function

    ''' <summary>From a timer, runs the action on the first open form that matches, so that a modal dialog can be answered.</summary>
    Public Sub WhenShown(ByVal match As Func(Of Form, Boolean), ByVal action As Action(Of Form))
        ' A Windows Forms timer ticks on the UI thread, including while a modal dialog's message
        ' loop runs, so it can reach forms that were shown with ShowDialog.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                ' Copied to a list because the action may close forms and change OpenForms during
                ' the loop.
                For Each shown As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If shown.Visible AndAlso match(shown) Then
                        ' Stopped before the action, so each call handles one form. Until a form
                        ' matches, the timer keeps polling every 100 ms.
                        timer.Stop()
                        action(shown)
                        Return
                    End If
                Next
            End Sub
        _timers.Add(timer)
        timer.Start()
    End Sub

    ''' <summary>Answers the next message box with the button of that text, and keeps its caption.</summary>
    Public Sub AnswerMessageBox(ByVal button As String, Optional ByVal captions As List(Of String) = Nothing)
        ' Message boxes are recognised by the name of the form type they are shown in.
        WhenShown(Function(f) f.GetType().Name = "MessageBoxForm",
                  Sub(f)
                      If captions IsNot Nothing Then captions.Add(f.Text)
                      For Each control As Control In f.Controls
                          ' Captions carry & mnemonic markers, which are stripped so that "&Yes"
                          ' matches "Yes".
                          If TypeOf control Is Button AndAlso control.Text.Replace("&", "") = button Then CType(control, Button).PerformClick()
                      Next
                  End Sub)
    End Sub

    ''' <summary>Calls a control's protected On... method, as a user's click or focus change does.</summary>
    Public Shared Sub Raise(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
        ' The method is looked up by the exact runtime type of e, so e must be the argument type
        ' that the On method declares, for example DataGridViewCellEventArgs for
        ' OnCellContentClick.
        target.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
    End Sub

    ''' <summary>Registers the add-on and starts the browser stand-in with the sample page.</summary>
    Public Function StartBrowser(Optional ByVal ieVersion As Integer = 8) As BrowserForm
        ' Registering first makes the new browser create and connect the IEModule when it starts.
        CallRegistrationFunctions(GetType(IEModule).Assembly, True)
        Browser = New BrowserForm(Path.Combine(Root, "stubs/IEHost/sample.html"))
        Browser.Show()
        Browser.Start(ieVersion)
        ' Lets pending window messages run after the start before the test continues.
        Application.DoEvents()
        Return Browser
    End Function

    Public ReadOnly Property AddOn As IEModule
        Get
            ' Throws unless exactly one module is loaded.
            Return CType(Browser.Modules.Single(), IEModule)
        End Get
    End Property

    ''' <summary>Providers as the first connect leaves them, ticked by name, prompt off.</summary>
    Public Function StartWithProviders(ByVal ParamArray selected As String()) As BrowserForm
        ' Switched off before the start, so the first connect shows no new-providers prompt. The
        ' names are ticked after the connect, once the rows exist.
        Execute("UPDATE tblMelriVikOptions SET PromptNewProviders = FALSE")
        StartBrowser()
        For Each name As String In selected
            Execute("UPDATE tblSearchProviders SET ProviderSelected = TRUE WHERE ProviderName = '" & name & "'")
        Next
        Return Browser
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Timers are disposed first, so no pending answer fires while forms are closing.
        For Each timer As Timer In _timers
            timer.Dispose()
        Next
        If Browser IsNot Nothing Then
            For Each addOn As IEModule In Browser.Modules
                ' Cleared on each module before the browser is closed.
                addOn.objButtonClick = Nothing
            Next
            Browser.Close()
        End If
        ' Any forms left open are closed from a copy of the list. CheckFormLoaded.Forms is then
        ' emptied so the next test starts with no registered window.
        For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
            open.Close()
        Next
        CheckFormLoaded.Forms.Clear()
    End Sub
End Class

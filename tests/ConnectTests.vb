''' <summary>The daily provider update on connect, and the connection on disconnect.</summary>
<Collection("MelriVik")>
Public Class ConnectTests

    ''' <summary>
    ''' Kept so that the test which points the setting elsewhere can restore the service URL
    ''' afterwards.
    ''' </summary>
    Private ReadOnly _service As UpdateServiceFixture

    Public Sub New(ByVal service As UpdateServiceFixture)
        _service = service
    End Sub

    ''' <summary>
    ''' The nine websites the service supplies for the United States, in ProviderPosition order
    ''' after a first connect.
    ''' </summary>
    Private Shared ReadOnly UnitedStatesWebsites As String() = {
        "www.webfind.example", "www.imageseek.example", "www.newsdesk.example", "www.videobox.example", "www.lexicon.example",
        "www.codehub.example", "us.openwiki.example", "www.shopmart.example", "www.recipebox.example"}

    ''' <summary>A fresh install has no update date yet; the user's culture has no English month names.</summary>
    <Fact>
    Public Sub FirstConnectInsertsTheProvidersSavesIconsAndListAndLoadsTheImageList()
        Using host As New TestHost
            ' A NULL update date makes this connect a first one. The prompt is switched off, and
            ' the handler below records it if it appears anyway, closing it so the start is not
            ' blocked.
            host.Execute("UPDATE tblMelriVikOptions SET PromptNewProviders = FALSE, ProviderListLastUpdated = NULL")
            Dim prompted As Boolean
            host.WhenShown(Function(f) TypeOf f Is frmNewProviders, Sub(f)
                                                                        prompted = True
                                                                        f.Close()
                                                                    End Sub)
            Dim captions As New List(Of String)
            ' Any message box is answered OK and its caption recorded, so an empty list proves
            ' that no error was shown.
            host.AnswerMessageBox("OK", captions)
            Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
            ' German gives no English month names, so the connect's date handling must not rely on
            ' the user's culture. The Finally block restores the culture even if the start throws,
            ' so later tests are unaffected.
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
            Try
                host.StartBrowser()
            Finally
                Threading.Thread.CurrentThread.CurrentCulture = culture
            End Try

            Assert.Empty(captions)
            Assert.False(prompted)
            Assert.Equal(UnitedStatesWebsites, host.Column("SELECT ProviderWebSite FROM tblSearchProviders ORDER BY ProviderPosition"))
            ' A single distinct value shows that every inserted provider starts unticked.
            Assert.Equal({"False"}, host.Column("SELECT DISTINCT ProviderSelected FROM tblSearchProviders"))
            Assert.Equal({"&tag=melrivik-20"}, host.Column("SELECT MyID FROM tblSearchProviders WHERE ProviderName = 'ShopMart'"))
            Dim icons As List(Of String) = host.Column("SELECT ProviderImageName FROM tblSearchProviders ORDER BY ProviderPosition")
            ' Each provider's icon file must have been saved into the data folder.
            Assert.All(icons, Sub(icon) Assert.True(File.Exists(Path.Combine(host.DataFolder, icon)), icon))
            ' The image list keys follow the providers in position order, with the bundled
            ' earth_view.png last.
            Assert.Equal(icons.Concat({"earth_view.png"}), host.AddOn.imgRetrieveIT.Images.Keys.Cast(Of String)())
            Dim list As New DataSet
            ' The provider list is also saved as XML, and its MelriVikProviders table must hold
            ' all nine rows.
            list.ReadXml(Path.Combine(host.DataFolder, "MelriVikProviderXML.xml"))
            Assert.Equal(9, list.Tables("MelriVikProviders").Rows.Count)
            ' The stamp is compared by date only, so the time of day stored with it does not
            ' matter.
            Assert.Equal({Date.Today}, host.Column("SELECT ProviderListLastUpdated FROM tblMelriVikOptions").Select(Function(d) CDate(d).Date))

            ' Closing the browser disconnects the add-on, which must leave its database connection
            ' closed.
            host.Browser.Close()
            Assert.Equal(ConnectionState.Closed, host.AddOn.cnProviders.State)
        End Using
    End Sub

    <Fact>
    Public Sub AProviderAlreadyPresentByNameIsRefreshedAndKeepsItsPlace()
        Using host As New TestHost
            ' A NewsDesk row already exists with an outdated URL, website and image, ticked, at
            ' position 1 and with icon ID 99.
            host.Execute("INSERT INTO tblSearchProviders (ProviderName, ProviderURL, ProviderWebSite, ProviderLocale, ProviderIconID, ProviderPosition, ProviderSelected, ProviderImageName, ProviderCategory)" &
                         " VALUES ('NewsDesk', 'http://old.example/?q=', 'old.example', 6, 99, 1, TRUE, 'old.png', 0)")
            host.StartWithProviders()

            ' Position, tick and icon ID are kept, while URL, website and image name are refreshed
            ' from the service. SQLite's concatenation shows the TRUE tick as 1.
            Assert.Equal({"1|1|99|http://www.newsdesk.example/find?text=|www.newsdesk.example|newsdesk.png"},
                         host.Column("SELECT ProviderPosition || '|' || ProviderSelected || '|' || ProviderIconID || '|' || ProviderURL || '|' || ProviderWebSite || '|' || ProviderImageName FROM tblSearchProviders WHERE ProviderName = 'NewsDesk'"))
            ' Still nine rows, so the existing name was updated rather than inserted a second
            ' time.
            Assert.Equal(9, host.Column("SELECT ProviderName FROM tblSearchProviders").Count)
            Assert.Equal({"9"}, host.Column("SELECT ProviderPosition FROM tblSearchProviders WHERE ProviderName = 'RecipeBox'"))
            Assert.True(File.Exists(Path.Combine(host.DataFolder, "newsdesk.png")))
        End Using
    End Sub

    <Fact>
    Public Sub ASecondConnectOnTheSameDayAsksTheServiceNothing()
        Using host As New TestHost
            host.StartWithProviders()
            ' Emptying the table and deleting the XML file would make any second download visible.
            host.Execute("DELETE FROM tblSearchProviders")
            File.Delete(Path.Combine(host.DataFolder, "MelriVikProviderXML.xml"))

            ' The connect is raised again on the same day, after the first one stamped today's
            ' date.
            host.AddOn.RaiseOnConnect(1)

            Assert.Empty(host.Column("SELECT ProviderName FROM tblSearchProviders"))
            Assert.False(File.Exists(Path.Combine(host.DataFolder, "MelriVikProviderXML.xml")))
        End Using
    End Sub

    <Fact>
    Public Sub ThePromptListsTheInsertedWebsitesAndOkClosesIt()
        Using host As New TestHost
            ' WebFind is present beforehand, so only the other eight websites count as new.
            host.Execute("INSERT INTO tblSearchProviders (ProviderName, ProviderURL, ProviderWebSite, ProviderLocale, ProviderIconID, ProviderPosition, ProviderSelected, ProviderImageName, ProviderCategory)" &
                         " VALUES ('WebFind', 'x', 'www.webfind.example', 6, 1, 1, TRUE, 'webfind.png', 1)")
            Dim listed As String = Nothing
            Dim closed As Boolean
            ' The prompt stays on here. The handler reads its list, watches for it closing and
            ' presses OK.
            host.WhenShown(Function(f) TypeOf f Is frmNewProviders,
                           Sub(f)
                               Dim prompt As frmNewProviders = CType(f, frmNewProviders)
                               listed = prompt.rtxProviders.Text
                               AddHandler prompt.FormClosed, Sub() closed = True
                               prompt.btnOK.PerformClick()
                           End Sub)
            host.StartBrowser()

            ' One website per line, in the service's order, with WebFind left out.
            Assert.Equal(UnitedStatesWebsites.Skip(1), listed.Split({vbNewLine}, StringSplitOptions.None))
            Assert.True(closed)
        End Using
    End Sub

    <Fact>
    Public Sub AnUnreachableServiceShowsTheErrorAndStampsNothing()
        Using host As New TestHost
            Dim captions As New List(Of String)
            host.AnswerMessageBox("OK", captions)
            ' Port 1 on the loopback address has no listener, so the service call fails.
            My.MySettings.Default("MelriVik_Service_RenmeTor_SearchProviderInfo") = "http://127.0.0.1:1/SearchProviderInfo.asmx"
            Try
                host.StartBrowser()
            Finally
                ' Restored in Finally because this shared default setting is what the later tests
                ' of the collection use.
                My.MySettings.Default("MelriVik_Service_RenmeTor_SearchProviderInfo") = _service.Url
            End Try

            Assert.Equal({"MelriVik Update Service Error"}, captions)
            ' The stored date stays unchanged and no provider is inserted.
            Assert.Equal({Date.Parse("2000-01-01")}, host.Column("SELECT ProviderListLastUpdated FROM tblMelriVikOptions").Select(Function(d) CDate(d)))
            Assert.Empty(host.Column("SELECT ProviderName FROM tblSearchProviders"))
        End Using
    End Sub
End Class

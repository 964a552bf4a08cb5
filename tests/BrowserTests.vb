Imports IEHost

''' <summary>Registration, the toolbar, the context menu and provider search, through the browser stand-in.</summary>
<Collection("MelriVik")>
Public Class BrowserTests

    ''' <summary>
    ''' xUnit hands in the collection's single shared fixture. Nothing is kept, because the fixture
    ''' already pointed the add-on's service setting at the running service before any test of the
    ''' collection started.
    ''' </summary>
    Public Sub New(ByVal service As UpdateServiceFixture)
    End Sub

    ''' <summary>
    ''' Picks a client point inside the first occurrence of the text. It takes the character two
    ''' places after the start and moves 1 pixel right and 3 down, so the point lands inside that
    ''' glyph rather than on its corner. For text starting at index 40, the point is over character
    ''' 42.
    ''' </summary>
    Private Shared Function PointOver(ByVal browser As BrowserForm, ByVal text As String) As Drawing.Point
        Return browser.Page.GetPositionFromCharIndex(browser.Page.Text.IndexOf(text) + 2) + New Drawing.Size(1, 3)
    End Function

    ''' <summary>
    ''' Selects the first occurrence, right-clicks over it and returns the menu items as an array.
    ''' Tests can then index them, with item 0 being the separator, and match captions.
    ''' </summary>
    Private Shared Function SelectAndRightClick(ByVal browser As BrowserForm, ByVal text As String) As ToolStripItem()
        Dim start As Integer = browser.Page.Text.IndexOf(text)
        browser.Page.Select(start, text.Length)
        Return browser.ShowContextMenu(PointOver(browser, text)).Items.Cast(Of ToolStripItem)().ToArray()
    End Function

    ''' <summary>
    ''' Single throws unless exactly one caption ends with the given suffix, so a website or
    ''' "Multi-Provider Search" must pick out one item.
    ''' </summary>
    Private Shared Sub ClickItem(ByVal items As ToolStripItem(), ByVal endOfCaption As String)
        items.Single(Function(i) i.Text.EndsWith(endOfCaption)).PerformClick()
    End Sub

    <Fact>
    Public Sub ARegisteredModuleIsCreatedAndConnectedByTheNextBrowserStartAndAnUnregisteredOneIsNot()
        Using host As New TestHost
            ' No names are ticked, yet the first connect still inserts every provider from the
            ' service, which the count below checks.
            host.StartWithProviders()
            Assert.IsType(Of IEModule)(host.Browser.Modules.Single())
            Assert.Equal(9, host.Column("SELECT ProviderName FROM tblSearchProviders").Count)
            Assert.IsType(Of MelriVikToolBar)(host.Browser.Toolbars.Single())

            ' Passing False unregisters the assembly, and a browser started afterwards must load
            ' neither the module nor its toolbar.
            CallRegistrationFunctions(GetType(IEModule).Assembly, False)
            Using unregistered As New BrowserForm(Path.Combine(TestHost.Root, "stubs/IEHost/sample.html"))
                unregistered.Start()
                Assert.Empty(unregistered.Modules)
                Assert.Empty(unregistered.Toolbars)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub TheToolbarButtonsOpenTheOptionsWindowOnTheirTabs()
        Using host As New TestHost
            host.StartWithProviders()
            Dim bar As MelriVikToolBar = CType(host.Browser.Toolbars.Single(), MelriVikToolBar)
            ' Each button is paired with the tab index it must open: 0, 1 and 2.
            For Each pair In {Tuple.Create(bar.btnMelriVik, 0), Tuple.Create(bar.btnMelriVikProviders, 1), Tuple.Create(bar.btnMelriVikOptions, 2)}
                pair.Item1.PerformClick()
                ' CheckFormLoaded.Forms holds the open options windows. Single would fail if the
                ' previous iteration's window were still registered, which is why each window is
                ' closed at the end of the loop.
                Dim window As frmMultiSearch = CType(CheckFormLoaded.Forms.Values.Single(), frmMultiSearch)
                Assert.True(window.Visible)
                Assert.Equal(pair.Item2, window.tabMelriVikAdv.SelectedIndex)
                window.btnClose.PerformClick()
            Next

            ' Hover and leave are raised through the protected handlers. The button shows Popup
            ' while hovered and returns to Flat afterwards.
            TestHost.Raise(bar.btnMelriVikOptions, "OnMouseHover", EventArgs.Empty)
            Assert.Equal(FlatStyle.Popup, bar.btnMelriVikOptions.FlatStyle)
            TestHost.Raise(bar.btnMelriVikOptions, "OnMouseLeave", EventArgs.Empty)
            Assert.Equal(FlatStyle.Flat, bar.btnMelriVikOptions.FlatStyle)
        End Using
    End Sub

    <Fact>
    Public Sub TheMenuListsTheTopSelectedProvidersOfTheLocaleInPositionOrderWithTheTextCut()
        Using host As New TestHost
            host.StartWithProviders("WebFind", "NewsDesk", "ShopMart", "RecipeBox")
            ' Position 0 puts ShopMart ahead of WebFind, so the menu order is checked against
            ' ProviderPosition rather than insertion order.
            host.Execute("UPDATE tblSearchProviders SET ProviderPosition = 0 WHERE ProviderName = 'ShopMart'")
            ' TrainTimes has the lowest position and is ticked, yet must not appear, because its
            ' locale differs from that of the providers the first connect inserted.
            host.Execute("INSERT INTO tblSearchProviders (ProviderName, ProviderURL, ProviderWebSite, ProviderLocale, ProviderPosition, ProviderSelected, ProviderImageName) VALUES ('TrainTimes', 'x', 'www.traintimes.example', 1, -1, TRUE, 'traintimes.png')")
            ' Four providers are ticked and the limit is 3, so RecipeBox, the last by position, is
            ' left out.
            host.Execute("UPDATE tblMelriVikOptions SET DisplaySearchProvidersNo = 3")

            Dim items As ToolStripItem() = SelectAndRightClick(host.Browser, "Internet Explorer stand-in sample page.")

            Assert.IsType(Of ToolStripSeparator)(items(0))
            ' The 39-character selection is shown as its first 25 characters followed by three
            ' dots.
            Dim caption As String = " Search for 'Internet Explorer stand-i...' on "
            ' After the separator come the three providers by position, and the multi-provider
            ' item comes last.
            Assert.Equal({caption & "www.shopmart.example", caption & "www.webfind.example", caption & "www.newsdesk.example", " Perform MelriVik Multi-Provider Search"},
                         items.Skip(1).Select(Function(i) i.Text))
            Assert.All(items.Skip(1), Sub(i) Assert.NotNull(i.Image))
        End Using
    End Sub

    <Fact>
    Public Sub WithNoTextTheSeparatorIsHiddenAndTheItemsAreRemoved()
        Using host As New TestHost
            host.StartWithProviders("WebFind")
            ' The first right-click fills the menu, so the second one below has items to remove.
            SelectAndRightClick(host.Browser, "sample page")
            host.Browser.Page.Select(0, 0)

            ' The selection is cleared and the point is over plain text, so there is nothing to
            ' search.
            Dim menu As ContextMenuStrip = host.Browser.ShowContextMenu(PointOver(host.Browser, "sample page"))

            Assert.Empty(menu.Items)
            ' The add-on's single context-menu entry is hidden rather than removed.
            Assert.False(host.AddOn.ContextMenu.Single().Visible)
        End Using
    End Sub

    <Fact>
    Public Sub WithNothingSelectedTheLinkUnderThePointerIsSearched()
        Using host As New TestHost
            host.StartWithProviders("WebFind")
            ' With no selection, the text of the link under the point supplies the search words.
            host.Browser.Page.Select(0, 0)

            Dim items = host.Browser.ShowContextMenu(PointOver(host.Browser, "renewable energy news")).Items.Cast(Of ToolStripItem)()

            ' Item 0 is the separator, so the first provider item is at index 1.
            Assert.Equal(" Search for 'renewable energy news' on www.webfind.example", items(1).Text)
        End Using
    End Sub

    <Fact>
    Public Sub AProviderItemOpensItsSearchInANewTabWithMyIDOrPercentTwentyForProviderSeven()
        Using host As New TestHost
            host.StartWithProviders("ShopMart", "OpenWiki US")
            ' Confirms that OpenWiki US has ID 7, the provider whose URL joins words with %20
            ' instead of +.
            Assert.Equal({"OpenWiki US"}, host.Column("SELECT ProviderName FROM tblSearchProviders WHERE ProviderID = 7"))

            ClickItem(SelectAndRightClick(host.Browser, "climate change"), "www.shopmart.example")
            ClickItem(SelectAndRightClick(host.Browser, "solar power"), "us.openwiki.example")

            ' ShopMart's URL gains its stored MyID suffix. Each search opens a tab titled with its
            ' URL, after the page's own tab, which Skip(1) leaves out.
            Assert.Equal({"http://www.shopmart.example/s?k=climate+change&tag=melrivik-20", "http://us.openwiki.example/wiki/solar%20power"},
                         host.Browser.Tabs.TabPages.Cast(Of TabPage)().Skip(1).Select(Function(t) t.Text))
        End Using
    End Sub

    <Fact>
    Public Sub BeforeIE7AProviderItemOpensANewWindow()
        Using host As New TestHost
            ' StartBrowser is called directly here, so the new-providers prompt has to be switched
            ' off by hand first.
            host.Execute("UPDATE tblMelriVikOptions SET PromptNewProviders = FALSE")
            ' Version 6 makes provider searches open new windows instead of tabs.
            host.StartBrowser(6)
            ' WebFind is ticked only after start, because the provider rows exist only once the
            ' first connect has inserted them.
            host.Execute("UPDATE tblSearchProviders SET ProviderSelected = TRUE WHERE ProviderName = 'WebFind'")

            ClickItem(SelectAndRightClick(host.Browser, "climate change"), "www.webfind.example")

            ' Only the page's own tab remains, and the result window is found among the open forms
            ' by its URL title.
            Assert.Equal(1, host.Browser.Tabs.TabCount)
            Assert.Contains("http://www.webfind.example/search?q=climate+change", Application.OpenForms.Cast(Of Form)().Select(Function(f) f.Text))
        End Using
    End Sub

    <Fact>
    Public Sub TheMultiProviderItemOpensTheOptionsWindowWithTheText()
        Using host As New TestHost
            host.StartWithProviders("WebFind")

            ClickItem(SelectAndRightClick(host.Browser, "solar power"), "Multi-Provider Search")

            ' The options window opens on the search tab with the selected text already entered.
            Dim window As frmMultiSearch = CType(CheckFormLoaded.Forms.Values.Single(), frmMultiSearch)
            Assert.Equal(0, window.tabMelriVikAdv.SelectedIndex)
            Assert.Equal("solar power", window.txbSearchWord.Text)
        End Using
    End Sub
End Class

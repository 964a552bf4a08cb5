Imports IEHost

''' <summary>The options window, opened through IEModule as the browser stand-in joins it.</summary>
<Collection("MelriVik")>
Public Class OptionsTests

    ''' <summary>
    ''' Receives the shared fixture only, because the service setting is already in place.
    ''' </summary>
    Public Sub New(ByVal service As UpdateServiceFixture)
    End Sub

    ''' <summary>
    ''' Opens the add-on's options window on the given tab. DoEvents lets pending window messages
    ''' run so the window is loaded before the add-on's frmMSearch field is read.
    ''' </summary>
    Private Shared Function Options(ByVal host As TestHost, ByVal tab As Integer) As frmMultiSearch
        host.AddOn.LaunchSearchForm(tab)
        Application.DoEvents()
        Return host.AddOn.frmMSearch
    End Function

    ''' <summary>
    ''' The list view captions, in display order.
    ''' </summary>
    Private Shared Function Listed(ByVal window As frmMultiSearch) As String()
        Return window.lstvProviders.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
    End Function

    ''' <summary>
    ''' The result tab titles, which are the search URLs, without the page's own first tab.
    ''' </summary>
    Private Shared Function ResultTabs(ByVal host As TestHost) As String()
        Return host.Browser.Tabs.TabPages.Cast(Of TabPage)().Skip(1).Select(Function(t) t.Text).ToArray()
    End Function

    <Fact>
    Public Sub TheSearchTabListsTheSelectedProvidersAndSearchesTheTickedOnes()
        Using host As New TestHost
            host.StartWithProviders("WebFind", "NewsDesk", "ShopMart")
            ' ShopMart is moved to position 0, so it must be listed first.
            host.Execute("UPDATE tblSearchProviders SET ProviderPosition = 0 WHERE ProviderName = 'ShopMart'")
            ' TrainTimes is ticked but has a different locale, so the list must leave it out.
            host.Execute("INSERT INTO tblSearchProviders (ProviderName, ProviderURL, ProviderWebSite, ProviderLocale, ProviderPosition, ProviderSelected, ProviderImageName) VALUES ('TrainTimes', 'x', 'www.traintimes.example', 1, 100, TRUE, 'traintimes.png')")
            ' Selects the 11 characters of "solar power", so the multi-provider item carries that
            ' text into the window.
            host.Browser.Page.Select(host.Browser.Page.Text.IndexOf("solar power"), 11)
            ' The last menu item is the multi-provider search, which opens the window on its
            ' search tab.
            host.Browser.ShowContextMenu(Drawing.Point.Empty).Items.Cast(Of ToolStripItem)().Last().PerformClick()
            Dim window As frmMultiSearch = host.AddOn.frmMSearch

            Assert.Equal({" Search www.shopmart.example", " Search www.webfind.example", " Search www.newsdesk.example"}, Listed(window))
            ' Opening the search tab renumbers the listed providers from 1, so ShopMart's position
            ' 0 becomes 1.
            Assert.Equal({"1", "2", "3"}, host.Column("SELECT ProviderPosition FROM tblSearchProviders WHERE ProviderSelected AND ProviderLocale <> 1 ORDER BY ProviderPosition"))
            ' Each list item has an icon from the image list.
            Assert.All(window.lstvProviders.Items.Cast(Of ListViewItem)(), Sub(i) Assert.True(i.ImageIndex >= 0))
            Assert.Equal("solar power", window.txbSearchWord.Text)
            ' The notice text comes from the service's data for the United States.
            Assert.Equal("New this week for the United States: RecipeBox recipe search.", window.rtxReqProvider.Text)
            ' Searching needs at least one ticked provider and non-empty text. Each change below
            ' switches the button accordingly.
            Assert.False(window.btnMelriVikSearch.Enabled)

            window.lstvProviders.Items(0).Checked = True
            Assert.True(window.btnMelriVikSearch.Enabled)
            window.txbSearchWord.Text = ""
            Assert.False(window.btnMelriVikSearch.Enabled)
            window.txbSearchWord.Text = "wind farm"
            ' Items 0 and 2 are ShopMart and NewsDesk, and WebFind stays unticked.
            window.lstvProviders.Items(2).Checked = True
            window.btnMelriVikSearch.PerformClick()

            ' There is one tab per ticked provider, in list order, and ShopMart's URL carries its
            ' MyID suffix.
            Assert.Equal({"http://www.shopmart.example/s?k=wind+farm&tag=melrivik-20", "http://www.newsdesk.example/find?text=wind+farm"}, ResultTabs(host))
            ' Without CloseForm set, the window stays open after the search.
            Assert.True(window.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub WithCloseWindowOnTheWindowClosesAfterTheSearch()
        Using host As New TestHost
            host.StartWithProviders("WebFind")
            host.Execute("UPDATE tblMelriVikOptions SET CloseForm = TRUE")
            Dim window As frmMultiSearch = Options(host, 0)
            window.txbSearchWord.Text = "tides"
            window.lstvProviders.Items(0).Checked = True

            window.btnMelriVikSearch.PerformClick()

            Assert.Equal({"http://www.webfind.example/search?q=tides"}, ResultTabs(host))
            ' The window is hidden and removed from CheckFormLoaded.Forms, so the next launch
            ' would build a new one.
            Assert.False(window.Visible)
            Assert.Empty(CheckFormLoaded.Forms)
        End Using
    End Sub

    <Fact>
    Public Sub UpAndDownSwapPositionsAndEnableByPosition()
        Using host As New TestHost
            host.StartWithProviders("WebFind", "NewsDesk", "ShopMart")
            Dim window As frmMultiSearch = Options(host, 0)
            Dim list As ListView = window.lstvProviders

            ' NewsDesk sits at index 1 of WebFind, NewsDesk, ShopMart. It is at neither end, so
            ' both buttons are enabled.
            list.Items(1).Selected = True
            Assert.True(window.btnProviderUP.Enabled AndAlso window.btnProviderDown.Enabled)
            ' Up swaps NewsDesk with WebFind both in the list and in ProviderPosition, and the
            ' selection follows NewsDesk to index 0.
            window.btnProviderUP.PerformClick()

            Assert.Equal({" Search www.newsdesk.example", " Search www.webfind.example", " Search www.shopmart.example"}, Listed(window))
            Assert.Equal({"NewsDesk", "WebFind", "ShopMart"}, host.Column("SELECT ProviderName FROM tblSearchProviders WHERE ProviderSelected ORDER BY ProviderPosition"))
            ' At the top, Up is disabled and Down is enabled.
            Assert.False(window.btnProviderUP.Enabled)
            Assert.True(window.btnProviderDown.Enabled)

            ' Two Down clicks take NewsDesk from index 0 to the bottom at index 2, where Down is
            ' disabled.
            window.btnProviderDown.PerformClick()
            window.btnProviderDown.PerformClick()
            Assert.Equal({"WebFind", "ShopMart", "NewsDesk"}, host.Column("SELECT ProviderName FROM tblSearchProviders WHERE ProviderSelected ORDER BY ProviderPosition"))
            Assert.Equal(2, list.SelectedItems(0).Index)
            Assert.True(window.btnProviderUP.Enabled)
            Assert.False(window.btnProviderDown.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub TheManageTabTicksFromTheDatabaseAndSavesEachTick()
        Using host As New TestHost
            host.StartWithProviders("WebFind")
            Dim window As frmMultiSearch = Options(host, 1)
            Dim grid As DataGridView = window.dgrdProviders
            ' Grid column 1 holds the website and column 3 holds the tick.
            Dim row As Func(Of String, DataGridViewRow) = Function(site) grid.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells(1).Value) = site)

            Assert.Equal(9, grid.Rows.Count)
            Assert.Equal({"www.webfind.example"}, grid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) CBool(r.Cells(3).Value)).Select(Function(r) CStr(r.Cells(1).Value)))
            Assert.False(window.chkAllProviders.Checked)

            ' The current cell is set first, because the click is raised for that cell's row and
            ' column 3.
            grid.CurrentCell = row("www.lexicon.example").Cells(3)
            TestHost.Raise(grid, "OnCellContentClick", New DataGridViewCellEventArgs(3, grid.CurrentCell.RowIndex))
            ' Ticking Lexicon is saved at once and gives it position 10, after the nine existing
            ' positions.
            Assert.Equal({"1|10"}, host.Column("SELECT ProviderSelected || '|' || ProviderPosition FROM tblSearchProviders WHERE ProviderName = 'Lexicon'"))

            ' The check-all box ticks every provider in the database.
            TestHost.Raise(window.chkAllProviders, "OnClick", EventArgs.Empty)
            Assert.Equal({"1"}, host.Column("SELECT DISTINCT ProviderSelected + 0 FROM tblSearchProviders"))
            Assert.True(window.chkAllProviders.Checked)

            ' Switching to the search tab renumbers all positions from 1 to 9, closing the gap
            ' that Lexicon's 10 left, and lists all nine ticked providers.
            window.tabMelriVikAdv.SelectedIndex = 0
            Assert.Equal(Enumerable.Range(1, 9).Select(Function(i) i.ToString()), host.Column("SELECT ProviderPosition FROM tblSearchProviders ORDER BY ProviderPosition"))
            Assert.Equal(9, window.lstvProviders.Items.Count)

            ' Back on the manage tab, the same box now unticks every provider.
            window.tabMelriVikAdv.SelectedIndex = 1
            TestHost.Raise(window.chkAllProviders, "OnClick", EventArgs.Empty)
            Assert.Equal({"0"}, host.Column("SELECT DISTINCT ProviderSelected + 0 FROM tblSearchProviders"))
        End Using
    End Sub

    <Fact>
    Public Sub UserOptionsAreSavedAndShownNextTimeAndShowTopLimitsTheMenu()
        Using host As New TestHost
            host.StartWithProviders("WebFind", "NewsDesk", "ShopMart")
            Dim window As frmMultiSearch = Options(host, 2)
            ' The values read from the database are tooltips on and a top limit of 10.
            Assert.True(window.chkToolTip.Checked)
            Assert.Equal("10", window.cmbTopProviders.Text)

            ' Each raised click toggles its box, so the saved values below become tooltips off,
            ' with auto-close and prompt on.
            TestHost.Raise(window.chkToolTip, "OnClick", EventArgs.Empty)
            TestHost.Raise(window.chkAutoCloseForm, "OnClick", EventArgs.Empty)
            TestHost.Raise(window.chkPromptNewProviders, "OnClick", EventArgs.Empty)
            window.cmbTopProviders.Text = "2"
            ' The top limit is stored when its box loses focus.
            TestHost.Raise(window.cmbTopProviders, "OnLostFocus", EventArgs.Empty)
            window.btnClose.PerformClick()

            ' Adding 0 makes SQLite print the Boolean columns as 0 or 1.
            Assert.Equal({"0|1|1|2"}, host.Column("SELECT (EnableToolTips + 0) || '|' || (CloseForm + 0) || '|' || (PromptNewProviders + 0) || '|' || DisplaySearchProvidersNo FROM tblMelriVikOptions"))
            window = Options(host, 2)
            Assert.False(window.chkToolTip.Checked)
            Assert.True(window.chkAutoCloseForm.Checked)
            Assert.True(window.chkPromptNewProviders.Checked)
            Assert.Equal("2", window.cmbTopProviders.Text)
            window.btnClose.PerformClick()

            ' Selects the first 8 characters. With the limit now 2, the menu holds the separator,
            ' two providers and the multi-provider item.
            host.Browser.Page.Select(0, 8)
            Assert.Equal(4, host.Browser.ShowContextMenu(Drawing.Point.Empty).Items.Count)

            ' A NULL limit shows as an empty box. Leaving the empty box stores NULL again, which
            ' Column reads as an empty string.
            host.Execute("UPDATE tblMelriVikOptions SET DisplaySearchProvidersNo = NULL")
            window = Options(host, 2)
            Assert.Equal("", window.cmbTopProviders.Text)
            TestHost.Raise(window.cmbTopProviders, "OnLostFocus", EventArgs.Empty)
            Assert.Equal({""}, host.Column("SELECT DisplaySearchProvidersNo FROM tblMelriVikOptions"))
        End Using
    End Sub

    <Fact>
    Public Sub OneOptionsWindowAtATimeAndClosingItOrItsTabFreesIt()
        Using host As New TestHost
            host.StartWithProviders("WebFind")
            Dim first As frmMultiSearch = Options(host, 0)
            ' A second launch returns the same window and leaves it on its current tab, 0, instead
            ' of switching to 1.
            Assert.Same(first, Options(host, 1))
            Assert.Equal(0, first.tabMelriVikAdv.SelectedIndex)

            ' The close button frees the window, so the next launch builds a new one. Close()
            ' below does the same.
            first.btnClose.PerformClick()
            Dim second As frmMultiSearch = Options(host, 1)
            Assert.NotSame(first, second)

            second.Close()
            Dim third As frmMultiSearch = Options(host, 0)
            Assert.NotSame(second, third)

            third.txbSearchWord.Text = "tides"
            third.lstvProviders.Items(0).Checked = True
            third.btnMelriVikSearch.PerformClick()
            ' Closing the result tab that the search opened also frees the window, leaving no
            ' registered window.
            host.Browser.CloseTab(host.Browser.Tabs.TabPages(1))
            Assert.Empty(CheckFormLoaded.Forms)
            Assert.NotSame(third, Options(host, 2))
        End Using
    End Sub

    <Fact>
    Public Sub AFailureToOpenALinkIsSwallowed()
        Using host As New TestHost
            host.StartWithProviders()
            Dim bar As MelriVikToolBar = CType(host.Browser.Toolbars.Single(), MelriVikToolBar)
            ' Each of these clicks tries to open a link. A failure to open it must be swallowed,
            ' so the test passes as long as no exception escapes.
            TestHost.Raise(bar.PictureBox1, "OnClick", EventArgs.Empty)
            Dim window As frmMultiSearch = Options(host, 2)
            TestHost.Raise(window.imgMelriVik, "OnClick", EventArgs.Empty)
            TestHost.Raise(window.lnkSupport, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(window.lnkSupport.Links(0)))
        End Using
    End Sub
End Class

Imports System.Configuration.Install

''' <summary>The setup's installer class shows frmLocale, which stores the confirmed locale.</summary>
<Collection("MelriVik")>
Public Class SetupTests

    ''' <summary>
    ''' Queues a one-time answer for frmLocale that picks the United States or the United Kingdom
    ''' and presses Next.
    ''' </summary>
    Private Shared Sub ClickNext(ByVal host As TestHost, ByVal unitedStates As Boolean)
        host.WhenShown(Function(f) TypeOf f Is frmLocale,
                       Sub(f)
                           Dim locale As frmLocale = CType(f, frmLocale)
                           ' Both buttons are set, so the choice does not depend on the form's
                           ' default selection.
                           locale.rbtnUS.Checked = unitedStates
                           locale.rbtnUK.Checked = Not unitedStates
                           locale.btnLocaleNext.PerformClick()
                       End Sub)
    End Sub

    ''' <summary>Runs the installer; once a message box is answered and none is open, closes frmLocale and tells whether it was still open.</summary>
    Private Shared Function InstallLeavesTheFormOpen(ByVal host As TestHost, ByVal answered As List(Of String)) As Boolean
        Dim stillOpen As Boolean
        ' Matches only once at least one box has been answered and none is showing, so the form is
        ' checked after the confirmation has been handled. Its visibility is read before it is
        ' closed.
        host.WhenShown(Function(f) TypeOf f Is frmLocale AndAlso answered.Count > 0 AndAlso Not Application.OpenForms.Cast(Of Form)().Any(Function(o) o.GetType().Name = "MessageBoxForm"),
                       Sub(f)
                           stillOpen = f.Visible
                           f.Close()
                       End Sub)
        ' Install shows frmLocale, which the queued handlers answer and then close.
        Call New MelriVikInstaller().Install(New Hashtable)
        Return stillOpen
    End Function

    <Theory>
    <InlineData(True, "2")>
    <InlineData(False, "1")>
    Public Sub YesStoresTheLocaleAndCopiesTheDataFolderToLocalLow(ByVal unitedStates As Boolean, ByVal stored As String)
        ' The data folder is placed under Roaming, so confirming must copy it to the matching
        ' LocalLow folder.
        Using host As New TestHost("Roaming")
            ' Set to zero first, so the stored value proves that the write happened.
            host.Execute("UPDATE tblMelriVikOptions SET UserLocale = 0")
            ClickNext(host, unitedStates)
            host.AnswerMessageBox("Yes")

            Call New MelriVikInstaller().Install(New Hashtable)

            ' The United States is stored as 2 and the United Kingdom as 1.
            Assert.Equal({stored}, host.Column("SELECT UserLocale FROM tblMelriVikOptions"))
            Dim copy As String = host.DataFolder.Replace("Roaming", "LocalLow")
            Assert.True(File.Exists(Path.Combine(copy, "MelriVik.mdb")))
            Assert.True(File.Exists(Path.Combine(copy, "earth_view.png")))
        End Using
    End Sub

    <Fact>
    Public Sub NoSavesNothingAndLeavesTheFormOpen()
        Using host As New TestHost("Roaming")
            host.Execute("UPDATE tblMelriVikOptions SET UserLocale = 0")
            Dim answered As New List(Of String)
            ClickNext(host, True)
            ' Answering No keeps frmLocale open, stores nothing and copies nothing.
            host.AnswerMessageBox("No", answered)

            Assert.True(InstallLeavesTheFormOpen(host, answered))
            Assert.Equal({"Confirm Locale Selection"}, answered)
            Assert.Equal({"0"}, host.Column("SELECT UserLocale FROM tblMelriVikOptions"))
            Assert.False(Directory.Exists(host.DataFolder.Replace("Roaming", "LocalLow")))
        End Using
    End Sub

    <Fact>
    Public Sub YesWithTheDatabaseMissingTellsTheUserAndLeavesTheFormOpen()
        Using host As New TestHost("Roaming")
            ' Without the database file, confirming must end in an error box.
            File.Delete(Path.Combine(host.DataFolder, "MelriVik.mdb"))
            Dim answered As New List(Of String)
            ClickNext(host, True)
            host.AnswerMessageBox("Yes", answered)
            ' Answers the second box, the locale error, only after the confirmation has been
            ' recorded, and keeps its caption.
            host.WhenShown(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso answered.Count = 1,
                           Sub(f)
                               answered.Add(f.Text)
                               f.Close()
                           End Sub)

            Assert.True(InstallLeavesTheFormOpen(host, answered))
            ' Both captions are recorded in order, and no LocalLow copy is made.
            Assert.Equal({"Confirm Locale Selection", "MelriVik Locale Error"}, answered)
            Assert.False(Directory.Exists(host.DataFolder.Replace("Roaming", "LocalLow")))
        End Using
    End Sub
End Class

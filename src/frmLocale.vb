Public Class frmLocale

    Private Sub btnLocaleNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLocaleNext.Click
        Try

            Dim DataPath As String
            DataPath = System.Environment.GetFolderPath( _
                        Environment.SpecialFolder.ApplicationData)

            Dim conn As New OleDb.OleDbConnection
            Dim cmd As New OleDb.OleDbCommand
            Dim strSQL As String
            Dim Locale As String
            Dim intLocale As Integer

            strSQL = "UPDATE tblMelriVikOptions SET UserLocale ="
            ' Any state other than US checked is saved as United Kingdom.
            If rbtnUS.Checked = True Then
                Locale = "United States"
                intLocale = 2
            Else
                Locale = "United Kingdom"
                intLocale = 1
            End If
            Dim result As MsgBoxResult
            result = MsgBox("Your Selected MelriVik Locale is '" & Locale & _
            "'. Please Confirm your Choice?", _
            MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirm Locale Selection")

            If result = MsgBoxResult.Yes Then

                With conn
                    .ConnectionString = _
                "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                "Data Source=" & DataPath & "\DALTETEC Development Ltd\MelriVik\MelriVik.mdb;" & _
                "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
                    ' If Open throws, the Catch tells the user and ends the handler, so the form
                    ' stays open and no copy or link follows.
                    .Open()
                End With

                Try
                    If conn.State = ConnectionState.Open Then
                        With cmd
                            ' The SQL text ends with "=", so the integer is appended directly. US
                            ' stores 2 and UK stores 1, giving "UPDATE tblMelriVikOptions SET
                            ' UserLocale =2" for US.
                            .CommandText = strSQL & intLocale
                            .Connection = conn
                            .ExecuteNonQuery()
                        End With
                    End If
                Finally
                    cmd.Dispose()
                    conn.Close()
                    conn.Dispose()
                End Try

                ' The handler keeps running after Close, so the copy below happens after the
                ' update and picks up the .mdb with the new locale.
                Me.Close()


                'Our Temp Path Returns The Path To Vista's Roaming Appdata Folder
                'So We Need To Check If This Is Roaming If So Set String To Local Low
                'And Then Copy Our Directory To Vista's LocalLow Folder, As In Vista
                'That Is Where We Store The Toolbar Files
                If InStr(DataPath, "Roaming", CompareMethod.Text) > 0 Then
                    Dim LocalLowPath As String
                    ' A count of -1 replaces every match, ignoring case, e.g.
                    ' "...\AppData\Roaming" becomes "...\AppData\LocalLow".
                    LocalLowPath = Replace(DataPath, "Roaming", "LocalLow", 1, -1, Microsoft.VisualBasic. _
                    CompareMethod.Text)
                    If CopyDirectory(DataPath & "\DALTETEC Development Ltd", LocalLowPath & "\DALTETEC Development Ltd") = False Then
                        MsgBox("Unable to copy the MelriVik data folder to " & LocalLowPath & ".", _
                        MsgBoxStyle.Exclamation, "MelriVik Setup Error")
                    End If
                End If

                Call VisitLink("http://www.searchtoolbar.example/hintsandtips.html")

            Else
                ' On No, nothing is saved and the form stays open for another choice.
                Me.Focus()
            End If

        Catch ex As Exception
            MsgBox("Unable to save your MelriVik locale: " & ex.Message, _
            MsgBoxStyle.Exclamation, "MelriVik Locale Error")
        End Try

    End Sub
    Sub VisitLink(ByVal Link As String)
        Try
            Call System.Diagnostics.Process.Start(Link)
        Catch ex As Exception
        End Try
    End Sub
    Public Function CopyDirectory(ByVal Src As String, ByVal Dest As String, _
    Optional ByVal bQuiet As Boolean = False) As Boolean

        Dim s As String, a() As String

        Try
            ' A \ will be added to the Dest folder, if neccessary
            If Dest.Substring(Dest.Length - 1, 1) <> System.IO.Path.DirectorySeparatorChar Then
                Dest &= System.IO.Path.DirectorySeparatorChar
            End If

            ' Create the copied folder if required
            If System.IO.Directory.Exists(Dest) = False Then
                System.IO.Directory.CreateDirectory(Dest)
            End If

            ' Get a list of entries in that folder
            a = System.IO.Directory.GetFileSystemEntries(Src)

            ' Work our way through the list recursively copying files and folders
            For Each s In a
                If System.IO.Directory.Exists(s) Then   ' It's a folder
                    If CopyDirectory(s, Dest & System.IO.Path.GetFileName(s), True) = False Then Return False
                Else                                    ' It's a file
                    ' Existing files are overwritten, so running this again refreshes the copy.
                    System.IO.File.Copy(s, Dest & System.IO.Path.GetFileName(s), True)
                End If
            Next

            Return True

        Catch ex As Exception
            ' Error caught - pass back function result as false
            Return False
        End Try
    End Function

    Private Sub frmLocale_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        WindowState = FormWindowState.Minimized
        TopMost = True
        WindowState = FormWindowState.Normal
        Me.Focus()
        Me.Focus()
    End Sub
End Class

' Copies track statistics and playlists from a property-list XML music library export into an
' existing SQLite song database, driven by buttons on this form. Button3 and Button4 store the two
' file paths in sPathXML and sPathDB. Button1 runs xmldataset, which fills three shared DataTables
' (tracks, playlists, and playlist-to-track links) and binds them to grids. Button2 runs
' updateMCDB, which matches each track to a database song by file path, writes the chosen fields
' and records the matched SongID in the track row. Button5 runs importPlaylist, which needs those
' recorded SongIDs to add any songs, so the tabs and Button6 appear only as each earlier step
' finishes.
Imports System.Xml
Imports System.Xml.XPath

Imports Finisar.SQLite

Imports System.Text
Imports System.IO


Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' One row per track, filled by xmldataset; updateMCDB later writes the Success and MusikCubeID
    ''' columns into these same rows.
    ''' </summary>
    Public myTable As DataTable
    ''' <summary>
    ''' One row per playlist. CopyToMusikCube defaults to True, and MusikCubeID is set by
    ''' importPlaylist once the playlist is inserted.
    ''' </summary>
    Public myPlaylists As DataTable
    ''' <summary>
    ''' Link rows pairing a playlist's PlaylistID with a track's iTunesID; importPlaylist joins them
    ''' back to myTable through iTunesID.
    ''' </summary>
    Public myPlaylistSongs As DataTable
    ''' <summary>
    ''' Set by Button3 and read by xmldataset; sPathDB is set by Button4 and read by both database
    ''' methods.
    ''' </summary>
    Public sPathXML As String
    Public sPathDB As String

    Private Sub DataGrid1_Navigate(ByVal sender As System.Object, ByVal ne As System.Windows.Forms.NavigateEventArgs)

    End Sub

    Private Sub xmldataset()

        ' With XmlResolver set to Nothing, external resources such as a DTD named in the DOCTYPE
        ' are not fetched while loading.
        Dim doc As XmlDocument = New XmlDocument()
        doc.XmlResolver = Nothing
        Dim node As XmlNode
        Dim childNodes As XmlNodeList

        ' If the first load fails, the file is copied to a temp file without its DOCTYPE line and
        ' loaded again. If that also fails, the error goes to the console and is thrown on, and the
        ' Button1 handler shows it as a message box.
        Try
            doc.Load(sPathXML)
        Catch
            Try

                ' The temp copy lives in the shared application data folder, and any leftover copy
                ' from an earlier run is deleted first.
                Dim tempFileName As String = Application.CommonAppDataPath + "\temp.xml"
                Dim lineIn As String
                Dim r As StreamReader

                If File.Exists(tempFileName) Then File.Delete(tempFileName)
                r = New StreamReader(sPathXML)
                Dim w As StreamWriter = New StreamWriter(tempFileName)
                ' Peek returns -1 at end of file, so every line is read. Only lines that begin
                ' with the DOCTYPE text are dropped.
                While r.Peek >= 0
                    lineIn = r.ReadLine
                    If Not lineIn.StartsWith("<!DOCTYPE") Then
                        w.WriteLine(lineIn)
                    End If
                End While
                w.Close()
                r.Close()
                doc.Load(tempFileName)

            Catch e As Exception
                Console.WriteLine("The process failed: {0}", e.ToString())
                Throw
            End Try
        End Try

        Dim nsmgr As XmlNamespaceManager = New XmlNamespaceManager(doc.NameTable)
        nsmgr.AddNamespace("plist", "http://www.apple.com/DTDs/PropertyList-1.0.dtd")
        ' Selects the first dict nested in the top-level dict, whose children are key elements
        ' each followed by a dict describing one track. If it is missing, node is Nothing and the
        ' next line throws, which reaches Button1's message box.
        node = doc.SelectSingleNode("//plist/dict/dict", nsmgr)
        childNodes = node.ChildNodes

        Try

            ' The table is rebuilt from scratch on every call, so loading again replaces earlier
            ' results rather than adding to them.
            myTable = New DataTable("My Table")

            Dim nArtist As DataColumn = New DataColumn("Artist")
            nArtist.DataType = System.Type.GetType("System.String")
            myTable.Columns.Add(nArtist)

            Dim nSong As DataColumn = New DataColumn("Song")
            nSong.DataType = System.Type.GetType("System.String")
            myTable.Columns.Add(nSong)

            Dim nDateAdded As DataColumn = New DataColumn("DateAdded")
            nDateAdded.DataType = System.Type.GetType("System.DateTime")
            myTable.Columns.Add(nDateAdded)

            Dim nLastPlayed As DataColumn = New DataColumn("LastPlayed")
            nLastPlayed.DataType = System.Type.GetType("System.DateTime")
            myTable.Columns.Add(nLastPlayed)

            Dim nPlayCount As DataColumn = New DataColumn("PlayCount")
            nPlayCount.DataType = System.Type.GetType("System.Int32")
            myTable.Columns.Add(nPlayCount)

            Dim nRating As DataColumn = New DataColumn("Rating")
            nRating.DataType = System.Type.GetType("System.Int32")
            myTable.Columns.Add(nRating)

            Dim nFile As DataColumn = New DataColumn("File")
            nFile.DataType = System.Type.GetType("System.String")
            myTable.Columns.Add(nFile)

            Dim nItunesID As DataColumn = New DataColumn("iTunesID")
            nItunesID.DataType = System.Type.GetType("System.Int32")
            myTable.Columns.Add(nItunesID)

            Dim nMusikcubeID As DataColumn = New DataColumn("MusikCubeID")
            nMusikcubeID.DataType = System.Type.GetType("System.Int32")
            myTable.Columns.Add(nMusikcubeID)

            Dim nSuccess As DataColumn = New DataColumn("Success")
            nSuccess.DataType = System.Type.GetType("System.Boolean")
            ' Rows start as not migrated; updateMCDB sets True only when a database song with the
            ' same file path is found.
            nSuccess.DefaultValue = False
            myTable.Columns.Add(nSuccess)

            Dim i As Integer = 0
            ' The maximum counts every child node, key elements included, because i advances for
            ' each child and not only for each track dict.
            ProgressBar1.Maximum = childNodes.Count

            For Each node In childNodes
                ' Create a new row for our table
                If node.Name = "dict" Then
                    Dim MyRow As DataRow = myTable.NewRow()
                    Dim sub1 As XmlNode
                    sub1 = node.SelectSingleNode("key[.='Artist']", nsmgr)
                    If Not sub1 Is Nothing Then
                        MyRow("Artist") = sub1.NextSibling.InnerText
                    End If
                    sub1 = node.SelectSingleNode("key[.='Name']", nsmgr)
                    If Not sub1 Is Nothing Then
                        MyRow("Song") = sub1.NextSibling.InnerText
                    End If
                    sub1 = node.SelectSingleNode("key[.='Date Added']", nsmgr)
                    If Not sub1 Is Nothing Then
                        MyRow("DateAdded") = sub1.NextSibling.InnerText
                    End If
                    sub1 = node.SelectSingleNode("key[.='Play Date UTC']", nsmgr)
                    If Not sub1 Is Nothing Then
                        MyRow("LastPlayed") = sub1.NextSibling.InnerText
                    End If
                    sub1 = node.SelectSingleNode("key[.='Play Count']", nsmgr)
                    If Not sub1 Is Nothing Then
                        MyRow("PlayCount") = sub1.NextSibling.InnerText
                    End If
                    sub1 = node.SelectSingleNode("key[.='Rating']", nsmgr)
                    If Not sub1 Is Nothing Then
                        ' The rating text is divided by 20, so a stored 80 becomes 4 and 100
                        ' becomes 5.
                        MyRow("Rating") = System.Convert.ToInt16(sub1.NextSibling.InnerText) / 20
                    End If
                    sub1 = node.SelectSingleNode("key[.='Location']", nsmgr)
                    If Not sub1 Is Nothing Then
                        ' The Location text is passed through basemodule.UTF8Decode before
                        ' storing, and updateMCDB compares that result with the database
                        ' filenames.
                        MyRow("File") = basemodule.UTF8Decode(sub1.NextSibling.InnerText.ToString)
                    End If
                    sub1 = node.SelectSingleNode("key[.='Track ID']", nsmgr)
                    If Not sub1 Is Nothing Then
                        MyRow("iTunesID") = sub1.NextSibling.InnerText
                    End If

                    ' Add this row to our table
                    myTable.Rows.Add(MyRow)
                End If
                i = i + 1
                ProgressBar1.Value = i
            Next

            ProgressBar1.Value = 0

            ' The first array in the top-level dict holds one dict per playlist. Its own nested
            ' array lists the playlist's tracks by Track ID.
            node = doc.SelectSingleNode("//plist/dict/array", nsmgr)
            childNodes = node.ChildNodes

            'Need playlists
            myPlaylists = New DataTable("My Playlists")
            'and playlist songs
            myPlaylistSongs = New DataTable("My Playlistsongs")

            Dim nPlaylistID As DataColumn = New DataColumn("PlaylistID")
            nPlaylistID.DataType = System.Type.GetType("System.Int32")
            myPlaylists.Columns.Add(nPlaylistID)

            'And linked piont
            Dim nPlaylistIDsongs As DataColumn = New DataColumn("PlaylistID")
            nPlaylistIDsongs.DataType = System.Type.GetType("System.Int32")
            myPlaylistSongs.Columns.Add(nPlaylistIDsongs)

            Dim nPlaylistName As DataColumn = New DataColumn("Name")
            nPlaylistName.DataType = System.Type.GetType("System.String")
            myPlaylists.Columns.Add(nPlaylistName)

            Dim nPlaylistCopy As DataColumn = New DataColumn("CopyToMusikCube")
            nPlaylistCopy.DataType = System.Type.GetType("System.Boolean")
            ' Every playlist is marked for copying by default. The playlists grid is not set
            ' read-only, so the user can clear the flag before Button5.
            nPlaylistCopy.DefaultValue = True
            myPlaylists.Columns.Add(nPlaylistCopy)

            Dim nPlaylistMCID As DataColumn = New DataColumn("MusikCubeID")
            nPlaylistMCID.DataType = System.Type.GetType("System.Int32")
            myPlaylists.Columns.Add(nPlaylistMCID)

            Dim nPlaylistsongItunesID As DataColumn = New DataColumn("iTunesID")
            nPlaylistsongItunesID.DataType = System.Type.GetType("System.Int32")
            myPlaylistSongs.Columns.Add(nPlaylistsongItunesID)

            ProgressBar1.Maximum = childNodes.Count
            i = 0
            For Each node In childNodes
                ' Create a new row for our table
                If node.Name = "dict" Then
                    Dim MyRow As DataRow = myPlaylists.NewRow()
                    Dim sub1 As XmlNode
                    sub1 = node.SelectSingleNode("key[.='Name']", nsmgr)
                    If Not sub1 Is Nothing Then
                        MyRow("Name") = sub1.NextSibling.InnerText
                    End If
                    sub1 = node.SelectSingleNode("key[.='Playlist ID']", nsmgr)
                    If Not sub1 Is Nothing Then
                        MyRow("PlaylistID") = sub1.NextSibling.InnerText
                    End If
                    ' Add this row to our table
                    myPlaylists.Rows.Add(MyRow)

                    'now parse the playlist songs using previous MyRow("PlaylistID")
                    sub1 = node.SelectSingleNode("array", nsmgr)
                    If Not sub1 Is Nothing Then
                        Dim songchildNodes As XmlNodeList
                        songchildNodes = sub1.ChildNodes
                        ' Each child is a dict holding a Track ID key. Children without one add no
                        ' row, and each added row copies the PlaylistID of the playlist row just
                        ' added.
                        For Each songnode As XmlNode In songchildNodes
                            Dim songRow As DataRow = myPlaylistSongs.NewRow()
                            ' sub1 is reused here. The loop still walks songchildNodes, which was
                            ' taken from the playlist's array above.
                            sub1 = songnode.SelectSingleNode("key[.='Track ID']", nsmgr)
                            If Not sub1 Is Nothing Then
                                songRow("iTunesID") = sub1.NextSibling.InnerText
                                songRow("PlaylistID") = MyRow("PlaylistID")
                                myPlaylistSongs.Rows.Add(songRow)
                            End If
                        Next
                    End If
                End If
                i = i + 1
                ProgressBar1.Value = i
            Next
            ProgressBar1.Value = 0

            ' Author is removed and added again so it stays the last tab after the songs tab is
            ' inserted.
            TabControl1.TabPages.Remove(Author)
            TabControl1.TabPages.Add(iTunesSongs)
            TabControl1.SelectedTab = iTunesSongs
            TabControl1.TabPages.Add(Author)

        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Matches every track in myTable to a database song by file path and overwrites the fields
    ''' whose check boxes are ticked. Each track's Success and MusikCubeID are recorded for
    ''' importPlaylist.
    ''' </summary>
    Private Sub updateMCDB()

        Dim dataChanged As Boolean

        ' New=false opens an existing database file instead of creating one. The same connection
        ' string is used in importPlaylist.
        Dim connectionString As String = "Data Source=" + sPathDB + ";Version=3;New=false;Compress=false;Cache Size=6000;Synchronous=OFF;"
        Dim cnLite As New SQLiteConnection(connectionString)
        cnLite.Open()

        Dim cmd As SQLiteCommand = cnLite.CreateCommand()
        ' All updates share one transaction. It is committed after the loop, or rolled back if a step
        ' fails.
        Dim cmdTrans As IDbTransaction = cnLite.BeginTransaction()
        cmd.Transaction = CType(cmdTrans, SQLiteTransaction)

        Dim SongID As Integer
        Dim NextRow As DataRow
        Dim SongFile As String

        ProgressBar1.Maximum = myTable.Rows.Count
        ProgressBar1.Value = 0

        Dim counterok As Integer = 0
        Dim counternok As Integer = 0
        ' dataChanged marks that a SET clause has already been appended, so later clauses get a
        ' leading comma. It is reset after each UPDATE so every song starts with a clean clause
        ' list.
        dataChanged = False

        Try
            For Each NextRow In myTable.Rows
                ' A track without a Location has a DBNull File, which becomes an empty path that
                ' matches no song.
                SongFile = NextRow.Item("File").ToString
                ' The path is lowercased and each embedded double quote is doubled, so a"b becomes
                ' "a""b" inside the SQL string literal.
                cmd.CommandText = "Select SongID from Songs where Filename = """ & SongFile.ToLower.Replace("""", """""") & """"
                ' When no song matches, ExecuteScalar returns Nothing, which converts to 0 for an
                ' Integer, so the track is counted as not migrated.
                SongID = cmd.ExecuteScalar
                If SongID > 0 Then
                    NextRow("Success") = True
                    NextRow("MusikCubeID") = SongID
                    counterok = counterok + 1
                    Dim mySQLString As StringBuilder = New StringBuilder
                    mySQLString.Append("UPDATE songs SET ")

                    ' For example, with Date Added and Rating ticked, the statement becomes UPDATE
                    ' songs SET timeadded = 'yyyy-MM-dd HH:mm:ss',rating = 4 where SongID = 12. A
                    ' DBNull source value writes null rather than keeping the old value.
                    If cbDateAdded.Checked Then
                        If Not IsDBNull(NextRow.Item("DateAdded")) Then
                            mySQLString.Append("timeadded = '" & _
                                Format(NextRow.Item("DateAdded"), "yyyy-MM-dd HH:mm:ss") & "'")
                        Else
                            mySQLString.Append("timeadded = null")
                        End If
                        dataChanged = True
                    End If

                    If cbLastPlayed.Checked Then
                        If dataChanged Then
                            mySQLString.Append(",")
                        End If
                        If Not IsDBNull(NextRow.Item("lastPlayed")) Then
                            mySQLString.Append("lastplayed = '" & _
                                Format(NextRow.Item("lastPlayed"), "yyyy-MM-dd HH:mm:ss") & "'")
                        Else
                            mySQLString.Append("lastplayed = null")
                        End If
                        dataChanged = True
                    End If

                    If cbPlayCounter.Checked Then
                        If dataChanged Then
                            mySQLString.Append(",")
                        End If
                        If Not IsDBNull(NextRow.Item("PlayCount")) Then
                            ' Unlike rating, the play count is written inside quotes.
                            mySQLString.Append("timesplayed = '" & NextRow.Item("PlayCount") & "'")
                        Else
                            mySQLString.Append("timesplayed = null")
                        End If
                        dataChanged = True
                    End If

                    If cbRating.Checked Then
                        If dataChanged Then
                            mySQLString.Append(",")
                        End If
                        If Not IsDBNull(NextRow.Item("Rating")) Then
                            mySQLString.Append("rating = " & NextRow.Item("Rating"))
                        Else
                            mySQLString.Append("rating = null")
                        End If
                        dataChanged = True
                    End If

                    If dataChanged Then

                        mySQLString.Append(" where SongID = " & CStr(SongID))

                        cmd.CommandText = mySQLString.ToString
                        cmd.ExecuteNonQuery()
                        dataChanged = False
                    Else
                        ' With no box checked this returns at the first matched song, and the pending
                        ' transaction is rolled back so the next run can write. The playlists tab and
                        ' Button6 then stay unavailable.
                        LaError.Text = "At least one field must be checked!"
                        cmdTrans.Rollback()
                        Exit Sub
                    End If
                Else
                    NextRow("Success") = False
                    counternok = counternok + 1
                End If

                ProgressBar1.Value += 1
                ' The labels are refreshed on every row so the counts update while the loop still
                ' holds the UI thread.
                LaPositive.Text = CStr(counterok) & " Songs migrated successfully."
                LaNegative.Text = CStr(counternok) & " Songs not migrated because of bad filenames."
                LaPositive.Refresh()
                LaNegative.Refresh()

            Next

            ' Commit happens once, after all rows, so the updates land together or not at all.
            cmdTrans.Commit()
        Catch
            ' A failed query or commit would leave the transaction open and the database locked.
            cmdTrans.Rollback()
            Throw
        Finally
            cnLite.Close()
        End Try
        ProgressBar1.Value = 0

        ' Reached only after a successful commit, because errors are rethrown and the no-field
        ' case returns early. Only then do the playlists tab and Button6 become available.
        TabControl1.TabPages.Remove(Author)
        TabControl1.TabPages.Add(iTunesPlaylists)
        TabControl1.TabPages.Add(Author)
        Button6.Enabled = True

    End Sub

    ''' <summary>
    ''' Creates database playlists for each playlist marked CopyToMusikCube that has no playlist of
    ''' the same name yet, then adds its songs that updateMCDB matched. All inserts share one
    ''' transaction that is rolled back on any error.
    ''' </summary>
    Private Sub importPlaylist()

        Dim connectionString As String = "Data Source=" + sPathDB + ";Version=3;New=false;Compress=false;Cache Size=6000;Synchronous=OFF;"
        Dim cnLite As New SQLiteConnection(connectionString)
        cnLite.Open()

        Dim cmd As SQLiteCommand = cnLite.CreateCommand()
        Dim cmdTrans As IDbTransaction = cnLite.BeginTransaction()
        cmd.Transaction = CType(cmdTrans, SQLiteTransaction)

        Dim newid As Integer
        Dim NextRow As DataRow
        Dim thecommand As String

        ' The value is not reset here but by Button5 after the call returns.
        ProgressBar1.Maximum = myPlaylists.Rows.Count

        Try
            For Each NextRow In myPlaylists.Rows
                ProgressBar1.Value += 1
                If NextRow("CopyToMusikCube") Then
                    '1. check for existing playlist
                    thecommand = "SELECT * from std_playlist where std_playlist_name = """ & NextRow("Name").ToString.Replace("""", """""") & """"
                    cmd.CommandText = thecommand

                    ' With no matching row, ExecuteScalar returns Nothing, so only new names are
                    ' created. A playlist whose name already exists is skipped along with its
                    ' songs.
                    If IsNothing(cmd.ExecuteScalar) Then

                        thecommand = "SELECT max(std_playlist_order)+1 from std_playlist"
                        cmd.CommandText = thecommand


                        Dim order As String
                        ' On an empty table max()+1 yields NULL, so the first playlist gets order
                        ' 0. Otherwise the insert embeds the subquery and takes the next order, so
                        ' orders 0 to 2 give 3.
                        If IsDBNull(cmd.ExecuteScalar) Then order = "0" Else order = "(Select max(std_playlist_order)+1 from std_playlist)"

                        'regular playlist
                        thecommand = "insert into std_playlist (std_playlist_id,std_playlist_name,std_playlist_order) values ((Select max(std_playlist_id)+1 from std_playlist),""" & NextRow("Name").ToString.Replace("""", """""") & """," & order & ")"
                        cmd.CommandText = thecommand
                        cmd.ExecuteNonQuery()

                        'get the recently added playlist record id
                        cmd.CommandText = "SELECT last_insert_rowid()"
                        ' The rowid of the row just inserted becomes the playlist id used for
                        ' every song row below and is stored back in MusikCubeID.
                        newid = System.Convert.ToInt32(cmd.ExecuteScalar())

                        NextRow("MusikCubeID") = newid

                        'now lets add the songs
                        Dim playlistsongrows(), songfromlib() As DataRow
                        Dim nextsong As DataRow

                        ' Picks the link rows built in xmldataset for this playlist's source
                        ' PlaylistID.
                        playlistsongrows = myPlaylistSongs.Select("PlaylistID = " & NextRow("PlaylistID"))

                        For Each nextsong In playlistsongrows
                            songfromlib = myTable.Select("iTunesID=" & nextsong("iTunesID"))
                            ' MusikCubeID is filled only for tracks updateMCDB matched, so
                            ' unmatched tracks are left out of the playlist. Each song row id is
                            ' max()+1 at insert time.
                            If Not IsDBNull(songfromlib(0)("MusikCubeID")) Then
                                thecommand = "insert into std_playlist_song (std_playlist_songid ,std_playlist_id ,songid ) values ((Select max(std_playlist_songid)+1 from std_playlist_song)," & CStr(newid) & "," & songfromlib(0)("MusikCubeID") & ")"
                                cmd.CommandText = thecommand

                                cmd.ExecuteNonQuery()
                            End If
                        Next
                    End If
                End If
            Next

            cmdTrans.Commit()
        Catch
            cmdTrans.Rollback()
            Throw
        Finally
            cnLite.Close()
        End Try

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim myFileDialog As OpenFileDialog = New OpenFileDialog()
        myFileDialog.Filter = "XML Files (*.xml)|*.xml"
        myFileDialog.Title = "Select the musikcube tag database"

        ' The path is stored only when the dialog is confirmed, so a cancelled dialog keeps the
        ' previous selection.
        If myFileDialog.ShowDialog() = DialogResult.OK Then
            iTunesPath.Text = myFileDialog.FileName
            sPathXML = myFileDialog.FileName
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim myFileDialog As OpenFileDialog = New OpenFileDialog()
        ' The pattern *.db* also lists files whose extension merely starts with db.
        myFileDialog.Filter = "SQLite Files (*.db[version])|*.db*"
        myFileDialog.Title = "Select the musikcube tag database"
        If myFileDialog.ShowDialog() = DialogResult.OK Then
            dbpath.Text = myFileDialog.FileName
            sPathDB = myFileDialog.FileName
        End If
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' This is only a starting value, because xmldataset sets its own maximum for each pass
        ' over the XML nodes.
        ProgressBar1.Maximum = 10
        ProgressBar1.Value = 1
        Try
            ' Any exception from parsing, including a missing track or playlist node, ends here as
            ' a message box. The grids are bound only after a successful parse.
            xmldataset()
            DataGrid1.DataSource = myTable
            dgPlaylists.DataSource = myPlaylists
            dgPlaylistSongs.DataSource = myPlaylistSongs
            DataGrid1.ReadOnly = True
        Catch ex As Exception
            MsgBox("Error: check itunes xml file selection. " + ex.Message, MsgBoxStyle.Information, Nothing)
        End Try

    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            ' Errors from opening, querying or committing arrive here after updateMCDB has rolled
            ' back and closed the connection.
            updateMCDB()
        Catch ex As Exception
            MsgBox("Error: check musikcube database file selection. " + ex.Message, MsgBoxStyle.Information, Nothing)
        End Try

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Called without a handler, so an exception from importPlaylist, raised after its
        ' rollback, leaves this method before the progress bar is reset.
        importPlaylist()
        ProgressBar1.Value = 0
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Application.Exit()
    End Sub

    ''' <summary>
    ''' The data tabs stay hidden and Button6 stays disabled until xmldataset and updateMCDB have
    ''' finished and added them.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TabControl1.TabPages.Remove(iTunesSongs)
        TabControl1.TabPages.Remove(iTunesPlaylists)
        Button6.Enabled = False
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Only reachable once updateMCDB has added the playlists tab and enabled this button.
        TabControl1.SelectedTab = iTunesPlaylists
    End Sub
End Class

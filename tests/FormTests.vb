Imports System.IO
Imports Mono.Data.Sqlite

' Each test drives Form1 as a user would: the form is shown, the paths are chosen, and the buttons
' of the selected tab are clicked. The musikcube database is made from stubs/musik_u.sql.
Public Class FormTests

    ''' <summary>
    ''' The {0} slot takes a doctype line through String.Format, so tests can give a well-formed or
    ''' a malformed one, and any literal brace added here would need doubling. Track 1 carries every
    ''' field the migration writes. Track 2 has no Location. Each of the two playlists lists both
    ''' tracks, so four playlist-song rows are expected.
    ''' </summary>
    Private Const Library As String =
        "<?xml version=""1.0"" encoding=""UTF-8""?>" & vbLf &
        "{0}" & vbLf &
        "<plist version=""1.0""><dict>" &
        "<key>Tracks</key><dict>" &
        "<key>1</key><dict><key>Track ID</key><integer>1</integer><key>Name</key><string>Song A</string>" &
        "<key>Artist</key><string>Artist A</string>" &
        "<key>Date Added</key><date>2006-01-02T03:04:05Z</date><key>Play Count</key><integer>5</integer>" &
        "<key>Play Date UTC</key><date>2007-02-03T04:05:06Z</date><key>Rating</key><integer>80</integer>" &
        "<key>Location</key><string>file://localhost/C:/Music/My%20Song%C3%A9%20%28100%25%2C%20%26%27%2B%29.mp3</string></dict>" &
        "<key>2</key><dict><key>Track ID</key><integer>2</integer><key>Name</key><string>Song B</string></dict>" &
        "</dict>" &
        "<key>Playlists</key><array>" &
        "<dict><key>Name</key><string>Library</string><key>Playlist ID</key><integer>100</integer>" &
        "<key>Playlist Items</key><array><dict><key>Track ID</key><integer>1</integer></dict>" &
        "<dict><key>Track ID</key><integer>2</integer></dict></array></dict>" &
        "<dict><key>Name</key><string>Mix</string><key>Playlist ID</key><integer>101</integer>" &
        "<key>Playlist Items</key><array><dict><key>Track ID</key><integer>2</integer></dict>" &
        "<dict><key>Track ID</key><integer>1</integer></dict></array></dict>" &
        "</array></dict></plist>"

    Private Const Doctype As String =
        "<!DOCTYPE plist PUBLIC ""-//Apple Computer//DTD PLIST 1.0//EN"" ""http://www.apple.com/DTDs/PropertyList-1.0.dtd"">"

    ''' <summary>
    ''' A fresh GUID name gives every test its own library and database files, so tests share no
    ''' state on disk.
    ''' </summary>
    Private Shared Function TempFile(ByVal extension As String) As String
        Return Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & extension)
    End Function

    Private Shared Function NewLibrary(ByVal doctypeLine As String) As String
        Dim path As String = TempFile(".xml")
        File.WriteAllText(path, String.Format(Library, doctypeLine))
        Return path
    End Function

    ' A musikcube database with the one song whose file the first track's Location decodes to.
    Private Shared Function NewDatabase() As String
        ' The schema script is read from the working directory. The stored filename differs from
        ' track 1's decoded Location only in letter case, and the doubled quote is SQL's escape
        ' for one apostrophe.
        Dim path As String = TempFile(".db")
        Query(path, File.ReadAllText("musik_u.sql") &
              "insert into songs (songid, filename) values (12, 'c:\music\my songé (100%, &''+).mp3');")
        Return path
    End Function

    ''' <summary>
    ''' Each call opens its own connection and returns ExecuteScalar's first column of the first
    ''' row. A SQL NULL comes back as DBNull and SQLite integers as Long, which is why the asserts
    ''' use DBNull and 5L.
    ''' </summary>
    Private Shared Function Query(ByVal dbPath As String, ByVal sql As String) As Object
        ' Disposing the connection after every query keeps this helper from holding the file while
        ' the form works on it.
        Using cn As New SqliteConnection("Data Source=" & dbPath)
            cn.Open()
            Using cmd As SqliteCommand = cn.CreateCommand()
                cmd.CommandText = sql
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' The paths are assigned directly, skipping the open buttons that
    ''' OpenButtonsTakeTheChosenFiles exercises.
    ''' </summary>
    Private Shared Function ShownForm(ByVal doctypeLine As String) As Form1
        Dim form As New Form1
        form.Show()
        form.sPathXML = NewLibrary(doctypeLine)
        form.sPathDB = NewDatabase()
        Return form
    End Function

    ''' <summary>
    ''' Button1 must come first because Button2 migrates from the table that reading the library
    ''' fills. The default checkbox states are used.
    ''' </summary>
    Private Shared Function Migrated() As Form1
        Dim form As Form1 = ShownForm(Doctype)
        form.Button1.PerformClick()
        form.Button2.PerformClick()
        Return form
    End Function

    <Fact>
    Public Sub StartShowsStartAndAuthorTabsAndExitEndsTheProgram()
        Dim form As Form1 = Nothing, tabs As String = Nothing
        Dim look As EventHandler = Nothing
        ' The handler detaches itself first, so it runs only on the first idle moment after Main's
        ' message loop has shown the form.
        look = Sub(sender, e)
                   RemoveHandler Application.Idle, look
                   ' The form most recently opened is taken as the one Main showed.
                   form = Application.OpenForms(Application.OpenForms.Count - 1)
                   tabs = String.Join(",", form.TabControl1.TabPages.Cast(Of TabPage).Select(Function(t) t.Text))
                   ' Clicking the exit item must end Main's loop, or the test would never reach
                   ' its asserts.
                   form.MenuItem1.PerformClick()
               End Sub
        AddHandler Application.Idle, look
        baseclass.Main()
        Assert.Equal("Start,Author", tabs)
        Assert.StartsWith("Some information:", form.TextBox1.Text)
        Assert.StartsWith("This application is written by:", form.TextBox2.Text)
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub OpenButtonsTakeTheChosenFiles()
        Dim form As New Form1
        form.Show()
        Dim xmlPath As String = NewLibrary(Doctype)
        Dim dbPath As String = NewDatabase()
        ' PerformClick blocks inside the modal file dialog's own loop, and this timer's tick still
        ' runs there. It types the path into the focused control and accepts.
        Dim choose As New Timer With {.Interval = 500}
        Dim chosen As String = xmlPath
        AddHandler choose.Tick, Sub()
                                    choose.Stop()
                                    Dim dialog As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                                    dialog.ActiveControl.Text = chosen
                                    dialog.AcceptButton.PerformClick()
                                End Sub
        choose.Start()
        form.Button3.PerformClick()
        ' The tick lambda reads chosen when it fires, so changing it before restarting the timer
        ' feeds the second dialog the database path.
        chosen = dbPath
        choose.Start()
        form.Button4.PerformClick()
        Assert.Equal(xmlPath, form.sPathXML)
        Assert.Equal(xmlPath, form.iTunesPath.Text)
        Assert.Equal(dbPath, form.sPathDB)
        Assert.Equal(dbPath, form.dbpath.Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub ReadItunesLibraryFillsTheSongsAndPlaylists()
        Dim form As Form1 = ShownForm(Doctype)
        form.Button1.PerformClick()
        ' Reading the library switches to the songs tab and binds the grid to myTable.
        Assert.Same(form.iTunesSongs, form.TabControl1.SelectedTab)
        Assert.Same(form.myTable, form.DataGrid1.DataSource)
        Dim song As DataRow = form.myTable.Rows(0)
        Assert.Equal("Song A", song("Song"))
        ' The percent-encoded Location is expected decoded, with its file URL prefix dropped and
        ' backslashes used.
        Assert.Equal("C:\Music\My Songé (100%, &'+).mp3", song("File"))
        ' The library's rating of 80 is expected here as 4.
        Assert.Equal(4, song("Rating"))
        Assert.Equal(5, song("PlayCount"))
        Assert.Equal(2, form.myTable.Rows.Count)
        Assert.Equal("Library", form.myPlaylists.Rows(0)("Name"))
        ' Two playlists with two items each give four rows.
        Assert.Equal(4, form.myPlaylistSongs.Rows.Count)
        form.Close()
    End Sub

    <Fact>
    Public Sub StartMigrationWritesTheCheckedFieldsOfMatchedSongs()
        Dim form As Form1 = Migrated()
        ' DateTime.Parse turns a "Z" time into local time, so the expected database text depends
        ' on the machine's time zone.
        Dim times As Func(Of String, String) =
            Function(t) DateTime.Parse(t, Globalization.CultureInfo.InvariantCulture).ToString("yyyy-MM-dd HH:mm:ss")
        Assert.Equal(times("2006-01-02T03:04:05Z"), Query(form.sPathDB, "select timeadded from songs where songid = 12"))
        Assert.Equal(times("2007-02-03T04:05:06Z"), Query(form.sPathDB, "select lastplayed from songs where songid = 12"))
        Assert.Equal(5L, Query(form.sPathDB, "select timesplayed from songs where songid = 12"))
        Assert.Equal(4L, Query(form.sPathDB, "select rating from songs where songid = 12"))
        ' Only track 1 matches a database row.
        Assert.Equal("1 Songs migrated successfully.", form.LaPositive.Text)
        ' Song B has no file.
        Assert.Equal("1 Songs not migrated because of bad filenames.", form.LaNegative.Text)
        ' The unmatched row is flagged in the Success column.
        Assert.False(form.myTable.Rows(1)("Success"))
        ' A finished migration enables the playlist step that the playlist tests rely on.
        Assert.True(form.Button6.Enabled)
        form.Close()
    End Sub

    <Fact>
    Public Sub StartMigrationWithNoFieldCheckedWritesNothingUntilOneIs()
        Dim form As Form1 = ShownForm(Doctype)
        form.Button1.PerformClick()
        ' With all four fields cleared the migration must refuse to run.
        form.cbDateAdded.Checked = False
        form.cbLastPlayed.Checked = False
        form.cbPlayCounter.Checked = False
        form.cbRating.Checked = False
        form.Button2.PerformClick()
        Assert.Equal("At least one field must be checked!", form.LaError.Text)
        Assert.False(form.Button6.Enabled)
        ' Nothing was written, so the column is still NULL.
        Assert.IsType(Of DBNull)(Query(form.sPathDB, "select timesplayed from songs where songid = 12"))
        ' Checking only one field writes just that field, as the NULL rating below shows.
        form.cbPlayCounter.Checked = True
        form.Button2.PerformClick()
        Assert.Equal(5L, Query(form.sPathDB, "select timesplayed from songs where songid = 12"))
        Assert.IsType(Of DBNull)(Query(form.sPathDB, "select rating from songs where songid = 12"))
        form.Close()
    End Sub

    <Fact>
    Public Sub StartMigrationThatCannotCommitLeavesTheDatabaseFreeForTheNextTry()
        Dim form As Form1 = ShownForm(Doctype)
        form.Button1.PerformClick()
        ' The failed commit shows a message box that would block PerformClick. This timer closes
        ' it.
        Dim closeMessage As New Timer With {.Interval = 500}
        AddHandler closeMessage.Tick, Sub()
                                          closeMessage.Stop()
                                          Application.OpenForms(Application.OpenForms.Count - 1).Close()
                                      End Sub
        ' Another program reads the songs while the first try commits, so that commit fails.
        Using reader As New SqliteConnection("Data Source=" & form.sPathDB)
            reader.Open()
            Using rows As SqliteDataReader = New SqliteCommand("select * from songs", reader).ExecuteReader()
                ' Keeping a read open on the songs table is what makes the commit fail.
                rows.Read()
                closeMessage.Start()
                form.Button2.PerformClick()
            End Using
        End Using
        ' The failed try left nothing behind in the database.
        Assert.IsType(Of DBNull)(Query(form.sPathDB, "select timesplayed from songs where songid = 12"))
        ' By now the reader is closed, so this second try succeeds only if the first released its
        ' transaction and connection.
        form.Button2.PerformClick()
        Assert.Equal(5L, Query(form.sPathDB, "select timesplayed from songs where songid = 12"))
        form.Close()
    End Sub

    <Fact>
    Public Sub MigratePlaylistsCopiesThemWithTheirMatchedSongs()
        Dim form As Form1 = Migrated()
        ' Button6 moves to the playlists tab, and Button5 then copies the playlists.
        form.Button6.PerformClick()
        Assert.Same(form.iTunesPlaylists, form.TabControl1.SelectedTab)
        form.Button5.PerformClick()
        ' Ordering by std_playlist_order shows both playlists kept the library's order.
        Assert.Equal("Library,Mix", Query(form.sPathDB, "select group_concat(std_playlist_name) from (select std_playlist_name from std_playlist order by std_playlist_order)"))
        ' Mix holds only song 12 because track 2 matched no database row.
        Assert.Equal("12", Query(form.sPathDB, "select group_concat(songid) from std_playlist_song s join std_playlist p on s.std_playlist_id = p.std_playlist_id where std_playlist_name = 'Mix'"))
        form.Close()
    End Sub

    <Fact>
    Public Sub MigratePlaylistsSkipsUncheckedPlaylistsAndNamesAlreadyThere()
        Dim form As Form1 = Migrated()
        ' A playlist named Mix already exists before the copy.
        Query(form.sPathDB, "insert into std_playlist values (7, 'Mix', 3)")
        ' Row 0 is Library, unchecked here, so neither playlist should be copied.
        form.myPlaylists.Rows(0)("CopyToMusikCube") = False
        form.Button6.PerformClick()
        form.Button5.PerformClick()
        ' Only the pre-inserted row remains.
        Assert.Equal(1L, Query(form.sPathDB, "select count(*) from std_playlist"))
        ' The existing Mix gains no songs either.
        Assert.Equal(0L, Query(form.sPathDB, "select count(*) from std_playlist_song"))
        form.Close()
    End Sub

    <Fact>
    Public Sub ReadItunesLibraryRetriesWithoutAnUnreadableDoctype()
        ' A doctype with no identifiers still lets both tracks be read.
        Dim form As Form1 = ShownForm("<!DOCTYPE plist PUBLIC>")
        form.Button1.PerformClick()
        Assert.Equal(2, form.myTable.Rows.Count)
        form.Close()
    End Sub

End Class

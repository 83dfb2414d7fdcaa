''' <summary>
''' Sets up and shows the main window: it builds the form, hides its playlist-songs grid, fills two
''' text boxes with usage notes and author text, then runs the form's message loop on the
''' single-threaded apartment thread that STAThread marks.
''' </summary>
Public Class baseclass

    ''' <summary>
    ''' main entry.
    ''' executes first app process gui.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        Dim mainForm As New Form1

        ' Hidden before the form is first shown, so the grid does not appear on first display.
        mainForm.dgPlaylistSongs.Visible = False

        ' Each note is joined with vbNewLine so each requirement starts on its own line.
        mainForm.TextBox1.Text = "Some information:" & vbNewLine & vbNewLine & _
        "The iTunes XML-library file can be normally found in 'my documents\my music\itunes\iTunes Music Library.xml'." & vbNewLine & _
        "The musikcube database file is normally placed in 'Documents And Settings\username\.musicproject\musik_u.db'." & vbNewLine & _
        "The iTunes Library will not be changed by the application." & vbNewLine & _
        "The musikcube library must have been built before running the migration." & vbNewLine & _
        "The mp3 files must have the same location in iTunes and musikcube libraries." & vbNewLine & _
        "The application is transaction safe. In case the application crashes the musikcube library remains unchanged." & vbNewLine & _
        "Careful users can just make a copy of the musikcube database file." & vbNewLine & _
        "Enjoy!"

        mainForm.TextBox2.Text = "This application is written by:" & vbNewLine & vbNewLine & _
        "Max Mustermann in 02/2007" & vbNewLine & _
        "more information on: http://www.author.example/about.aspx"

        ' Blocks until mainForm closes, after which Main returns and the program ends.
        Application.Run(mainForm)

    End Sub

End Class

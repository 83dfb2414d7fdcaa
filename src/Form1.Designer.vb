Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents iTunesSongs As System.Windows.Forms.TabPage
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents iTunesPath As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dbpath As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cbRating As System.Windows.Forms.CheckBox
    Friend WithEvents cbPlayCounter As System.Windows.Forms.CheckBox
    Friend WithEvents cbLastPlayed As System.Windows.Forms.CheckBox
    Friend WithEvents cbDateAdded As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Start As System.Windows.Forms.TabPage
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents LaError As System.Windows.Forms.Label
    Friend WithEvents LaPositive As System.Windows.Forms.Label
    Friend WithEvents LaNegative As System.Windows.Forms.Label
    Friend WithEvents iTunesPlaylists As System.Windows.Forms.TabPage
    Friend WithEvents dgPlaylists As System.Windows.Forms.DataGrid
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dgPlaylistSongs As System.Windows.Forms.DataGrid
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MApp As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Author As System.Windows.Forms.TabPage
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.Start = New System.Windows.Forms.TabPage
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.dbpath = New System.Windows.Forms.TextBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.iTunesPath = New System.Windows.Forms.TextBox
        Me.iTunesSongs = New System.Windows.Forms.TabPage
        Me.Label5 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Button6 = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.LaNegative = New System.Windows.Forms.Label
        Me.LaPositive = New System.Windows.Forms.Label
        Me.LaError = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.cbDateAdded = New System.Windows.Forms.CheckBox
        Me.cbRating = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cbPlayCounter = New System.Windows.Forms.CheckBox
        Me.cbLastPlayed = New System.Windows.Forms.CheckBox
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.iTunesPlaylists = New System.Windows.Forms.TabPage
        Me.Label6 = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.dgPlaylistSongs = New System.Windows.Forms.DataGrid
        Me.dgPlaylists = New System.Windows.Forms.DataGrid
        Me.Author = New System.Windows.Forms.TabPage
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MApp = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.TabControl1.SuspendLayout()
        Me.Start.SuspendLayout()
        Me.iTunesSongs.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.iTunesPlaylists.SuspendLayout()
        CType(Me.dgPlaylistSongs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgPlaylists, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Author.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.Start)
        Me.TabControl1.Controls.Add(Me.iTunesSongs)
        Me.TabControl1.Controls.Add(Me.iTunesPlaylists)
        Me.TabControl1.Controls.Add(Me.Author)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(920, 480)
        Me.TabControl1.TabIndex = 3
        '
        'Start
        '
        Me.Start.Controls.Add(Me.TextBox1)
        Me.Start.Controls.Add(Me.Button1)
        Me.Start.Controls.Add(Me.Button4)
        Me.Start.Controls.Add(Me.Label2)
        Me.Start.Controls.Add(Me.dbpath)
        Me.Start.Controls.Add(Me.Button3)
        Me.Start.Controls.Add(Me.Label1)
        Me.Start.Controls.Add(Me.iTunesPath)
        Me.Start.Location = New System.Drawing.Point(4, 22)
        Me.Start.Name = "Start"
        Me.Start.Size = New System.Drawing.Size(912, 454)
        Me.Start.TabIndex = 1
        Me.Start.Text = "Start"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Location = New System.Drawing.Point(20, 126)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(577, 200)
        Me.TextBox1.TabIndex = 7
        Me.TextBox1.Text = ""
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(22, 89)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(120, 23)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Read itunes Library"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(525, 45)
        Me.Button4.Name = "Button4"
        Me.Button4.TabIndex = 5
        Me.Button4.Text = "Open"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(123, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "musikcube database"
        '
        'dbpath
        '
        Me.dbpath.Location = New System.Drawing.Point(157, 46)
        Me.dbpath.Name = "dbpath"
        Me.dbpath.Size = New System.Drawing.Size(358, 20)
        Me.dbpath.TabIndex = 3
        Me.dbpath.Text = ""
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(525, 15)
        Me.Button3.Name = "Button3"
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Open"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "iTunes XML library"
        '
        'iTunesPath
        '
        Me.iTunesPath.Location = New System.Drawing.Point(157, 16)
        Me.iTunesPath.Name = "iTunesPath"
        Me.iTunesPath.Size = New System.Drawing.Size(358, 20)
        Me.iTunesPath.TabIndex = 0
        Me.iTunesPath.Text = ""
        '
        'iTunesSongs
        '
        Me.iTunesSongs.Controls.Add(Me.Label5)
        Me.iTunesSongs.Controls.Add(Me.Panel1)
        Me.iTunesSongs.Controls.Add(Me.DataGrid1)
        Me.iTunesSongs.Location = New System.Drawing.Point(4, 22)
        Me.iTunesSongs.Name = "iTunesSongs"
        Me.iTunesSongs.Size = New System.Drawing.Size(912, 454)
        Me.iTunesSongs.TabIndex = 0
        Me.iTunesSongs.Text = "iTunesSongs"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(0, 288)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(840, 16)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "You can sort by clicking the headers. After migration 'success' shows matched fil" & _
            "es."
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button6)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.LaNegative)
        Me.Panel1.Controls.Add(Me.LaPositive)
        Me.Panel1.Controls.Add(Me.LaError)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.cbDateAdded)
        Me.Panel1.Controls.Add(Me.cbRating)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.cbPlayCounter)
        Me.Panel1.Controls.Add(Me.cbLastPlayed)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 302)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(912, 152)
        Me.Panel1.TabIndex = 18
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(528, 128)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(104, 23)
        Me.Button6.TabIndex = 22
        Me.Button6.Text = "goto playlists >>"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(168, 128)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(248, 16)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "only after migration you can import the playlists"
        '
        'LaNegative
        '
        Me.LaNegative.ForeColor = System.Drawing.Color.Red
        Me.LaNegative.Location = New System.Drawing.Point(432, 56)
        Me.LaNegative.Name = "LaNegative"
        Me.LaNegative.Size = New System.Drawing.Size(264, 24)
        Me.LaNegative.TabIndex = 20
        '
        'LaPositive
        '
        Me.LaPositive.ForeColor = System.Drawing.Color.Green
        Me.LaPositive.Location = New System.Drawing.Point(432, 24)
        Me.LaPositive.Name = "LaPositive"
        Me.LaPositive.Size = New System.Drawing.Size(264, 24)
        Me.LaPositive.TabIndex = 19
        '
        'LaError
        '
        Me.LaError.ForeColor = System.Drawing.Color.Red
        Me.LaError.Location = New System.Drawing.Point(248, 40)
        Me.LaError.Name = "LaError"
        Me.LaError.Size = New System.Drawing.Size(160, 88)
        Me.LaError.TabIndex = 18
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(56, 128)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(96, 23)
        Me.Button2.TabIndex = 17
        Me.Button2.Text = "Start migration"
        '
        'cbDateAdded
        '
        Me.cbDateAdded.Checked = True
        Me.cbDateAdded.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbDateAdded.Location = New System.Drawing.Point(56, 32)
        Me.cbDateAdded.Name = "cbDateAdded"
        Me.cbDateAdded.Size = New System.Drawing.Size(189, 24)
        Me.cbDateAdded.TabIndex = 13
        Me.cbDateAdded.Text = "Date added file to library"
        '
        'cbRating
        '
        Me.cbRating.Checked = True
        Me.cbRating.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbRating.Location = New System.Drawing.Point(56, 104)
        Me.cbRating.Name = "cbRating"
        Me.cbRating.Size = New System.Drawing.Size(189, 24)
        Me.cbRating.TabIndex = 16
        Me.cbRating.Text = "rating"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(48, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(308, 23)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Migrate the following information from itunes to musikcube"
        '
        'cbPlayCounter
        '
        Me.cbPlayCounter.Checked = True
        Me.cbPlayCounter.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbPlayCounter.Location = New System.Drawing.Point(56, 80)
        Me.cbPlayCounter.Name = "cbPlayCounter"
        Me.cbPlayCounter.Size = New System.Drawing.Size(189, 24)
        Me.cbPlayCounter.TabIndex = 15
        Me.cbPlayCounter.Text = "play counter"
        '
        'cbLastPlayed
        '
        Me.cbLastPlayed.Checked = True
        Me.cbLastPlayed.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbLastPlayed.Location = New System.Drawing.Point(56, 56)
        Me.cbLastPlayed.Name = "cbLastPlayed"
        Me.cbLastPlayed.Size = New System.Drawing.Size(189, 24)
        Me.cbLastPlayed.TabIndex = 14
        Me.cbLastPlayed.Text = "last played"
        '
        'DataGrid1
        '
        Me.DataGrid1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(0, 0)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.Size = New System.Drawing.Size(952, 282)
        Me.DataGrid1.TabIndex = 1
        '
        'iTunesPlaylists
        '
        Me.iTunesPlaylists.Controls.Add(Me.Label6)
        Me.iTunesPlaylists.Controls.Add(Me.Button5)
        Me.iTunesPlaylists.Controls.Add(Me.dgPlaylistSongs)
        Me.iTunesPlaylists.Controls.Add(Me.dgPlaylists)
        Me.iTunesPlaylists.Location = New System.Drawing.Point(4, 22)
        Me.iTunesPlaylists.Name = "iTunesPlaylists"
        Me.iTunesPlaylists.Size = New System.Drawing.Size(912, 454)
        Me.iTunesPlaylists.TabIndex = 2
        Me.iTunesPlaylists.Text = "iTunesPlaylists"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(0, 360)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(840, 16)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "You can sort by clicking the headers. Deselect playlists you don't want to migrat" & _
            "e (like library). You can change the name of the playlists."
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(8, 416)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(104, 23)
        Me.Button5.TabIndex = 2
        Me.Button5.Text = "Migrate Playlists"
        '
        'dgPlaylistSongs
        '
        Me.dgPlaylistSongs.DataMember = ""
        Me.dgPlaylistSongs.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgPlaylistSongs.Location = New System.Drawing.Point(360, 384)
        Me.dgPlaylistSongs.Name = "dgPlaylistSongs"
        Me.dgPlaylistSongs.Size = New System.Drawing.Size(304, 56)
        Me.dgPlaylistSongs.TabIndex = 1
        '
        'dgPlaylists
        '
        Me.dgPlaylists.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgPlaylists.DataMember = ""
        Me.dgPlaylists.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgPlaylists.Location = New System.Drawing.Point(0, 0)
        Me.dgPlaylists.Name = "dgPlaylists"
        Me.dgPlaylists.Size = New System.Drawing.Size(912, 352)
        Me.dgPlaylists.TabIndex = 0
        '
        'Author
        '
        Me.Author.Controls.Add(Me.TextBox2)
        Me.Author.Location = New System.Drawing.Point(4, 22)
        Me.Author.Name = "Author"
        Me.Author.Size = New System.Drawing.Size(912, 454)
        Me.Author.TabIndex = 3
        Me.Author.Text = "Author"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Location = New System.Drawing.Point(168, 127)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(577, 200)
        Me.TextBox2.TabIndex = 8
        Me.TextBox2.Text = ""
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ProgressBar1.Location = New System.Drawing.Point(0, 479)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(920, 23)
        Me.ProgressBar1.TabIndex = 8
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MApp})
        '
        'MApp
        '
        Me.MApp.Index = 0
        Me.MApp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1})
        Me.MApp.Text = "Application"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Exit"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(920, 502)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.TabControl1)
        Me.Menu = Me.MainMenu1
        Me.Name = "Form1"
        Me.Text = "iTunes to musikcube migration (ITUtoMC v 0.8)"
        Me.TabControl1.ResumeLayout(False)
        Me.Start.ResumeLayout(False)
        Me.iTunesSongs.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.iTunesPlaylists.ResumeLayout(False)
        CType(Me.dgPlaylistSongs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgPlaylists, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Author.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class

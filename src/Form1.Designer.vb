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
    Friend WithEvents cmdLoad As System.Windows.Forms.Button
    Friend WithEvents dgrFavorites As System.Windows.Forms.DataGrid
    Friend WithEvents lblImportedFavoritesTitle As System.Windows.Forms.Label
    Friend WithEvents ctlFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ctlSaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cmdExportBookmarks As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnAbout As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.cmdLoad = New System.Windows.Forms.Button()
        Me.dgrFavorites = New System.Windows.Forms.DataGrid()
        Me.lblImportedFavoritesTitle = New System.Windows.Forms.Label()
        Me.cmdExportBookmarks = New System.Windows.Forms.Button()
        Me.ctlFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.ctlSaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnAbout = New System.Windows.Forms.Button()
        CType(Me.dgrFavorites, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdLoad
        '
        Me.cmdLoad.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLoad.Location = New System.Drawing.Point(416, 24)
        Me.cmdLoad.Name = "cmdLoad"
        Me.cmdLoad.Size = New System.Drawing.Size(136, 23)
        Me.cmdLoad.TabIndex = 0
        Me.cmdLoad.Text = "Load IE Favorites"
        '
        'dgrFavorites
        '
        Me.dgrFavorites.DataMember = ""
        Me.dgrFavorites.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgrFavorites.Location = New System.Drawing.Point(8, 24)
        Me.dgrFavorites.Name = "dgrFavorites"
        Me.dgrFavorites.Size = New System.Drawing.Size(400, 272)
        Me.dgrFavorites.TabIndex = 1
        '
        'lblImportedFavoritesTitle
        '
        Me.lblImportedFavoritesTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImportedFavoritesTitle.Location = New System.Drawing.Point(160, 8)
        Me.lblImportedFavoritesTitle.Name = "lblImportedFavoritesTitle"
        Me.lblImportedFavoritesTitle.Size = New System.Drawing.Size(112, 16)
        Me.lblImportedFavoritesTitle.TabIndex = 2
        Me.lblImportedFavoritesTitle.Text = "Imported Favorites"
        '
        'cmdExportBookmarks
        '
        Me.cmdExportBookmarks.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExportBookmarks.Location = New System.Drawing.Point(552, 24)
        Me.cmdExportBookmarks.Name = "cmdExportBookmarks"
        Me.cmdExportBookmarks.Size = New System.Drawing.Size(144, 23)
        Me.cmdExportBookmarks.TabIndex = 3
        Me.cmdExportBookmarks.Text = "Export PSP Bookmarks"
        '
        'ctlFileDialog
        '
        Me.ctlFileDialog.DefaultExt = "htm"
        Me.ctlFileDialog.FileName = "bookmarks.htm"
        Me.ctlFileDialog.Title = "Select Exported IE Favorites File..."
        '
        'ctlSaveFileDialog
        '
        Me.ctlSaveFileDialog.DefaultExt = "html"
        Me.ctlSaveFileDialog.FileName = "bookmarks.html"
        Me.ctlSaveFileDialog.Title = "Where should I write the file?"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(416, 56)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(328, 240)
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'btnAbout
        '
        Me.btnAbout.BackColor = System.Drawing.SystemColors.Control
        Me.btnAbout.Location = New System.Drawing.Point(696, 24)
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.Size = New System.Drawing.Size(48, 23)
        Me.btnAbout.TabIndex = 5
        Me.btnAbout.Text = "About"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ClientSize = New System.Drawing.Size(760, 310)
        Me.Controls.Add(Me.btnAbout)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.cmdExportBookmarks)
        Me.Controls.Add(Me.lblImportedFavoritesTitle)
        Me.Controls.Add(Me.dgrFavorites)
        Me.Controls.Add(Me.cmdLoad)
        Me.Name = "Form1"
        Me.Text = "IE 2 PSP by Talvolin Evnenia"
        CType(Me.dgrFavorites, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class

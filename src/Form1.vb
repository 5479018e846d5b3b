' Lets the user load a favorites file into a grid and save the same data back out as a bookmarks
' HTML file. The load button's file dialog passes the chosen path to ImportFile, which has
' ImportExportIE.LoadFavorites parse it into a DataTable kept in m_dtbFavorites and bound to the
' grid. The export button's save dialog passes its path to ExportFile, which hands that same table
' to ExportFavorites. Exporting therefore relies on an earlier import having set m_dtbFavorites.
Imports System.IO

Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''Holds the imported favorite items information. 
    Private m_dtbFavorites As DataTable


    Private Sub ExportFile(ByVal strFileName As String)
        Dim ieExporter As New ImportExportIE
        ' ExportFavorites reports failure through its return value instead of throwing, and keeps
        ' the exception text in ErrorMessage for the error box below.
        If ieExporter.ExportFavorites(m_dtbFavorites, strFileName) = True Then
            ''Success!
            MessageBox.Show("The favorites were exported successfully!", "Cool!", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ''File rwrite failed.
            MessageBox.Show("An error occurred when exporting the file. Please try again or contact support." & ControlChars.NewLine & ControlChars.NewLine & "The error was:" & ControlChars.NewLine & ieExporter.ErrorMessage, "Bummer!", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub ImportFile(ByVal strFileName As String)
        Dim ieImporter As New ImportExportIE
        ' Replaces any previously imported table, so a later export writes only this file's items.
        m_dtbFavorites = ieImporter.LoadFavorites(strFileName)
        dgrFavorites.DataSource = m_dtbFavorites
        ' The count equals the number of lines in the file that contain "<DT><A", since each one
        ' adds a row.
        MessageBox.Show(m_dtbFavorites.Rows.Count.ToString & " favorites were imported." & ControlChars.NewLine & ControlChars.NewLine & "Click Export PSP Bookmarks to export the favorites to a PSP Bookmarks.html file.", "Cool!", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub cmdLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoad.Click
        If ctlFileDialog.ShowDialog <> DialogResult.Cancel Then
            ImportFile(ctlFileDialog.FileName)
        End If
    End Sub

    Private Sub cmdExportBookmarks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportBookmarks.Click
        If ctlSaveFileDialog.ShowDialog <> DialogResult.Cancel Then
            ExportFile(ctlSaveFileDialog.FileName)
        End If
    End Sub

    Private Sub btnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbout.Click
        Dim strMsgBox As String
        strMsgBox = "IE 2 PSP" & ControlChars.NewLine & _
                    "by Talvolin Evnenia" & ControlChars.NewLine & _
                    ControlChars.NewLine & _
                    "Copyright (c) 2005 Talvolin Evnenia" & ControlChars.NewLine & _
                    ControlChars.NewLine & _
                    "This product is AuthorWare - please buy my books!" & ControlChars.NewLine & "Geek My Ride - http://books.example" & ControlChars.NewLine & "Coming Soon: HACKING THE PSP! w00t!"
        MessageBox.Show(strMsgBox, "Rock on!", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
End Class

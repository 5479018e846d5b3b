Option Explicit On 

Imports System.Text
Imports System.IO


''Handles importing favorites to a data table and exporting back data table favorite information to a specific format.
Public Class ImportExportIE

#Region " Constants "

    Private Enum URL_INFO
        URL = 0
        ADD_DATE = 1
        LAST_VISIT = 2
        LAST_MODIFIED = 3
        TITLE = 4
    End Enum

    Private Const ITEM_NOT_FOUND As Integer = -1

#End Region

#Region " Variables "

    ''Error messages received during processing are stored here. 
    Private m_strErrorMessage As String = ""
#End Region

#Region " Properties "

    ''Public access to the error message when errors occur. 
    Public ReadOnly Property ErrorMessage() As String
        Get
            Return m_strErrorMessage
        End Get
    End Property

#End Region

#Region " Public Functions "

    ''Exports DataTable to File. 
    ''USe this function when exporting your data table to a file format, rather than importing from one.
    Public Function ExportFavorites(ByRef dtbFavorites As DataTable, ByVal strFilePath As String)
        Dim boolExportFavorites As Boolean
        Dim intItemIndex As Integer
        Dim strResult As New StringBuilder("")    ''Strings are immutable, using a stringbuilder instead for speed.

        boolExportFavorites = False
        Try
            ''Write file header. 
            strResult.Append("<!--Ver.01-->")
            strResult.Append(ControlChars.Lf)

            strResult.Append("<!DOCTYPE Bookmark-file-1>")
            strResult.Append(ControlChars.Lf)

            strResult.Append("<!-- This is an automatically generated file.")
            strResult.Append(ControlChars.Lf)

            strResult.Append("    It will be read and overwritten.")
            strResult.Append(ControlChars.Lf)

            strResult.Append("    Do Not Edit! -->")
            strResult.Append(ControlChars.Lf)

            strResult.Append("<META HTTP-EQUIV=""Content-Type"" CONTENT=""text/html; charset=UTF-8"">")
            strResult.Append(ControlChars.Lf)

            strResult.Append("<TITLE>Bookmarks</TITLE>")
            strResult.Append(ControlChars.Lf)

            strResult.Append("<H1>Bookmarks</H1>")
            strResult.Append(ControlChars.Lf)

            strResult.Append("<DL><p>")
            strResult.Append(ControlChars.Lf)

            ''Process each node, writing out the bookmark information. 
            For intItemIndex = 0 To dtbFavorites.Rows.Count - 1
                strResult.Append("    <DT><A HREF=""")
                strResult.Append(dtbFavorites.Rows(intItemIndex).Item("URL"))
                strResult.Append(""" ADD_DATE=""")
                strResult.Append(dtbFavorites.Rows(intItemIndex).Item("ADD_DATE"))
                strResult.Append(""" LAST_VISIT=""")
                strResult.Append(dtbFavorites.Rows(intItemIndex).Item("LAST_VISIT"))
                strResult.Append(""" LAST_MODIFIED=""")
                strResult.Append(dtbFavorites.Rows(intItemIndex).Item("LAST_MODIFIED"))
                strResult.Append(""" LAST_CHARSET=""UTF-8"">")
                strResult.Append(dtbFavorites.Rows(intItemIndex).Item("TITLE"))
                strResult.Append("</A>")
                strResult.Append(ControlChars.Lf)
            Next
            strResult.Append("</DL><p>")
            strResult.Append(ControlChars.Lf)

            ''Create a stream for saving the output. 
            Dim swFile As StreamWriter = File.CreateText(strFilePath)
            swFile.Write(strResult.ToString)
            swFile.Close()
            swFile = Nothing

            boolExportFavorites = True
        Catch ex As Exception
            boolExportFavorites = False
            m_strErrorMessage = "ExportFavorites(): " & ex.Message
        Finally
            strResult = Nothing
        End Try
        Return boolExportFavorites
    End Function

    ''Loads favorites from a file into a DataTable. 
    ''Use this function when importing a file into your data table, rather than exporting to one.
    Public Function LoadFavorites(ByVal strFilePath As String) As DataTable
        Dim dtbFavoriteItems As New DataTable
        Dim intItemIndex As Integer

        ''Open the file fpr reading. 
        Using srdFile As StreamReader = File.OpenText(strFilePath)

            ''Set up columns in data table.
            dtbFavoriteItems.Columns.Add("URL")
            dtbFavoriteItems.Columns.Add("ADD_DATE")
            dtbFavoriteItems.Columns.Add("LAST_VISIT")
            dtbFavoriteItems.Columns.Add("LAST_MODIFIED")
            dtbFavoriteItems.Columns.Add("TITLE")

            ''Read entire file in to favorites items.
            While srdFile.Peek <> -1
                Dim strLine As String = srdFile.ReadLine
                If strLine.IndexOf("<DT><A") > ITEM_NOT_FOUND Then
                    Dim astrWork() As String = strLine.Split(New Char() {""""c})
                    Dim astrURLInfo() As String = New String() {"", "", "", "", ""}

                    ''Extract information, assuming it occurs in this order:
                    ''URL
                    ''ADD_DATE
                    ''LAST_VISIT
                    ''LAST_MODIFIED
                    ''TITLE 
                    For intItemIndex = 0 To astrWork.GetUpperBound(0)
                        If astrWork(intItemIndex).IndexOf("HREF") > ITEM_NOT_FOUND Then
                            ''Favorite item URL found.
                            intItemIndex += 1   ''Move pointer to next row. 
                            astrURLInfo(URL_INFO.URL) = astrWork(intItemIndex).Trim
                        ElseIf astrWork(intItemIndex).IndexOf("ADD_DATE") > ITEM_NOT_FOUND Then
                            ''Add Data found. 
                            intItemIndex += 1   ''Skip to next item.
                            astrURLInfo(URL_INFO.ADD_DATE) = astrWork(intItemIndex).Trim
                        ElseIf astrWork(intItemIndex).IndexOf("LAST_VISIT") > ITEM_NOT_FOUND Then
                            ''Last Visit date found. 
                            intItemIndex += 1   ''Move to next item
                            astrURLInfo(URL_INFO.LAST_VISIT) = astrWork(intItemIndex).Trim
                        ElseIf astrWork(intItemIndex).IndexOf("LAST_MODIFIED") > ITEM_NOT_FOUND Then
                            ''Last Modified date found. 
                            intItemIndex += 1   ''Move to next item.
                            astrURLInfo(URL_INFO.LAST_MODIFIED) = astrWork(intItemIndex).Trim
                        ElseIf astrWork(intItemIndex).IndexOf(">") > ITEM_NOT_FOUND Then
                            ''Title for favorite found.
                            strLine = astrWork(intItemIndex).Trim
                            strLine = strLine.Substring(1)
                            strLine = strLine.Substring(0, strLine.Length - 4)
                            astrURLInfo(URL_INFO.TITLE) = strLine
                            Exit For
                        End If
                    Next

                    dtbFavoriteItems.Rows.Add(astrURLInfo)
                End If
            End While
        End Using

        Return dtbFavoriteItems
    End Function

#End Region

End Class

Imports System.Data.OleDb

''' <summary>
''' Helpers shared by the forms: page and PDF download, text extraction and the admin-mode
''' Access database.
''' </summary>
Module modLorderex

    ''' <summary>
    ''' Returns the page's text read as UTF-8, or a text that begins with "ERROR" when the download
    ''' fails.
    ''' </summary>
    Public Function GetHTML(url As String) As String
        Try
            Using wc As New System.Net.WebClient
                wc.Encoding = System.Text.Encoding.UTF8
                Return wc.DownloadString(url)
            End Using
        Catch ex As Exception
            Return "ERROR " & url & " : " & ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Returns the text between the first startText and the next endText after it, or "" when
    ''' either is missing.
    ''' </summary>
    Public Function GetValuesFromHTML(src As String, startText As String, endText As String) As String
        Dim s As Integer = src.IndexOf(startText)
        If s = -1 Then Return ""
        s = s + startText.Length
        Dim e As Integer = src.IndexOf(endText, s)
        If e = -1 Then Return ""
        Return src.Substring(s, e - s)
    End Function

    ''' <summary>
    ''' Downloads the PDF and returns its text page by page, or a text that begins with "ERROR".
    ''' </summary>
    Public Function GetTextFromPDF(url As String) As String
        Try
            Dim sb As New System.Text.StringBuilder
            Using wc As New System.Net.WebClient
                Using doc As UglyToad.PdfPig.PdfDocument = UglyToad.PdfPig.PdfDocument.Open(wc.DownloadData(url))
                    For Each pg As UglyToad.PdfPig.Content.Page In doc.GetPages()
                        sb.AppendLine(pg.Text)
                    Next
                End Using
            End Using
            Return sb.ToString
        Catch ex As Exception
            Return "ERROR " & url & " : " & ex.Message
        End Try
    End Function

    Private Function GetConnectionString(path As String, password As String) As String
        Return "Provider=Microsoft.Jet.OleDb.4.0;" & _
        "Data Source=" & path & ";" & _
        "Jet OLEDB:Engine Type= 5;" & _
        "Jet OLEDB:Database Password=" & password & ";"
    End Function

    ''' <summary>
    ''' Creates an empty Access database protected by the password.
    ''' </summary>
    Public Sub CreateMDB(path As String, password As String)
        Dim cat As Object = CreateObject("ADOX.Catalog")
        cat.Create(GetConnectionString(path, password))
        cat.ActiveConnection.Close()
    End Sub

    ''' <summary>
    ''' Creates the table with the columns that frmMain inserts.
    ''' </summary>
    Public Sub CreateTable(path As String, password As String, tableName As String)
        ExecuteSQL(path, password, "Create table " & tableName & " (" & _
            "RELEASE_TIME TEXT(255), CODE TEXT(255), COP_NAME TEXT(255), TITLE TEXT(255), PDF TEXT(255), " & _
            "XBRL TEXT(255), MARCKET TEXT(255), HISTORY TEXT(255), WP_FLAG TEXT(255))")
    End Sub

    Public Sub ExecuteSQL(path As String, password As String, sql As String)
        Using CN As New OleDbConnection(GetConnectionString(path, password))
            CN.Open()
            Using CMD As OleDbCommand = CN.CreateCommand
                CMD.CommandText = sql
                CMD.ExecuteNonQuery()
            End Using
        End Using
    End Sub

End Module

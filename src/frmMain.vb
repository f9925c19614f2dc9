Imports System.Data.OleDb

Public Class frmMain

    ''' <summary>
    ''' Compared with 1 in the load handler and in SetPageInfoFromHTML. The database file is created
    ''' and rows are inserted only when this value equals 1.
    ''' </summary>
    Private Const ADMIN_MODE As String = "0"
    Private Const APP_VERSION As String = "1.07"
    Private Const DB_PW As String = "x1Y2z3a4B5c6"

    ''' <summary>
    ''' The Access database sits beside the executable. CheckDuplication and the insert in
    ''' SetPageInfoFromHTML both open this path with DB_PW.
    ''' </summary>
    Private DB_PATH As String = Application.StartupPath & "\disclo.mdb"
    ''' <summary>
    ''' Holds the first four characters of the selected row's code column. DisplayToViewer sets it,
    ''' and the cmdY* buttons reuse it to load other pages for the same company.
    ''' </summary>
    Private sCopCode As String

    ''' <summary>
    ''' The page and date placeholders are filled in by GetPageHTML, one request per listing page.
    ''' </summary>
    Private ReadOnly BASE_URL As String = My.Settings.DisclosureSiteUrl & "I_list_$REPLACE_PAGE$_$REPLACE_DATE$.html"

    Friend WithEvents ToolTip1 As ToolTip

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Runs before any WebBrowser control navigates. The value is keyed by the executable name,
        ' so the embedded browsers use the rendering mode this value selects.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_BROWSER_EMULATION", "DiscloViewer.exe", "11000", Microsoft.Win32.RegistryValueKind.DWord)

        Text = "DiscloViewer Version " & APP_VERSION

        Dim sVersion As String
        ' GetHTML signals failure with text that starts with "ERROR". Such a reply skips the
        ' update prompt.
        sVersion = modLorderex.GetHTML(My.Settings.UpdateServerUrl & "version.txt").Trim
        ' The versions are compared as strings, character by character. For example, "1.10" >
        ' "1.07" is true because '1' > '0' at the third character.
        If Mid(sVersion, 1, 5) <> "ERROR" And sVersion > APP_VERSION Then
            Dim msg As Integer = MsgBox("最新版のDiscloViewerがあります。ダウンロードしますか？", vbYesNo + vbQuestion, "バージョンチェック")
            If msg = vbYes Then
                ' End stops the application right after the download page opens, so the rest of
                ' the form never loads.
                Process.Start(My.Settings.UpdateServerUrl & "download.html")
                End
            End If
        End If

        ' lvList and lvFilter share the same eleven columns. Columns 4, 5, 8, 9 and 10 are given
        ' width 0 because they hold data rather than display text: PDF link, XBRL, read flag,
        ' alerted flag and new flag.
        lvList.Columns.Add("時刻")
        lvList.Columns.Add("コード")
        lvList.Columns.Add("会社名")
        lvList.Columns.Add("表題")
        lvList.Columns.Add("PDF")
        lvList.Columns.Add("XBRL")
        lvList.Columns.Add("上場取引所")
        lvList.Columns.Add("更新履歴")
        lvList.Columns.Add("既読")
        lvList.Columns.Add("アラート済み")
        lvList.Columns.Add("NEW")
        lvList.Columns(0).Width = 120
        lvList.Columns(1).Width = 50
        lvList.Columns(2).Width = 150
        lvList.Columns(3).Width = 400
        lvList.Columns(4).Width = 0
        lvList.Columns(5).Width = 0
        lvList.Columns(6).Width = 80
        lvList.Columns(7).Width = 300
        lvList.Columns(8).Width = 0
        lvList.Columns(9).Width = 0
        lvList.Columns(10).Width = 0

        lvFilter.Columns.Add("時刻")
        lvFilter.Columns.Add("コード")
        lvFilter.Columns.Add("会社名")
        lvFilter.Columns.Add("表題")
        lvFilter.Columns.Add("PDF")
        lvFilter.Columns.Add("XBRL")
        lvFilter.Columns.Add("上場取引所")
        lvFilter.Columns.Add("更新履歴")
        lvFilter.Columns.Add("既読")
        lvFilter.Columns.Add("アラート済み")
        lvFilter.Columns.Add("NEW")
        lvFilter.Columns(0).Width = 120
        lvFilter.Columns(1).Width = 50
        lvFilter.Columns(2).Width = 150
        lvFilter.Columns(3).Width = 400
        lvFilter.Columns(4).Width = 0
        lvFilter.Columns(5).Width = 0
        lvFilter.Columns(6).Width = 80
        lvFilter.Columns(7).Width = 300
        lvFilter.Columns(8).Width = 0
        lvFilter.Columns(9).Width = 0
        lvFilter.Columns(10).Width = 0

        ToolTip1 = New ToolTip()
        ToolTip1.SetToolTip(Me.cmdUpdate, "更新")
        ToolTip1.SetToolTip(Me.cmdTomorrow, "明日")
        ToolTip1.SetToolTip(Me.cmdYesterday, "昨日")
        ToolTip1.SetToolTip(Me.chkAlert, "1分タイマーで新しい情報をお知らせ")
        ToolTip1.SetToolTip(Me.txtKey, "人気のキーワード(1 決算、2 修正、3 配当)")
        ToolTip1.SetToolTip(Me.txtKey2, "人気のキーワード(1 決算、2 修正、3 配当)")
        ToolTip1.SetToolTip(Me.txtKey3, "人気のキーワード(1 決算、2 修正、3 配当)")

        ' The file is created only if it is missing, so an existing database and its rows are
        ' kept.
        If Not System.IO.File.Exists(DB_PATH) And ADMIN_MODE = 1 Then
            CreateMDB(DB_PATH, DB_PW)
            CreateTable(DB_PATH, DB_PW, "DiscloInfo")
        End If

        wb.Navigate(My.Settings.UpdateServerUrl & "main.html")

        ' Loads the disclosures for the picker's initial date, so the list is filled when the form
        ' first appears.
        StartProc(dtPicker.Value)

    End Sub

    ''' <summary>
    ''' Changing the picker raises dtPicker_ValueChanged, which refetches the list. These buttons
    ''' need no fetch call of their own.
    ''' </summary>
    Private Sub cmdYesterday_Click(sender As Object, e As EventArgs) Handles cmdYesterday.Click
        dtPicker.Value = dtPicker.Value.AddDays(-1)
    End Sub

    Private Sub cmdTomorrow_Click(sender As Object, e As EventArgs) Handles cmdTomorrow.Click
        dtPicker.Value = dtPicker.Value.AddDays(1)
    End Sub

    Private Sub cmdLastMonth_Click(sender As Object, e As EventArgs)
        dtPicker.Value = dtPicker.Value.AddMonths(-1)
    End Sub

    Private Sub cmdNextMonth_Click(sender As Object, e As EventArgs)
        dtPicker.Value = dtPicker.Value.AddMonths(1)
    End Sub

    Private Sub dtPicker_ValueChanged(sender As Object, e As EventArgs) Handles dtPicker.ValueChanged
        StartProc(dtPicker.Value)
    End Sub

    Private Sub cmdUpdate_Click(sender As Object, e As EventArgs) Handles cmdUpdate.Click
        StartProc(dtPicker.Value)
    End Sub

    ''' <summary>
    ''' Fetches every listing page for date dd, merges new rows into lvList, then rebuilds lvFilter
    ''' through SetFilter. The load handler, the date buttons, the update button and the alert timer
    ''' all reach this method.
    ''' </summary>
    Private Sub StartProc(dd As Date)
        ' Any failing step is skipped rather than raised. For example, if the total count is not
        ' numeric, CInt fails, datacnt stays 0, the next line makes it 1, and only page 1 is
        ' processed.
        On Error Resume Next
        lblMsg.Text = "更新中"
        ' Any open alert window is closed before refetching, so SetFilter can show it again with a
        ' fresh count.
        frmAlert.Close()
        ' The filtered view is emptied first. If no data is found, it stays empty while lvList
        ' keeps its earlier rows.
        lvFilter.Items.Clear()

        Dim i As Integer
        ' Page 1 is fetched on its own because it carries the total count that decides how many
        ' more pages to request.
        Dim src As String = GetPageHTML(1, dd)
        ' An empty source means GetPageHTML met an error. The other test matches the site's text
        ' for a day with no disclosures.
        If src = "" Or src.IndexOf("に開示された情報はありません") <> -1 Then
            lblMsg.Text = "該当データなし"
            Exit Sub
        End If

        Dim totalcount As String = ""
        Dim datacnt As Integer = 0
        ' Extraction happens in two steps: first the summary block's text, then the number between
        ' the total marker and the count marker.
        totalcount = GetValuesFromHTML(src, "<div class=""kaijiSum"">", "<")
        totalcount = GetValuesFromHTML(totalcount, "全", "件")
        datacnt = CInt(totalcount)
        ' Treats each page as holding 100 rows. The division is floating point and the result is
        ' rounded into the Integer. For example, 120 rows gives 1.2 + 1 = 2.2, which becomes 2, so
        ' pages 1 and 2 are read.
        datacnt = (datacnt / 100) + 1

        SetPageInfoFromHTML(src, dd)

        For i = 2 To datacnt
            ' Lets the form repaint and handle input between page downloads.
            Application.DoEvents()
            src = GetPageHTML(i, dd)
            SetPageInfoFromHTML(src, dd)
        Next

        SetFilter()

    End Sub

    ''' <summary>
    ''' Walks the listing rows of one page, in order. Each row is added to lvList unless an equal
    ''' row already exists. In admin mode, the row is also inserted into DiscloInfo unless the
    ''' database already holds it.
    ''' </summary>
    Private Sub SetPageInfoFromHTML(ByVal src As String, dd As Date)
        'H27/05/21 09:00~
        Dim idx As Integer = 0
        Dim kjTime As String = ""
        Dim kjCode As String = ""
        Dim kjName As String = ""
        Dim kjXbrl As String = ""
        Dim kjPlace As String = ""
        Dim kjHistroy As String = ""

        ' Row cells alternate "odd" and "even" class prefixes. The counter starts at 1, so the
        ' first row is read with "odd".
        Dim EO As Integer = 1
        Dim varArr() As String
        Dim sSQL As String = ""

        ' src is cut after each row, so the loop ends once no row time cell remains.
        Do While src.IndexOf("new-L kjTime") <> -1

            ' Each field is read with a start tag that includes the current row's odd/even prefix.
            ' It therefore matches the first remaining row of this parity.
            kjTime = GetValuesFromHTML(src, "<td class=""" & EvenOdd(EO) & "new-L kjTime"" noWrap>", "<")
            kjCode = GetValuesFromHTML(src, "<td class=""" & EvenOdd(EO) & "new-M kjCode"" noWrap>", "<")
            kjName = GetValuesFromHTML(src, "<td class=""" & EvenOdd(EO) & "new-M kjName"" noWrap>", "<")

            ' The title cell's anchor is reduced to "link|title" and split. varArr(0) is the PDF
            ' link, and varArr(1) is the title shown in column 3.
            varArr = GetValuesFromHTML(src, "<td class=""" & EvenOdd(EO) & "new-M kjTitle"" align=""left"">", "</a>").Replace("""" & " target=""_blank"">""", "").Replace("<a href=""", "").Replace(""" target=""_blank"">", "|").Split("|")
            '上記にて下記、配列戻り
            'https://www.release.tdnet.info/inbs/140120140521362328.pdf
            '生成された不動産賃貸事業の段階的縮小に向けて　(中期的な連結配当性向50%を目指します)

            kjXbrl = GetValuesFromHTML(src, "<td class=""" & EvenOdd(EO) & "new-M kjXbrl"" noWrap align=""center"">", "<")
            kjPlace = GetValuesFromHTML(src, "<td class=""" & EvenOdd(EO) & "new-M kjPlace"" noWrap align=""left"">", "<")

            kjHistroy = GetValuesFromHTML(src, "<td class=""" & EvenOdd(EO) & "new-R kjHistroy"" align=""left"">", "<")

            ' idx is the 0-based position just past this row's history cell opening tag.
            idx = src.IndexOf("<td class=""" & EvenOdd(EO) & "new-R kjHistroy"" align=""left"">") + (("<td class=""" & EvenOdd(EO) & "new-R kjHistroy"" align=""left"">").ToString.Length)
            ' Mid is 1-based, so the kept text starts inside the end of that tag. The next pass
            ' then finds the following row's cells first.
            src = Mid(src, idx, src.Length - idx)

            ' Rows already in lvList with the same time text, code, name and title are skipped, so
            ' a re-poll adds only new disclosures. The date part is the page's date dd, unpadded,
            ' e.g. "2015/5/21 09:00".
            If CheckListDuplication(CStr(dd.Year) & "/" & CStr(dd.Month) & "/" & CStr(dd.Day) & " " & kjTime.Trim, kjCode.Trim, kjName.Trim, varArr(1).Trim) = False Then
                Dim LVItem As ListViewItem
                LVItem = lvList.Items.Add(CStr(dd.Year) & "/" & CStr(dd.Month) & "/" & CStr(dd.Day) & " " & kjTime.Trim)
                LVItem.SubItems.Add(kjCode.Trim)
                LVItem.SubItems.Add(kjName.Trim)
                LVItem.SubItems.Add(varArr(1).Trim)
                LVItem.SubItems.Add(varArr(0).Trim)
                LVItem.SubItems.Add(kjXbrl.Trim)
                LVItem.SubItems.Add(kjPlace.Trim)
                LVItem.SubItems.Add(kjHistroy.Trim)
                ' Read and alerted start blank. The new flag "1" lets SetFilter count the row once
                ' for the alert and then clear it.
                LVItem.SubItems.Add("")
                LVItem.SubItems.Add("")
                LVItem.SubItems.Add("1")
            End If

            If ADMIN_MODE = 1 Then
                'DB既存レコードの重複チェック
                If CheckDuplication(CStr(dd.Year) & "/" & CStr(dd.Month) & "/" & CStr(dd.Day) & " " & kjTime.Trim, kjCode.Trim, varArr(1).Trim) = False Then

                    If 1 = 1 Then

                        sSQL = ""
                        sSQL = sSQL & "Insert into DiscloInfo("
                        sSQL = sSQL & "RELEASE_TIME,"
                        sSQL = sSQL & "CODE,"
                        sSQL = sSQL & "COP_NAME,"
                        sSQL = sSQL & "TITLE,"
                        sSQL = sSQL & "PDF,"
                        sSQL = sSQL & "XBRL,"
                        sSQL = sSQL & "MARCKET,"
                        sSQL = sSQL & "HISTORY,"
                        sSQL = sSQL & "WP_FLAG"
                        sSQL = sSQL & ")"
                        sSQL = sSQL & "VALUES ("
                        ' Seconds ":00" are appended so the text fits the yyyy/MM/dd HH:mm:ss
                        ' format. Single quotes in every value are doubled to keep the SQL
                        ' literals intact.
                        sSQL = sSQL & "FORMAT('" & CStr(dd.Year) & "/" & CStr(dd.Month) & "/" & CStr(dd.Day) & " " & kjTime.Trim.Replace("'", "''") & ":00','yyyy/MM/dd HH:mm:ss'),"
                        sSQL = sSQL & "'" & kjCode.Trim.Replace("'", "''") & "',"
                        sSQL = sSQL & "'" & kjName.Trim.Replace("'", "''") & "',"
                        sSQL = sSQL & "'" & varArr(1).Trim.Replace("'", "''") & "',"
                        sSQL = sSQL & "'" & varArr(0).Trim.Replace("'", "''") & "',"
                        sSQL = sSQL & "'" & kjXbrl.Trim.Replace("'", "''") & "',"
                        sSQL = sSQL & "'" & kjPlace.Trim.Replace("'", "''") & "',"
                        sSQL = sSQL & "'" & kjHistroy.Trim.Replace("'", "''") & "',"
                        sSQL = sSQL & "'0')"

                        ' Every inserted row gets WP_FLAG '0'. CheckDuplication can filter on
                        ' WP_FLAG '1' when asked.
                        ExecuteSQL(DB_PATH, DB_PW, sSQL)

                    End If
                End If
            End If

            EO = EO + 1

        Loop

    End Sub

    ''' <summary>
    ''' Returns True when lvList already has a row whose time, code, name and title texts all equal
    ''' the arguments. The loop stops at the first match.
    ''' </summary>
    Private Function CheckListDuplication(sTime As String, sCode As String, sName As String, sTitle As String)
        Dim flg As Object = False
        Dim i As Integer

        For i = 0 To lvList.Items.Count - 1
            If sTime = lvList.Items(i).SubItems(0).Text And _
                sCode = lvList.Items(i).SubItems(1).Text And _
                sName = lvList.Items(i).SubItems(2).Text And _
                sTitle = lvList.Items(i).SubItems(3).Text Then flg = True : Exit For
        Next

        Return flg

    End Function

    ''' <summary>
    ''' Returns True when DiscloInfo holds at least one row with the same release time, code and
    ''' title. When WP_FLAG is True, the row must also carry WP_FLAG '1'. A new connection is opened
    ''' and disposed on each call.
    ''' </summary>
    Private Function CheckDuplication(sDate As Date, sCode As String, sTitle As String, Optional WP_FLAG As Boolean = False) As Object

        Dim CN As New OleDbConnection
        Dim CMD As New OleDbCommand
        Dim DA As OleDbDataAdapter
        Dim DT As DataTable

        CN.ConnectionString = "Provider=Microsoft.Jet.OleDb.4.0;" & _
        "Data Source=" & DB_PATH & ";" & _
        "Jet OLEDB:Engine Type= 5;" & _
        "Jet OLEDB:Database Password=" & DB_PW & ";"

        CMD = CN.CreateCommand
        DA = New OleDbDataAdapter(CMD)
        DT = New DataTable

        CN.Open()

        Dim sSQL As String

        sSQL = ""
        sSQL = sSQL & "Select CODE from DiscloInfo Where "
        ' The RELEASE_TIME parameter is passed through Format so both sides compare in the same
        ' yyyy/MM/dd HH:mm:ss text form.
        sSQL = sSQL & "RELEASE_TIME = format(?,'yyyy/MM/dd HH:mm:ss') "
        sSQL = sSQL & " and CODE = ?"
        sSQL = sSQL & " and TITLE = ?"
        If WP_FLAG = True Then
            sSQL = sSQL & " and WP_FLAG = '" & 1 & "'"
        End If

        CMD.CommandText = sSQL
        ' OLE DB binds "?" markers by position, not by name. These three parameters must stay in
        ' the same order as the markers in sSQL.
        CMD.Parameters.AddWithValue("@RELEASE_TIME", CStr(sDate))
        CMD.Parameters.AddWithValue("@CODE", sCode)
        CMD.Parameters.AddWithValue("@TITLE", sTitle)

        DA.Fill(DT)

        If DT.Rows.Count <= 0 Then
            CheckDuplication = False
        Else
            CheckDuplication = True
        End If
        DT.Dispose()
        DA.Dispose()
        CMD.Dispose()
        CN.Dispose()
        CN.Close()

    End Function

    ''' <summary>
    ''' Maps an odd counter to "odd" and an even one to "even". For example, 1 gives "odd" and 2
    ''' gives "even", matching the alternating row classes.
    ''' </summary>
    Private Function EvenOdd(i As Integer)
        If i Mod 2 = 0 Then
            Return "even"
        Else
            Return "odd"
        End If
    End Function

    ''' <summary>
    ''' Returns page p's HTML for date dd, or "" when GetHTML reports an error. In that case the
    ''' error text is shown in lblMsg.
    ''' </summary>
    Private Function GetPageHTML(p As Integer, dd As Date)
        Dim src As String = ""
        ' The page number is padded to three digits: 1 becomes "001", and 12 becomes "012". Month
        ' and day are padded to two: 5 becomes "05". The date part is therefore year, month and
        ' day as eight digits.
        src = GetHTML(BASE_URL.Replace("$REPLACE_PAGE$", ("00" & p.ToString).PadLeft(5).Substring(2, 3)).Replace("$REPLACE_DATE$", dd.Year & ("0" & dd.Month).PadLeft(3).Substring(1, 2) & ("0" & dd.Day).PadLeft(3).Substring(1, 2)))
        If Mid(src, 1, 5) = "ERROR" Then
            lblMsg.Text = src
            Return ""
        Else
            Return src
        End If
    End Function

    Private Sub lvFilter_Click(sender As Object, e As EventArgs) Handles lvFilter.Click
        lblMsg.Text = ""
        DisplayToViewer(lvFilter)
    End Sub

    ''' <summary>
    ''' Loads the selected row's PDF into the viewer and its extracted text into txtPDF. It also
    ''' opens the side pages for the company code and marks the row as read.
    ''' </summary>
    Private Sub DisplayToViewer(ByVal lv As ListView)
        If lv.SelectedItems.Count = 0 Then Exit Sub
        sCopCode = Mid(lv.SelectedItems(0).SubItems(1).Text, 1, 4)
        ' Column 4 holds the link from the title cell and is appended to the site URL.
        wb.Navigate(My.Settings.DisclosureSiteUrl & lv.SelectedItems(0).SubItems(4).Text)
        txtPDF.Text = GetTextFromPDF(My.Settings.DisclosureSiteUrl & lv.SelectedItems(0).SubItems(4).Text)

        wbY.Navigate("http://stocks.finance.yahoo.co.jp/stocks/chart/?code=" & sCopCode)
        wbKarauri.Navigate("http://karauri.net/" & sCopCode & "/")
        wbKabutan.Navigate("https://kabutan.jp/stock/finance?code=" & sCopCode)
        WBbuffett.Navigate("https://www.buffett-code.com/company/" & sCopCode & "/")
        Application.DoEvents()

        ' The index passed in is the row's position in lvFilter. SetLVFlag uses it to find the
        ' matching row in lvList and set its read column.
        SetLVFlag(lv.SelectedItems(0).Index, "KIDOKU")
        ' Image 4 is the read icon that SetFilter also applies to rows already read.
        lvFilter.SelectedItems(0).ImageIndex = 4
    End Sub

    ''' <summary>
    ''' Each keystroke in any of the three keyword boxes rebuilds the filtered view from lvList,
    ''' without refetching.
    ''' </summary>
    Private Sub txtKey_TextChanged(sender As Object, e As EventArgs) Handles txtKey.TextChanged
        SetFilter()
    End Sub

    Private Sub txtKey2_TextChanged(sender As Object, e As EventArgs) Handles txtKey2.TextChanged
        SetFilter()
    End Sub

    Private Sub txtKey3_TextChanged(sender As Object, e As EventArgs) Handles txtKey3.TextChanged
        SetFilter()
    End Sub

    ''' <summary>
    ''' Rebuilds lvFilter from the lvList rows dated on the picker's day. When any keyword box is
    ''' filled, only rows that CheckKeyword accepts are kept. It counts rows still marked new, and
    ''' opens the alert window when the alert switch is on.
    ''' </summary>
    Sub SetFilter()

        Dim i As Integer
        Dim lvi As ListViewItem

        Dim alertCount As Integer = 0

        lvFilter.Items.Clear()

        If txtKey.Text.Trim.Length = 0 And txtKey2.Text.Trim.Length = 0 And txtKey3.Text.Trim.Length = 0 Then
            For i = 0 To lvList.Items.Count - 1
                ' lvList can hold rows from several fetched dates. Only rows whose column 0 parses
                ' to the picker's year, month and day are shown.
                If CDate(lvList.Items(i).SubItems(0).Text).Year = dtPicker.Value.Year And _
                    CDate(lvList.Items(i).SubItems(0).Text).Month = dtPicker.Value.Month And _
                    CDate(lvList.Items(i).SubItems(0).Text).Day = dtPicker.Value.Day Then
                    lvi = lvFilter.Items.Add(lvList.Items(i).SubItems(0).Text)
                    lvi.SubItems.Add(lvList.Items(i).SubItems(1).Text)
                    lvi.SubItems.Add(lvList.Items(i).SubItems(2).Text)
                    lvi.SubItems.Add(lvList.Items(i).SubItems(3).Text)
                    lvi.SubItems.Add(lvList.Items(i).SubItems(4).Text)
                    lvi.SubItems.Add(lvList.Items(i).SubItems(5).Text)
                    lvi.SubItems.Add(lvList.Items(i).SubItems(6).Text)
                    lvi.SubItems.Add(lvList.Items(i).SubItems(7).Text)
                    lvi.SubItems.Add(lvList.Items(i).SubItems(8).Text)
                    lvi.SubItems.Add(lvList.Items(i).SubItems(9).Text)
                    lvi.SubItems.Add(lvList.Items(i).SubItems(10).Text)

                    If lvList.Items(i).SubItems(10).Text = "1" Then
                        alertCount = alertCount + 1
                        lvi.ImageIndex = 5
                        ' The new flag is cleared in lvList after it is counted, so a later
                        ' rebuild or re-poll does not alert on the same row again.
                        lvList.Items(i).SubItems(10).Text = ""
                    End If

                    '既読済
                    If lvList.Items(i).SubItems(8).Text = "1" Then
                        ' This is tested after the new icon is set, so a row that is both new and
                        ' read shows the read icon.
                        lvi.ImageIndex = 4
                    End If

                End If
            Next
        Else
            For i = 0 To lvList.Items.Count - 1
                If CDate(lvList.Items(i).SubItems(0).Text).Year = dtPicker.Value.Year And _
                    CDate(lvList.Items(i).SubItems(0).Text).Month = dtPicker.Value.Month And _
                    CDate(lvList.Items(i).SubItems(0).Text).Day = dtPicker.Value.Day Then
                    If CheckKeyword(i) = True Then
                        lvi = lvFilter.Items.Add(lvList.Items(i).SubItems(0).Text)
                        lvi.SubItems.Add(lvList.Items(i).SubItems(1).Text)
                        lvi.SubItems.Add(lvList.Items(i).SubItems(2).Text)
                        lvi.SubItems.Add(lvList.Items(i).SubItems(3).Text)
                        lvi.SubItems.Add(lvList.Items(i).SubItems(4).Text)
                        lvi.SubItems.Add(lvList.Items(i).SubItems(5).Text)
                        lvi.SubItems.Add(lvList.Items(i).SubItems(6).Text)
                        lvi.SubItems.Add(lvList.Items(i).SubItems(7).Text)
                        lvi.SubItems.Add(lvList.Items(i).SubItems(8).Text)
                        lvi.SubItems.Add(lvList.Items(i).SubItems(9).Text)
                        lvi.SubItems.Add(lvList.Items(i).SubItems(10).Text)
                        If lvList.Items(i).SubItems(10).Text = "1" Then
                            alertCount = alertCount + 1
                            lvi.ImageIndex = 5
                            lvList.Items(i).SubItems(10).Text = ""
                        End If

                        '既読済
                        If lvList.Items(i).SubItems(8).Text = "1" Then
                            lvi.ImageIndex = 4
                        End If

                        ' Only keyword matches are marked as alerted, and only while the alert
                        ' switch is on.
                        If chkAlert.Checked = True Then
                            lvList.Items(i).SubItems(9).Text = "1"
                            lvi.SubItems(9).Text = "1"
                        End If
                    End If

                End If
            Next

        End If

        If chkAlert.Checked = True Then
            If alertCount > 0 Then
                ' The count is stored before the alert window opens.
                UpdateCountAll = alertCount
                frmAlert.Show()
            End If
        End If

        ' Assigning a new sorter sorts the rows by column 0, the time text.
        lvFilter.ListViewItemSorter = New ListViewItemComparer(lvFilter.Columns(0).Index)

        lblMsg.Text = CStr(lvFilter.Items.Count) & "件取得完了"

    End Sub

    ''' <summary>
    ''' Returns True if any non-blank keyword box occurs in the row's code, name or title, so the
    ''' boxes combine with OR. The blank test trims the text, but the search uses the text as typed
    ''' and is case-sensitive.
    ''' </summary>
    Private Function CheckKeyword(i As Integer)
        Dim rtVal As Object = False
        If Not txtKey.Text.Trim = "" Then
            If lvList.Items(i).SubItems(1).Text.IndexOf(txtKey.Text) <> -1 Or _
                    lvList.Items(i).SubItems(2).Text.IndexOf(txtKey.Text) <> -1 Or _
                    lvList.Items(i).SubItems(3).Text.IndexOf(txtKey.Text) <> -1 Then
                rtVal = True
            End If
        End If


        If Not txtKey2.Text.Trim = "" Then
            If lvList.Items(i).SubItems(1).Text.IndexOf(txtKey2.Text) <> -1 Or _
                    lvList.Items(i).SubItems(2).Text.IndexOf(txtKey2.Text) <> -1 Or _
                    lvList.Items(i).SubItems(3).Text.IndexOf(txtKey2.Text) <> -1 Then
                rtVal = True
            End If
        End If

        If Not txtKey3.Text.Trim = "" Then
            If lvList.Items(i).SubItems(1).Text.IndexOf(txtKey3.Text) <> -1 Or _
                    lvList.Items(i).SubItems(2).Text.IndexOf(txtKey3.Text) <> -1 Or _
                    lvList.Items(i).SubItems(3).Text.IndexOf(txtKey3.Text) <> -1 Then
                rtVal = True
            End If
        End If

        Return rtVal

    End Function

    Private Sub cmdYDetail_Click(sender As Object, e As EventArgs) Handles cmdYDetail.Click
        wbY.Navigate("http://stocks.finance.yahoo.co.jp/stocks/detail/?code=" & sCopCode)
    End Sub

    Private Sub cmdYChart_Click(sender As Object, e As EventArgs) Handles cmdYChart.Click
        wbY.Navigate("http://stocks.finance.yahoo.co.jp/stocks/chart/?code=" & sCopCode)
    End Sub

    Private Sub cmdYSinyou_Click(sender As Object, e As EventArgs) Handles cmdYSinyou.Click
        wbY.Navigate("http://info.finance.yahoo.co.jp/history/margin/?code=" & sCopCode)
    End Sub

    Private Sub cmdYCopInfo_Click(sender As Object, e As EventArgs) Handles cmdYCopInfo.Click
        wbY.Navigate("http://stocks.finance.yahoo.co.jp/stocks/profile/?code=" & sCopCode)
    End Sub

    Private Sub cmdYkabuyu_Click(sender As Object, e As EventArgs) Handles cmdYkabuyu.Click
        wbY.Navigate("http://info.finance.yahoo.co.jp/stockholder/detail/?code=" & sCopCode)
    End Sub

    Private Sub cmdYExpectation_Click(sender As Object, e As EventArgs) Handles cmdYExpectation.Click
        wbY.Navigate("http://kabuyoho.ifis.co.jp/index.php?id=100&action=tp1&sa=report&bcode=" & sCopCode)
    End Sub

    Private Sub chkAlert_CheckedChanged(sender As Object, e As EventArgs) Handles chkAlert.CheckedChanged
        ' Turning the switch on runs a refresh at once and then starts the timer, whose ticks
        ' repeat the same refresh.
        If chkAlert.Checked = True Then
            chkAlert.Text = "　 ON"
            chkAlert.ImageIndex = 8
            StartAlertProcess()
            tmrAlert.Start()
        Else
            chkAlert.Text = "　 OFF"
            chkAlert.ImageIndex = 9
            tmrAlert.Stop()
        End If
    End Sub

    ''' <summary>
    ''' Finds every lvList row whose first four columns equal lvFilter row r and sets its read (8)
    ''' or alerted (9) column. The Integer 1 becomes the text "1" that SetFilter tests.
    ''' </summary>
    Private Sub SetLVFlag(r As Integer, flg As String)
        Dim i As Integer
        For i = 0 To lvList.Items.Count - 1
            If lvFilter.Items.Item(r).SubItems(0).Text = lvList.Items(i).SubItems(0).Text And _
                lvFilter.Items.Item(r).SubItems(1).Text = lvList.Items(i).SubItems(1).Text And _
                lvFilter.Items.Item(r).SubItems(2).Text = lvList.Items(i).SubItems(2).Text And _
                lvFilter.Items.Item(r).SubItems(3).Text = lvList.Items(i).SubItems(3).Text Then

                Select Case flg
                    Case "KIDOKU"
                        lvList.Items(i).SubItems(8).Text = 1
                    Case "ALERT"
                        lvList.Items(i).SubItems(9).Text = 1
                End Select

            End If

        Next
    End Sub

    Private Sub tmrAlert_Tick(sender As Object, e As EventArgs) Handles tmrAlert.Tick
        StartAlertProcess()
    End Sub

    ''' <summary>
    ''' An alert check is a full StartProc for the picker's date. New rows show up through the new
    ''' flag that SetFilter counts.
    ''' </summary>
    Private Sub StartAlertProcess()
        StartProc(dtPicker.Value)

    End Sub

End Class

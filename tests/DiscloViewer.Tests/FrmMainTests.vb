''' <summary>
''' Drives the real frmMain against the stand-in. Windows Forms under Mono wants one thread, so
''' all of these run in one class, one after another.
''' </summary>
Public Class FrmMainTests
    Implements IClassFixture(Of StubFixture)

    ''' <summary>
    ''' One StubFixture, and so one stub process and one data folder, is shared by every test in
    ''' this class, so each test writes its own day's file: the days used (3/2 to 3/12, and 4/2 and
    ''' 4/6 from the theory) never repeat.
    ''' </summary>
    Private ReadOnly stub As StubFixture

    Public Sub New(fixture As StubFixture)
        stub = fixture
    End Sub

    ''' <summary>Numbered row i: time 09:00 plus i minutes, and code, name, title and PDF from i.</summary>
    Private Shared Function Row(i As Integer) As String
        ' Fields follow the stub's TSV order: time, code, name, title, PDF, XBRL, exchange,
        ' history. For example, i = 3 gives 09:03, 10003, 会社3, 表題3, p3.pdf, "", 東, "". The year
        ' 2000 date only serves to format HH:mm.
        Return String.Join(vbTab, New Date(2000, 1, 1, 9, 0, 0).AddMinutes(i).ToString("HH:mm"), CStr(10000 + i), "会社" & i, "表題" & i, "p" & i & ".pdf", "", "東", "")
    End Function

    Private Sub WriteDay(day As Date, rows As IEnumerable(Of String))
        ' The file name matches the yyyyMMdd.tsv that the stub's ListPage looks up, and
        ' WriteAllLines replaces any earlier content.
        File.WriteAllLines(Path.Combine(stub.DataDir, day.ToString("yyyyMMdd") & ".tsv"), rows)
    End Sub

    Private Sub AppendRows(day As Date, ParamArray rows As String())
        ' Added rows go after the existing ones, so the stub serves them last, whatever their
        ' times.
        File.AppendAllLines(Path.Combine(stub.DataDir, day.ToString("yyyyMMdd") & ".tsv"), rows)
    End Sub

    ''' <summary>Numbered rows n-1 down to 0, newest first as the site lists them.</summary>
    Private Shared Function Rows(n As Integer) As IEnumerable(Of String)
        ' For example, Rows(3) yields Row(2), Row(1), Row(0), that is 09:02, 09:01, 09:00.
        Return Enumerable.Range(0, n).Reverse().Select(AddressOf Row)
    End Function

    Private Shared Function OpenMain(Optional day As Date = Nothing) As frmMain
        Dim f As New frmMain
        f.Show()
        ' An omitted day is Date's default value, so the picker keeps whatever frmMain gives it on
        ' load. Callers read the lists straight after this returns.
        If day <> Nothing Then f.dtPicker.Value = day
        Return f
    End Function

    Private Shared Function Column(f As frmMain, c As Integer) As String()
        ' Items are read in the order lvFilter shows them. Subitem 0 is the time, 1 the code, and
        ' 9 the flag that the alert test checks.
        Return f.lvFilter.Items.Cast(Of ListViewItem).Select(Function(it) it.SubItems(c).Text).ToArray()
    End Function

    <Fact>
    Public Sub LoadsADayFromAllItsPagesInTimeOrder()
        ' 150 rows need pages 001 and 002 of the stub, at 100 rows a page. The file lists 09:149
        ' down to 09:00, yet the view is expected oldest first. The ordinal check works because
        ' every time has the same date prefix and zero-padded HH:mm.
        WriteDay(#2025-03-03#, Rows(150))
        Using f As frmMain = OpenMain(#2025-03-03#)
            Assert.Equal("150件取得完了", f.lblMsg.Text)
            Dim times As String() = Column(f, 0)
            Assert.Equal(150, times.Length)
            Assert.Equal("2025/3/3 09:00", times(0))
            Assert.Equal(times.OrderBy(Function(t) t, StringComparer.Ordinal), times)
        End Using

        ' Going back a day while page 2 of 2025/3/3 is loading keeps that page under 2025/3/3.
        WriteDay(#2025-03-02#, Rows(2))
        Using f As frmMain = OpenMain()
            ' This is a Forms timer, so Tick runs only while the UI thread pumps messages, that
            ' is, during the load that setting dtPicker starts. Tick stops itself so that
            ' Yesterday is clicked once.
            Using switcher As New Timer With {.Interval = 1}
                AddHandler switcher.Tick, Sub()
                                              switcher.Stop()
                                              f.cmdYesterday.PerformClick()
                                          End Sub
                switcher.Start()
                f.dtPicker.Value = #2025-03-03#
            End Using
            ' Only 3/2's two rows may be shown, and going back to 3/3 must still give all 150, so
            ' no row from the interrupted load was filed under 3/2.
            Assert.Equal({"2025/3/2 09:00", "2025/3/2 09:01"}, Column(f, 0))
            f.cmdTomorrow.PerformClick()
            Assert.Equal(150, f.lvFilter.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ShowsNoDataForADayWithNoneAndWhenTheSiteIsDown()
        ' No 20250310.tsv exists, so the stub answers with its "no information" page.
        Using f As frmMain = OpenMain(#2025-03-10#)
            Assert.Empty(f.lvFilter.Items)
            Assert.Equal("該当データなし", f.lblMsg.Text)
        End Using

        WriteDay(#2025-03-11#, Rows(3))
        ' FreePort returns a port that nothing listens on, so every request to the site fails. The
        ' Finally restores the stub URL for the later tests.
        DiscloViewer.My.MySettings.Default("DisclosureSiteUrl") = "http://127.0.0.1:" & StubFixture.FreePort() & "/"
        Try
            Using f As frmMain = OpenMain(#2025-03-11#)
                Assert.Empty(f.lvFilter.Items)
                Assert.Equal("該当データなし", f.lblMsg.Text)
            End Using
        Finally
            DiscloViewer.My.MySettings.Default("DisclosureSiteUrl") = stub.Url
        End Try
    End Sub

    <Fact>
    Public Sub DayButtonsShowThatDayAndUpdateAddsOnlyNewRows()
        WriteDay(#2025-03-04#, Rows(2))
        WriteDay(#2025-03-05#, Rows(3))
        Using f As frmMain = OpenMain(#2025-03-05#)
            f.cmdYesterday.PerformClick()
            Assert.Equal({"2025/3/4 09:00", "2025/3/4 09:01"}, Column(f, 0))
            f.cmdTomorrow.PerformClick()
            Assert.Equal(3, f.lvFilter.Items.Count)
            Assert.All(Column(f, 0), Sub(t) Assert.StartsWith("2025/3/5 ", t))

            AppendRows(#2025-03-05#, Row(3))
            f.cmdUpdate.PerformClick()
            Assert.Equal(4, f.lvFilter.Items.Count)
            ' lvList is expected to hold both loaded days: 3/4's 2 rows plus 3/5's 4. The update
            ' therefore added just Row(3) and did not repeat 3/5's first three.
            Assert.Equal(2 + 4, f.lvList.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub KeywordsMatchCodeNameOrTitleAndAnyBoxIsEnough()
        WriteDay(#2025-03-06#, Rows(4))
        Using f As frmMain = OpenMain(#2025-03-06#)
            ' Each assignment is expected to refilter at once. The boxes widen the result: code
            ' 10000, then name 会社1 adds 10001, then title 表題3 adds 10003.
            f.txtKey.Text = "10000"
            Assert.Equal({"10000"}, Column(f, 1))
            f.txtKey2.Text = "会社1"
            Assert.Equal({"10000", "10001"}, Column(f, 1))
            f.txtKey3.Text = "表題3"
            Assert.Equal({"10000", "10001", "10003"}, Column(f, 1))

            f.txtKey.Text = ""
            f.txtKey2.Text = ""
            ' A box holding only a space is expected to act as empty, so all 4 rows come back.
            f.txtKey3.Text = " "
            Assert.Equal(4, f.lvFilter.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingARowShowsItsPdfTextAndMarksItRead()
        WriteDay(#2025-03-07#, Rows(2))
        Dim builder As New UglyToad.PdfPig.Writer.PdfDocumentBuilder
        Dim font = builder.AddStandard14Font(UglyToad.PdfPig.Fonts.Standard14Fonts.Standard14Font.Helvetica)
        builder.AddPage(UglyToad.PdfPig.Content.PageSize.A4).AddText("Dividend notice", 12, New UglyToad.PdfPig.Core.PdfPoint(50, 700), font)
        ' Only p0.pdf, which Row(0) names, is written. Row 1's p1.pdf is missing, so the stub
        ' answers 404 for it.
        File.WriteAllBytes(Path.Combine(stub.DataDir, "p0.pdf"), builder.Build())

        Using f As frmMain = OpenMain(#2025-03-07#)
            ' lvFilter is oldest first, so item 0 is 09:00, that is, Row(0) and p0.pdf.
            Choose(f, 0)
            Assert.Contains("Dividend notice", f.txtPDF.Text)
            Assert.Equal(4, f.lvFilter.Items(0).ImageIndex)

            Choose(f, 1)
            Assert.StartsWith("ERROR", f.txtPDF.Text)
        End Using
    End Sub

    Private Shared Sub Choose(f As frmMain, index As Integer)
        f.lvFilter.Items(index).Selected = True
        ' ListView has no PerformClick, and setting Selected does not raise Click, so the
        ' protected Control.OnClick is invoked by reflection.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.lvFilter, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub AlertRefreshesCountsNewRowsAndMarksKeywordRows()
        WriteDay(#2025-03-12#, Rows(2))
        Using f As frmMain = OpenMain(#2025-03-12#)
            ' Three new rows arrive. Of these, 表題10 and 表題11 contain the keyword 表題1 and 表題20 does
            ' not, which is where the expected count of 2 comes from.
            AppendRows(#2025-03-12#, Row(10), Row(11), Row(20))
            f.txtKey.Text = "表題1"
            Assert.Equal({"10001"}, Column(f, 1))

            f.chkAlert.Checked = True
            Try
                Assert.True(f.tmrAlert.Enabled)
                ' Checking the box is expected to refresh at once, without waiting for a timer
                ' tick.
                Assert.Equal({"10001", "10010", "10011"}, Column(f, 1))
                Assert.Equal(2, UpdateCountAll)
                Assert.True(DiscloViewer.My.MyProject.Forms.frmAlert.Visible)
                Assert.Contains("2", DiscloViewer.My.MyProject.Forms.frmAlert.lblCount.Text)
                Assert.All(Column(f, 9), Sub(flag) Assert.Equal("1", flag))
                ' lvList keeps file order: 10001, 10000, 10010, 10011, 10020. The flag is "1" on
                ' every row matching the keyword, including the older 10001, and empty on the
                ' rest.
                Assert.Equal({"1", "", "1", "1", ""}, f.lvList.Items.Cast(Of ListViewItem).Select(Function(it) it.SubItems(9).Text))
            Finally
                ' The alert is the My.Forms default instance, so it is closed here to stop it from
                ' lingering into later tests.
                DiscloViewer.My.MyProject.Forms.frmAlert.Close()
                f.chkAlert.Checked = False
            End Try
            Assert.False(f.tmrAlert.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub UpdateCheckDoesNotPromptWhenTheVersionIsCurrentOrTheServerIsDown()
        Dim prompted As Boolean = False
        ' A modal prompt runs its own message loop, so this Forms timer keeps ticking and can
        ' close it. The test then finishes instead of hanging.
        Using guard As New Timer With {.Interval = 3000}
            ' A prompt is modal; this closes it and records that it came.
            AddHandler guard.Tick, Sub()
                                       For Each frm As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                           If frm.Text = "バージョンチェック" Then prompted = True : frm.Close()
                                       Next
                                   End Sub
            guard.Start()
            Using f As frmMain = OpenMain()
                ' The fixture's version.txt holds 1.07, the same as the title, so no prompt is
                ' due.
                Assert.Equal("DiscloViewer Version 1.07", f.Text)
            End Using
            DiscloViewer.My.MySettings.Default("UpdateServerUrl") = "http://127.0.0.1:" & StubFixture.FreePort() & "/"
            Try
                OpenMain().Dispose()
            Finally
                DiscloViewer.My.MySettings.Default("UpdateServerUrl") = stub.Url
            End Try
        End Using
        Assert.False(prompted)
    End Sub

    <Theory>
    <InlineData(120)>
    <InlineData(250)>
    Public Sub ReadsEveryPageAndKeepsEachRowsCellsTogether(n As Integer)
        ' The day is 4/1 plus n mod 7: 120 gives 4/2 and 250 gives 4/6. 250 rows take stub pages
        ' 001 to 003 (100, 100 and 50 rows).
        Dim day As Date = #2025-04-01#.AddDays(n Mod 7)
        WriteDay(day, Rows(n))
        Using f As frmMain = OpenMain(day)
            Assert.Equal(n, f.lvFilter.Items.Count)
            For Each it As ListViewItem In f.lvFilter.Items
                ' The row number comes back from the time. For example, 10:59 is 119 minutes after
                ' 09:00, so all four other cells must come from Row(119).
                Dim i As Integer = CInt((CDate(it.Text).TimeOfDay - New TimeSpan(9, 0, 0)).TotalMinutes)
                Assert.Equal({CStr(10000 + i), "会社" & i, "表題" & i, "p" & i & ".pdf"}, {it.SubItems(1).Text, it.SubItems(2).Text, it.SubItems(3).Text, it.SubItems(4).Text})
            Next
        End Using
    End Sub

End Class

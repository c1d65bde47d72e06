' One test a job of Form1, driven through its own handlers, then the rules they rest on.
Public Class Form1Tests

#Region "Licence (RegHandler stand-in: the licence server always refuses)"

    ''' <summary>
    ''' The form is built but never shown, so Form1_Load runs only because Click invokes it by name
    ''' with the form as sender. Answering clicks OK in each box that opens and keeps its text, so
    ''' the list holds exactly the boxes raised during load, in order.
    ''' </summary>
    <Fact>
    Public Sub Load_ShowsTheRegistrationPanelOverTheForm()
        Using f As New Form1
            ' The licence library's init always fails with "Error: No Saved License", so loading
            ' raises that one box and nothing else.
            Dim texts = Answering(Sub() Click(f, "Form1_Load"))
            Assert.Equal({"Error: No Saved License"}, texts)
            ' Shown reads the control's own visibility flag, because Visible would be False for
            ' every control of a form that is never shown.
            Assert.True(Shown(Part(f, "Panel4")))
            ' The panel is moved to the form's top-left corner, which is how it covers the rest of
            ' the form.
            Assert.Equal(New Drawing.Point(0, 0), Part(f, "Panel4").Location)
            Assert.Equal("7 DAY TRIAL", Part(f, "TextBox_submit").Text)
        End Using
    End Sub

    ''' <summary>
    ''' Submitting runs check with the typed address; it always fails, so a second box follows the
    ''' load box and the panel is not hidden.
    ''' </summary>
    <Fact>
    Public Sub Submit_IsRefusedAndThePanelStays()
        Using f As New Form1
            Dim texts = Answering(Sub()
                                      Click(f, "Form1_Load")
                                      Part(f, "TextBox_submit").Text = "someone@example.com"
                                      Click(f, "Button_submit_Click")
                                  End Sub)
            ' Order matters here: the load box comes first, then the one from the failed check.
            Assert.Equal({"Error: No Saved License", "Error: License not found"}, texts)
            Assert.True(Shown(Part(f, "Panel4")))
        End Using
    End Sub

    ''' <summary>
    ''' There is no Using block: answering "Yes" to the confirmation closes the form, and the test
    ''' then asserts that it was disposed.
    ''' </summary>
    <Fact>
    Public Sub ClearLicence_ClosesTheForm()
        Dim f As New Form1
        Dim texts = Answering(Sub() Click(f, "Label13_Click"), "Yes")
        Assert.Equal({"Clear License File for this Application?"}, texts)
        Assert.True(f.IsDisposed)
    End Sub

#End Region

#Region "Settings: proxies, threads, Start and Stop, status"

    ''' <summary>
    ''' Of the four lines, one has no colon and one repeats an earlier line, so two proxies remain,
    ''' in the order they first appear.
    ''' </summary>
    <Fact>
    Public Sub LoadProxies_KeepsEachLineWithAColonOnce()
        Dim file = Path.Combine(NewFolder, "Proxies.txt")
        IO.File.WriteAllLines(file, {"10.0.0.1:8080", "no port", "10.0.0.1:8080", "10.0.0.2:3128"})
        Using f As New Form1
            Part(f, "OpenFileDialog1").FileName = file
            ' "Open" is clicked in the file dialog, which keeps the FileName set above, and "Yes"
            ' answers the question about clearing the old proxies.
            Dim texts = Answering(Sub() Click(f, "Button5_Click"), "Open", "Yes")
            Assert.Equal({"Clear proxies first?"}, texts)
            Assert.Equal({"10.0.0.1:8080", "10.0.0.2:3128"}, Part(f, "listof_proxies"))
            Assert.Equal("2 proxies loaded", Part(f, "Label2").Text)
        End Using
    End Sub

    ''' <summary>
    ''' One proxy is loaded directly through loadproxies, which skips the file dialog and the clear
    ''' question. Ten threads for one proxy pass without a box, and eleven raise the warning, so the
    ''' limit is ten per proxy.
    ''' </summary>
    <Fact>
    Public Sub MaxThreads_WarnsAboveTenPerProxy()
        Dim file = Path.Combine(NewFolder, "Proxies.txt")
        IO.File.WriteAllLines(file, {"10.0.0.1:8080"})
        Using f As New Form1
            Run(f, "loadproxies", file)
            ' Changing the text is enough to run the check, so the assignment itself has to happen
            ' inside Answering.
            Assert.Empty(Answering(Sub() Part(f, "TextBox6").Text = "10"))
            Dim texts = Answering(Sub() Part(f, "TextBox6").Text = "11")
            Assert.Equal({"Warning!  Too many connections per proxy will cause your IP to be blocked by many sites."}, texts)
        End Using
    End Sub

    ''' <summary>
    ''' Start checks its inputs in a fixed order: folder, then prefix, then at least one queued
    ''' sitemap. Each missing input raises its own box and stops there. Only when all three are
    ''' present do both timers start, with no box.
    ''' </summary>
    <Fact>
    Public Sub Start_NeedsFolderPrefixAndSitemapThenRunsTheTimers()
        Dim folder = NewFolder()
        Using f As New Form1
            Assert.Equal({"You much select a destination folder for output!"}, Answering(Sub() Click(f, "Button2_Click")))
            ' Browse sets the dialog's path and clicks the folder button while the timer clicks
            ' OK, so the text box receives that path.
            Browse(f, folder)
            Assert.Equal(folder, Part(f, "TextBox4").Text)
            ' The prefix box is not empty by default; it is cleared here only to trigger the
            ' second check. Later tests rely on the default to produce URL-list-0.txt.
            Part(f, "TextBox5").Text = ""
            Assert.Equal({"Output file prefix can not be blank!"}, Answering(Sub() Click(f, "Button2_Click")))
            Part(f, "TextBox5").Text = "URL-list"
            Assert.Equal({"Load at least 1 sitemap to start"}, Answering(Sub() Click(f, "Button2_Click")))
            Part(f, "listof_xml").Add("http://sitemaps.test/sitemap.xml")
            Assert.Empty(Answering(Sub() Click(f, "Button2_Click")))
            Assert.True(Part(f, "Timer1").Enabled)
            Assert.True(Part(f, "Timer_writeToFile").Enabled)
        End Using
    End Sub

    ''' <summary>
    ''' Stop is clicked straight after Start. Messages are then pumped for a second so that any
    ''' pending Timer1 tick can run. The one queued sitemap is still there, so no crawl took it.
    ''' </summary>
    <Fact>
    Public Sub Stop_StartsNoNewCrawl()
        Using f As New Form1
            Browse(f, NewFolder)
            Part(f, "listof_xml").Add("http://sitemaps.test/sitemap.xml")
            Click(f, "Button2_Click")
            Click(f, "Button3_Click")
            Dim until = Now.AddSeconds(1)
            While Now < until
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            End While
            Assert.Equal(1, Part(f, "listof_xml").Count)
        End Using
    End Sub

    ''' <summary>
    ''' One Timer2 tick appends each log line followed by a newline and empties the list. The thread
    ''' limit shown is the maximum minus reduce_threads, 5 - 2 = 3. "Buffer: 2" counts listof_pages,
    ''' and "Sitemaps left" counts listof_xml. The total is shown with group separators.
    ''' </summary>
    <Fact>
    Public Sub Status_DrainsTheLogAndShowsTheCounts()
        Using f As New Form1
            Part(f, "debug_out_list").AddRange({"one", "two"})
            Part(f, "TextBox6").Text = "5"
            SetPart(f, "reduce_threads", 2)
            SetPart(f, "cur_threads", 1)
            SetPart(f, "url_total", 1234567)
            Part(f, "listof_xml").Add("http://sitemaps.test/sitemap.xml")
            Part(f, "listof_pages").AddRange({"http://sitemaps.test/a", "http://sitemaps.test/b"})
            Click(f, "Timer2_Tick")
            Assert.Equal("one" & vbNewLine & "two" & vbNewLine, Part(f, "TextBox1").Text)
            Assert.Empty(Part(f, "debug_out_list"))
            Assert.Equal("Sitemaps left: 1 | Threads: 1/3 | Extracted URLs: 1,234,567 (buffer: 2)", f.Text)
            ' While reduce_threads is above zero, the label names the buffer as the limit and the
            ' thread box is locked. Once it is back at 0, the next tick clears the label and
            ' unlocks the box.
            Assert.Equal("Limited by buffer!", Part(f, "Label16").Text)
            Assert.False(Part(f, "TextBox6").Enabled)
            SetPart(f, "reduce_threads", 0)
            Click(f, "Timer2_Tick")
            Assert.Equal("", Part(f, "Label16").Text)
            Assert.True(Part(f, "TextBox6").Enabled)
        End Using
    End Sub

    ''' <summary>
    ''' Maximum threads is 2 and the buffer limit is 1. writing_file is set so the ticks leave the
    ''' two buffered pages in place. Each tick over the limit raises reduce_threads by one but never
    ''' past the maximum: 1, 2, 2. After the buffer is emptied, one tick lowers it to 1.
    ''' </summary>
    <Fact>
    Public Sub BufferOverMax_ReducesThreadsUpToMaxThenRecovers()
        Using f As New Form1
            Part(f, "TextBox6").Text = "2"
            Part(f, "TextBox2").Text = "1"
            SetPart(f, "writing_file", True)
            Part(f, "listof_pages").AddRange({"http://sitemaps.test/a", "http://sitemaps.test/b"})
            Dim seen As New List(Of Integer)
            For i = 1 To 3
                Click(f, "Timer_writeToFile_Tick")
                seen.Add(Part(f, "reduce_threads"))
            Next
            Part(f, "listof_pages").Clear()
            Click(f, "Timer_writeToFile_Tick")
            seen.Add(Part(f, "reduce_threads"))
            Assert.Equal({1, 2, 2, 1}, seen)
        End Using
    End Sub

    ''' <summary>
    ''' The first menu item copies the whole log. Its second click, on an empty log, only has to
    ''' complete without an exception escaping the test.
    ''' </summary>
    <Fact>
    Public Sub CopyAll_PutsTheWholeLogOnTheClipboard()
        Using f As New Form1
            Dim log = Part(f, "TextBox1")
            log.Text = "one" & vbNewLine & "two"
            log.ContextMenuStrip.Items(0).PerformClick()
            Assert.Equal(log.Text, Clipboard.GetText())
            log.Text = ""
            log.ContextMenuStrip.Items(0).PerformClick()
        End Using
    End Sub

#End Region

#Region "Load sitemap, the crawl and the output files"

    <Fact>
    Public Sub LoadSitemap_QueuesADirectSitemapAndRefusesBadUrls()
        Using site As New Site, f As New Form1
            site.Serve("/pages.xml", Sitemap(site.Url & "/a"))
            Dim load = Function(url As String)
                           Part(f, "TextBox8").Text = url
                           Return Answering(Sub() Click(f, "Button7_Click"))
                       End Function
            Assert.Empty(load(site.Url & "/pages.xml"))
            Assert.Equal({site.Url & "/pages.xml"}, Part(f, "listof_xml"))
            Assert.Contains("Loaded: " & site.Url & "/pages.xml", CType(Part(f, "debug_out_list"), List(Of String)))
            Assert.Equal({"Error: Invalid source URL!"}, load("ftp://sitemaps.test/pages.xml"))
            Assert.Equal({"Error: Source URL! too short!"}, load("http://a"))
        End Using
    End Sub

    ''' <summary>
    ''' The address given is a page with a query string, so the sitemaps are looked up at the site's
    ''' root. Each call clears the queue first. Both orders of the robots.txt lines give the same
    ''' queue, so the links end up in sorted order.
    ''' </summary>
    <Fact>
    Public Sub LoadSitemap_FindsSitemapsOfADomain()
        Using site As New Site, f As New Form1
            Dim load = Function()
                           Part(f, "listof_xml").Clear()
                           Part(f, "TextBox8").Text = site.Url & "/some/page?q=1"
                           Return Answering(Sub() Click(f, "Button7_Click"))
                       End Function
            site.Serve("/robots.txt", "User-agent: *" & vbCrLf & "Sitemap: " & site.Url & "/news.xml.gz" & vbCrLf & "Sitemap: " & site.Url & "/pages.xml" & vbCrLf)
            Assert.Empty(load())
            Assert.Equal({site.Url & "/news.xml.gz", site.Url & "/pages.xml"}, Part(f, "listof_xml"))
            site.Serve("/robots.txt", "Sitemap: " & site.Url & "/pages.xml" & vbCrLf & "Sitemap: " & site.Url & "/news.xml.gz" & vbCrLf)
            Assert.Empty(load())
            Assert.Equal({site.Url & "/news.xml.gz", site.Url & "/pages.xml"}, Part(f, "listof_xml"))

            ' With no robots.txt (a 404), the search falls back to /sitemap.xml at the root and
            ' logs it as "Found:".
            site.Clear()
            site.Serve("/sitemap.xml", Sitemap(site.Url & "/a"))
            Assert.Empty(load())
            Assert.Equal({site.Url & "/sitemap.xml"}, Part(f, "listof_xml"))
            Assert.Contains("Found: " & site.Url & "/sitemap.xml", CType(Part(f, "debug_out_list"), List(Of String)))

            ' When every request gets a 404, one box says nothing was found and the queue stays
            ' empty.
            site.Clear()
            Dim texts = load()
            Assert.Equal({"Could not determine any sitemap links" & vbNewLine & "Try entering the exact sitemap.xml URL"}, texts)
            Assert.Empty(Part(f, "listof_xml"))
        End Using
    End Sub

    ''' <summary>
    ''' The index lists pages.xml twice, and more.xml.gz lists it a third time. Even so, it is
    ''' fetched and logged only once. Routes ending in .gz are served gzipped. The two "gone" routes
    ''' get 404s. Port 1 refuses the connection, and "[bad" is not a valid address, so both of those
    ''' are logged as uncaught errors.
    ''' </summary>
    <Fact>
    Public Sub Crawl_FollowsNestedAndGzippedSitemapsIntoTheOutputFile()
        Dim folder = NewFolder()
        Using site As New Site, f As New Form1
            Dim u = site.Url
            site.Serve("/index.xml", Sitemap(u & "/pages.xml", u & "/more.xml.gz", u & "/pages.xml", u & "/gone.xml", u & "/gone.xml.gz", "http://127.0.0.1:1/down.xml", "http://[bad/x.xml.gz"))
            site.Serve("/pages.xml", Sitemap(u & "/a", u & "/b"))
            site.Serve("/more.xml.gz", Sitemap(u & "/c", u & "/pages.xml"))
            Part(f, "TextBox8").Text = u & "/index.xml"
            Click(f, "Button7_Click")
            Browse(f, folder)
            Click(f, "Button2_Click")
            ' WaitFor pumps messages for up to 20 seconds until every sitemap has been taken, no
            ' thread is running, the buffer is empty and no write is in progress.
            WaitFor(Function() Part(f, "listof_xml").Count = 0 And Part(f, "cur_threads") = 0 And Part(f, "listof_pages").Count = 0 And Not Part(f, "writing_file"))
            Click(f, "Button3_Click")

            Dim log As List(Of String) = Part(f, "debug_out_list")
            Assert.Equal(1, log.Where(Function(l) l = "XML found: " & u & "/pages.xml").Count)
            Assert.Equal(1, site.Seen.Where(Function(s) s = "/pages.xml").Count)
            Assert.Contains("404 Error: " & u & "/gone.xml", log)
            Assert.Contains("404 Error: " & u & "/gone.xml.gz", log)
            Assert.Contains("Uncaught Error: http://127.0.0.1:1/down.xml", log)
            Assert.Contains("Uncaught Error: http://[bad/x.xml.gz", log)
            ' Threads finish in any order, so the lines are sorted before comparing. Each page
            ' appears once, in the first file.
            Assert.Equal({u & "/a", u & "/b", u & "/c"}, IO.File.ReadAllLines(Path.Combine(folder, "URL-list-0.txt")).OrderBy(Function(l) l))
        End Using
    End Sub

    ''' <summary>
    ''' Both Sites act as proxies. A Site matches on the path, so it serves the absolute
    ''' sitemaps.test addresses it is sent, and Seen records the full address. Three ticks start
    ''' three crawls, which go to the first, second and first proxy in turn. Three threads over two
    ''' proxies stays under the per-proxy limit, so no box opens.
    ''' </summary>
    <Fact>
    Public Sub Crawl_SendsEachSitemapThroughTheNextProxy()
        Dim file = Path.Combine(NewFolder, "Proxies.txt")
        Using first As New Site, second As New Site, f As New Form1
            For Each proxy In {first, second}
                proxy.Serve("/1.xml", Sitemap("http://sitemaps.test/a"))
                proxy.Serve("/2.xml", Sitemap("http://sitemaps.test/b"))
                proxy.Serve("/3.xml.gz", Sitemap("http://sitemaps.test/c"))
            Next
            IO.File.WriteAllLines(file, {first.Address, second.Address})
            Run(f, "loadproxies", file)
            Part(f, "TextBox6").Text = "3"
            Part(f, "listof_xml").AddRange({"http://sitemaps.test/1.xml", "http://sitemaps.test/2.xml", "http://sitemaps.test/3.xml.gz"})
            For i = 1 To 3
                Click(f, "Timer1_Tick")
            Next
            WaitFor(Function() Part(f, "listof_pages").Count = 3)
            Assert.Equal({"http://sitemaps.test/1.xml", "http://sitemaps.test/3.xml.gz"}, first.Seen.OrderBy(Function(s) s))
            Assert.Equal({"http://sitemaps.test/2.xml"}, second.Seen)
        End Using
    End Sub

    ''' <summary>
    ''' crawl_thread runs synchronously here with no proxy. A sitemap listing the same page twice
    ''' buffers it once when the box is checked and twice when it is not.
    ''' </summary>
    <Fact>
    Public Sub Dedup_BuffersARepeatedPageOnceOnlyWhenChecked()
        Using site As New Site
            site.Serve("/pages.xml", Sitemap(site.Url & "/a", site.Url & "/a"))
            For Each check In {True, False}
                Using f As New Form1
                    Part(f, "CheckBox1").Checked = check
                    Run(f, "crawl_thread", site.Url & "/pages.xml", "")
                    Assert.Equal(If(check, 1, 2), Part(f, "listof_pages").Count)
                End Using
            Next
        End Using
    End Sub

    ''' <summary>
    ''' With three URLs per file, the first write fills file 0 with pages 1 to 3 and starts file 1
    ''' with page 4. The second write has nothing to add. Page 5 is then appended to file 1, which
    ''' still has room.
    ''' </summary>
    <Fact>
    Public Sub Output_SplitsAtUrlsPerFileAndAppendsToTheOpenFile()
        Dim folder = NewFolder()
        Using f As New Form1
            Browse(f, folder)
            Part(f, "TextBox7").Text = "3"
            Part(f, "listof_pages").AddRange({"http://sitemaps.test/1", "http://sitemaps.test/2", "http://sitemaps.test/3", "http://sitemaps.test/4"})
            Run(f, "write_out_buffer")
            Run(f, "write_out_buffer")
            Part(f, "listof_pages").Add("http://sitemaps.test/5")
            Run(f, "write_out_buffer")
            Assert.Equal({"http://sitemaps.test/1", "http://sitemaps.test/2", "http://sitemaps.test/3"}, IO.File.ReadAllLines(Path.Combine(folder, "URL-list-0.txt")))
            Assert.Equal({"http://sitemaps.test/4", "http://sitemaps.test/5"}, IO.File.ReadAllLines(Path.Combine(folder, "URL-list-1.txt")))

            ' After the folder is deleted, the write fails. It is logged with the full path of
            ' file 1, and writing_file goes back to False so that later ticks are not blocked.
            Directory.Delete(folder, True)
            Part(f, "listof_pages").Add("http://sitemaps.test/6")
            SetPart(f, "writing_file", True)
            Run(f, "write_out_buffer")
            Assert.False(Part(f, "writing_file"))
            Assert.Contains("Could not write: " & folder & "\URL-list-1.txt", CType(Part(f, "debug_out_list"), List(Of String)))
        End Using
    End Sub

#End Region

End Class

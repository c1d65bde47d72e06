' Crawls XML sitemaps on worker threads and writes every page URL they list to numbered text
' files, behind a license check done at load. Sitemap URLs enter the queue listof_xml from the
' source-URL button. Timer1 starts one crawl_thread per tick, which parses <loc> entries: nested
' sitemaps go back into the queue, and page links go into the buffer listof_pages.
' Timer_writeToFile drains that buffer through write_out_buffer and throttles the crawlers when
' the buffer grows too large. Timer2 moves queued log lines into the textbox. All lists and
' counters shared with worker threads are guarded by the single object lock.
Imports System.Text.RegularExpressions

Public Class Form1

    '''''''''''''''''''''''
    '   API related  - Expect errors!
    Dim debug_out_list As New List(Of String)
    ''' <summary>
    ''' Set by the write timer and cleared by write_out_buffer when it finishes, so only one writer
    ''' thread runs at a time.
    ''' </summary>
    Dim writing_file As Boolean = False
    Dim reg As New RegHandler

    '''''''''''''''''''''

    Dim listof_xml As New List(Of String)
    ''' <summary>
    ''' Every sitemap URL ever queued from crawled pages, so a sitemap listed twice is fetched once.
    ''' </summary>
    Dim listof_all_xml As New List(Of String)
    ''' <summary>
    ''' Buffer of extracted page URLs waiting to be written, drained by write_out_buffer.
    ''' </summary>
    Dim listof_pages As New List(Of String)
    ''' <summary>
    ''' Holds SHA-256 hashes of page links rather than the links themselves, used only for duplicate
    ''' detection.
    ''' </summary>
    Dim listof_all_pages As New HashSet(Of String)

    Dim cur_threads As Integer = 0
    Dim max_threads As Integer = 0
    ''' <summary>
    ''' Number of threads held back because the buffer is over max_buffer; the effective limit is
    ''' max_threads minus this.
    ''' </summary>
    Dim reduce_threads As Integer = 0
    Dim max_buffer As Integer = 200000

    Dim save_folder As String = ""
    Dim save_prefix As String = ""
    Dim url_count As Integer = 0
    Dim url_total As Integer = 0
    ''' <summary>
    ''' Number of URLs per output file before url_offset moves on to the next file name.
    ''' </summary>
    Dim url_max As Integer = 500000
    Dim url_offset As Integer = 0

    Dim affiliate_id As Integer = 390

    Dim listof_proxies As New List(Of String)
    Dim proxy_idx As Integer = 0
    ''' <summary>
    ''' Shared by the UI timers and worker threads for every access to the lists and counters above.
    ''' </summary>
    Dim lock As New Object

    Dim removeDuplicates As Boolean = True


    ''' <summary>
    ''' Only the registration failures named on the next line show the license panel; any other
    ''' failure closes the form. Timer2 starts regardless of the license outcome.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Check for proper registration
        reg.AppID = "FA"
        reg.initstats()
        If Not reg.init() Then
            ' On these responses the user can enter a license, so the panel is moved to the form
            ' origin and prefilled with any stored email.
            If reg.Response = "Error: Trial Period Expired" Or reg.Response = "Error: Trial Period Expired" Or reg.Response = "Error: Expired" Or reg.Response = "Error: Bad Hash" Or reg.Response = "Error: License not found" Or reg.Response = "Error: No Saved License" Then
                MsgBox(reg.Response)
                Panel4.Location = New Point(0, 0)
                Panel4.Visible = True
                If Not reg.RegEmail = "" Then
                    TextBox_submit.Text = reg.RegEmail
                End If

            Else
                MsgBox(reg.Response)
                Close()
            End If
        Else
            okLicense()
        End If


        debug_out_list.Clear()
        Timer2.Start()
        ' The field starts at 390, so after load it holds 391.
        affiliate_id += 1

    End Sub
    Private Sub okLicense()

        Panel4.Visible = False
        Label13.Text = reg.RegEmail
        MsgBox(reg.DaysLeft & " days left")

    End Sub

    ''' <summary>
    ''' Starts at most one crawl thread per tick, so the tick interval sets how fast the crawler
    ''' ramps up to the thread limit.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Label_curthreads.Text = cur_threads.ToString

        If listof_xml.Count > 0 Then
            If cur_threads < max_threads - reduce_threads Then
                SyncLock lock
                    ' The counter is raised here, before the thread starts, and lowered at the end
                    ' of crawl_thread, so the limit check on the next tick already counts this
                    ' thread.
                    cur_threads += 1
                    Dim xml As String = listof_xml(0)
                    listof_xml.RemoveAt(0)

                    Dim proxy As String = ""
                    ' Proxies are handed out round-robin: with 3 proxies, proxy_idx runs 0, 1, 2,
                    ' 0. Without proxies the empty string means a direct connection.
                    If listof_proxies.Count > 0 Then
                        proxy = listof_proxies(proxy_idx)
                        proxy_idx += 1
                        If proxy_idx = listof_proxies.Count Then
                            proxy_idx = 0
                        End If
                    End If
                    Dim t As New Threading.Thread(Sub() crawl_thread(xml, proxy))
                    t.IsBackground = True
                    t.Start()
                End SyncLock
            End If

        End If

    End Sub
    ''' <summary>
    ''' Every regex match is returned with line feeds, carriage returns and spaces stripped, so a
    ''' &lt;loc&gt; value that wraps across lines comes back as one URL.
    ''' </summary>
    Private Function extract_links(source As String, pattern As String) As List(Of String)

        Dim out As New List(Of String)
        Dim Matches As MatchCollection = Regex.Matches(source, pattern)

        For Each match As Match In Matches
            Dim getAttr As String = match.Value
            getAttr = getAttr.Replace(vbLf, "")
            getAttr = getAttr.Replace(vbCr, "")
            getAttr = getAttr.Replace(" ", "")
            out.Add(getAttr)
        Next

        Return out
    End Function

    ''' <summary>
    ''' Fetches one sitemap and sorts each &lt;loc&gt; entry: entries ending in .xml or .gz are
    ''' queued as sitemaps, and other entries that contain "http" go to the page buffer. Fetch
    ''' failures are logged by response code.
    ''' </summary>
    Private Sub crawl_thread(url As String, proxy As String)

        Dim j As New httpcontainer
        Dim useGZ As Boolean = False

        ' Compressed sitemaps go through GetUrlGZ, which decompresses the body. Plain ones use the
        ' httpcontainer GET.
        If ends_with(url, ".xml.gz") Then
            useGZ = True
        End If

        j.url = url
        j.proxy = proxy
        j.useragent = "Mozilla/5.0 (compatible; Googlebot/2.1; +http://www.google.com/bot.html)"
        If useGZ Then
            j = GetUrlGZ(j.url, "", True, j.proxy)
        Else
            j = j.do_GET(j, "", "", False, useGZ)
        End If


        If Not j.html = "" Then

            'Load all sitemap links
            Dim links As List(Of String) = extract_links(j.html, "(?<=<loc>)[\w\W]*?(?=</loc>)")

            For Each link As String In links
                If ends_with(link, ".xml") Or ends_with(link, ".gz") Then
                    SyncLock lock
                        If Not listof_all_xml.Contains(link) Then
                            listof_all_xml.Add(link)
                            listof_xml.Add(link)
                            debug_out_list.Add("XML found: " & link)
                        End If
                    End SyncLock
                Else


                    ' The hash is computed outside the lock to keep the locked section short.
                    Dim hash = reg.hash_generator("sha256", link)
                    SyncLock lock
                        If Not listof_all_pages.Contains(hash) Then
                            If link.Contains("http") Then

                                ' The hash is recorded only when duplicate removal is on. With it
                                ' off, the set never grows, so every occurrence of a link is
                                ' buffered.
                                If removeDuplicates Then

                                    listof_all_pages.Add(hash)
                                End If
                                listof_pages.Add(link)
                            End If
                        End If
                    End SyncLock

                End If
            Next
        Else

            SyncLock lock
                ' -100 is the timeout code set by GetUrlGZ.
                If j.response = 404 Then
                    debug_out_list.Add("404 Error: " & j.url)
                ElseIf j.response = -100 Then
                    debug_out_list.Add("Time Out:" & j.url)
                Else
                    debug_out_list.Add("Uncaught Error: " & j.url)
                End If
            End SyncLock


        End If


        ' This must run on every path, or the thread slot stays counted and Timer1 stops starting
        ' new crawls once the limit is reached.
        SyncLock lock
            cur_threads -= 1
        End SyncLock

    End Sub

    ''' <summary>
    ''' Case-insensitive suffix test: "A.XML" matches ".xml".
    ''' </summary>
    Private Function ends_with(source As String, endswith As String) As Boolean

        source = source.ToLower
        Dim baseLength As Integer = source.Length
        endswith = endswith.ToLower
        Dim tagLength As Integer = endswith.Length
        Dim idx As Integer = source.LastIndexOf(endswith)
        ' True when the suffix's last appearance is at the very end. For "a.xml" with ".xml":
        ' 5 - 4 = 1 = idx.
        If idx > -1 And idx = baseLength - tagLength Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Crawling starts only when an output folder, a file prefix and at least one queued sitemap
    ''' are present. It starts both the crawl timer and the write timer.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If TextBox4.Text = "" Or TextBox4.Text = "Browse for folder to output files to..." Then
            MsgBox("You much select a destination folder for output!")
        ElseIf TextBox5.Text = "" Then
            MsgBox("Output file prefix can not be blank!")
        ElseIf listof_xml.Count = 0 Then
            MsgBox("Load at least 1 sitemap to start")
        Else

            Timer1.Start()
            Timer_writeToFile.Start()
        End If

    End Sub

    ''' <summary>
    ''' Only stops new threads from starting. Running crawl threads and the write timer carry on.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Timer1.Stop()

    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick

        ' The timer stops itself while it works and restarts at the end, so a slow UI update
        ' cannot overlap the next tick.
        Timer2.Stop()
        Dim scroll As Boolean = False
        SyncLock lock
            While debug_out_list.Count > 0
                Dim s As String = debug_out_list(0)
                debug_out_list.RemoveAt(0)
                TextBox1.SelectionStart = TextBox1.TextLength
                TextBox1.SelectedText = s & vbNewLine
                scroll = True
            End While
        End SyncLock
        If scroll = True Then
            TextBox1.Select(TextBox1.TextLength, 0)
            TextBox1.ScrollToCaret()
        End If
        ' The thread-count box is locked while the buffer is throttling, because reduce_threads is
        ' measured against max_threads.
        If reduce_threads = 0 Then
            Label16.Text = ""
            TextBox6.Enabled = True
        Else
            Label16.Text = "Limited by buffer!"
            TextBox6.Enabled = False
        End If


        Dim culture = New System.Globalization.CultureInfo("en-us")
        Me.Text = "Sitemaps left: " & listof_xml.Count & " | Threads: " & cur_threads & "/" & max_threads - reduce_threads &
            " | Extracted URLs: " & url_total.ToString("N0", culture) &
            " (buffer: " & listof_pages.Count & ")"

        Timer2.Start()


    End Sub


    ''' <summary>
    ''' Returns -1 when robots.txt comes back empty; otherwise returns how many sitemap links it
    ''' queued.
    ''' </summary>
    Private Function Try_Robots_file(domain As String) As Integer
        '-1 = not found
        '0 = loaded no links
        '4 = loaded 4 links

        Dim linkcount As Integer = 0
        Dim url As String
        Dim j As httpcontainer
        url = domain & "/robots.txt"
        j = New httpcontainer
        j.url = url

        j.do_GET(j, "", "", False, False)

        If Not j.html = "" Then

            ' Compressed entries are taken first, so the plain pass below can skip the .xml part
            ' of each one.
            Dim listof As List(Of String) = extract_links(j.html, "(?<=Sitemap:\ )\S*?\.xml\.gz")

            For Each link As String In listof
                    listof_xml.Add(link)
                    linkcount += 1
            Next


            ' The lazy match stops at the first ".xml", so "s.xml.gz" also yields "s.xml". The
            ' Contains check then skips it because "s.xml.gz" is already queued.
            Dim listof_noGZ As List(Of String) = extract_links(j.html, "(?<=Sitemap:\ )\S*?\.xml")

            For Each link As String In listof_noGZ
                If Not listof_xml.Contains(link & ".gz") Then
                    listof_xml.Add(link)
                    linkcount += 1
                End If
            Next

            Return linkcount
        Else
            Return -1
        End If

    End Function


    ''' <summary>
    ''' Always decompresses the response body with GZipStream; the GZip flag only controls the
    ''' Accept-Encoding header. Non-empty PostData switches the request to POST.
    ''' </summary>
    Function GetUrlGZ(Url As String, PostData As String, GZip As Boolean, proxy As String) As httpcontainer

        Dim strData As String
        strData = ""
        Dim j As New httpcontainer
        j.url = Url
        Try
            Dim web As System.Net.HttpWebRequest = System.Net.WebRequest.Create(Url)
            Dim wProxy As New System.Net.WebProxy
            If Not proxy = "" Then

                ' Proxy entries are host:port, and the scheme is prepended here.
                Dim proxyURL As String = "http://" & proxy
                Dim uri As New System.Uri(proxyURL)

                wProxy.Address = uri
                web.Proxy = wProxy


            End If

            If GZip = True Then
                web.Headers.Add(System.Net.HttpRequestHeader.AcceptEncoding, "gzip,deflate")
            End If
            If Not String.IsNullOrEmpty(PostData) Then
                web.Method = "POST"

                ' The body is encoded with the system default code page, and its byte count, not
                ' its character count, becomes ContentLength.
                Dim byteData() As Byte = System.Text.Encoding.Default.GetBytes(PostData)
                web.ContentLength = byteData.Length
                Dim s As System.IO.Stream = web.GetRequestStream
                s.Write(byteData, 0, byteData.Length)
                s.Close()
            End If

            Dim Response As System.Net.HttpWebResponse = web.GetResponse
            Dim st As System.IO.Stream = Response.GetResponseStream
            st = New System.IO.Compression.GZipStream(st, System.IO.Compression.CompressionMode.Decompress)
            Dim sr As New System.IO.StreamReader(st, System.Text.Encoding.Default)
            strData = sr.ReadToEnd


            Response.Close()
            st.Close()
        Catch ex As Exception

            ' Errors are sorted by message text. A 404 gives 404 and a timeout gives -100, which
            ' crawl_thread reports. Anything else is logged, and html stays "".
            If ex.ToString.Contains("(404)") Then
                j.response = 404
            ElseIf ex.ToString.Contains("The operation has timed out") Then
                j.response = -100
            Else
                SyncLock lock
                    debug_out_list.Add(ex.Message)
                End SyncLock
            End If

        End Try
        j.html = strData
        Return j
    End Function

    ''' <summary>
    ''' Lets the user choose whether to replace the proxy list or add to it.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            If System.IO.File.Exists(OpenFileDialog1.FileName) Then

                If MsgBox("Clear proxies first?", MsgBoxStyle.YesNo, "Clear Proxies first?") = MsgBoxResult.Yes Then
                    listof_proxies.Clear()
                End If
                loadproxies(OpenFileDialog1.FileName)
            End If
        End If

    End Sub

    Private Sub loadproxies(filename As String)
        If System.IO.File.Exists(filename) Then
            Dim fileReader As System.IO.StreamReader
            fileReader = New System.IO.StreamReader(filename)
            Dim line As String = ""
            While fileReader.Peek <> -1
                line = fileReader.ReadLine
                ' Lines without a colon are skipped because GetUrlGZ expects host:port. An exact
                ' repeat of a line is also ignored.
                If line.Contains(":") Then
                    If Not listof_proxies.Contains(line) Then
                        listof_proxies.Add(line)
                    End If
                End If
            End While
            fileReader.Close()


        End If
        Label2.Text = listof_proxies.Count.ToString & " proxies loaded"
    End Sub

    Private Sub TextBox4_TextChanged(sender As Object, e As EventArgs) Handles TextBox4.TextChanged


    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            TextBox4.Text = FolderBrowserDialog1.SelectedPath
            save_folder = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' The text is converted to an Integer implicitly. Non-numeric text throws, which is swallowed,
    ''' so max_threads keeps its last value.
    ''' </summary>
    Private Sub TextBox6_TextChanged(sender As Object, e As EventArgs) Handles TextBox6.TextChanged
        Try
            max_threads = TextBox6.Text
        Catch ex As Exception

        End Try

        If listof_proxies.Count > 0 And max_threads > 0 Then
            ' Warns above 10 threads per proxy: 25 threads over 2 proxies gives 12.5 and triggers
            ' the warning.
            If max_threads / listof_proxies.Count > 10 Then
                MsgBox("Warning!  Too many connections per proxy will cause your IP to be blocked by many sites.")

            End If
        End If
    End Sub

    Private Sub Label19_Click(sender As Object, e As EventArgs) Handles Label19.Click
        ' The value is doubled only for the link and halved right after: 391 becomes 782 and is
        ' then restored to 391.
        affiliate_id *= 2
        open_affiliate_link()
        affiliate_id = affiliate_id \ 2


    End Sub
    Private Sub open_affiliate_link()

        Process.Start("http://www.squidproxies.com/billing/aff.php?aff=" & affiliate_id.ToString)

    End Sub

    ''' <summary>
    ''' Accepts a direct sitemap URL if its body contains &lt;urlset&gt;. Otherwise it reduces the
    ''' input to scheme plus host and tries robots.txt, then /sitemap.xml, then /sitemap.xml.gz.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click

        Dim txt As String = TextBox8.Text
        If txt.ToLower.IndexOf("http://") <> 0 And txt.ToLower.IndexOf("https://") <> 0 Then
            MsgBox("Error: Invalid source URL!")
            Exit Sub
        End If
        If txt.Length < 9 Then
            MsgBox("Error: Source URL! too short!")
            Exit Sub
        End If

        If ends_with(txt, ".xml") Or ends_with(txt, ".gz") Then
            Dim httpcontain As New httpcontainer
            httpcontain.url = txt
            httpcontain = httpcontain.do_GET(httpcontain, "", "", False, False)
            If httpcontain.html.ToLower.IndexOf("<urlset") > -1 Then
                listof_xml.Add(httpcontain.url)
                debug_out_list.Add("Loaded: " & httpcontain.url)
                Exit Sub
            End If

        End If

        Dim prefix = "https://"
        If txt.ToLower.IndexOf("http://") = 0 Then
            txt = txt.Substring(7, txt.Length - 7)
            prefix = "http://"
        End If
        If txt.ToLower.IndexOf("https://") = 0 Then
            txt = txt.Substring(8, txt.Length - 8)
        End If
        ' The query string is cut before the path, so a "/" inside the query cannot leave part of
        ' it in the host.
        If txt.IndexOf("?") > -1 Then
            txt = txt.Substring(0, txt.IndexOf("?"))
        End If

        If txt.IndexOf("/") > -1 Then
            txt = txt.Substring(0, txt.IndexOf("/"))
        End If

        debug_out_list.Add(prefix & txt)
        Dim domain = prefix & txt


        debug_out_list.Add("Searching " & domain & "/robots.txt")
        Dim sitemap_count As Integer = Try_Robots_file(domain)
        If sitemap_count = -1 Then
            debug_out_list.Add("Could not load robots.txt")
            sitemap_count = 0
        Else
            debug_out_list.Add("Loaded " & sitemap_count.ToString & " sitemap links")
        End If

        ' The fallback probes run only when robots.txt gave nothing.
        If sitemap_count < 1 Then
            Dim httpcontain As New httpcontainer
            httpcontain.url = domain & "/sitemap.xml"
            httpcontain = httpcontain.do_GET(httpcontain, "", "", False, False)
            ' Here any "xml" in the body counts as a hit, while the .gz probe below needs
            ' <urlset>.
            If httpcontain.html.ToLower.IndexOf("xml") > -1 Then
                listof_xml.Add(httpcontain.url)
                debug_out_list.Add("Found: " & httpcontain.url)
                sitemap_count += 1
            Else
                debug_out_list.Add("Could not load: " & httpcontain.url)

                httpcontain.url = domain & "/sitemap.xml.gz"
                httpcontain = httpcontain.do_GET(httpcontain, "", "", False, False)
                If httpcontain.html.ToLower.IndexOf("<urlset") > -1 Then
                    listof_xml.Add(httpcontain.url)
                    debug_out_list.Add("Found: " & httpcontain.url)
                    sitemap_count += 1
                Else
                    debug_out_list.Add("Could not load: " & httpcontain.url)
                End If
            End If

        End If
        If sitemap_count < 1 Then
            MsgBox("Could not determine any sitemap links" & vbNewLine & "Try entering the exact sitemap.xml URL")
            Exit Sub
        End If

    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.CheckState = CheckState.Checked Then
            removeDuplicates = True
        Else
            removeDuplicates = False
        End If
    End Sub

    Private Sub TextBox8_Click(sender As Object, e As EventArgs) Handles TextBox8.Click
        TextBox8.SelectAll()
    End Sub

    ''' <summary>
    ''' Feedback loop: each tick with the buffer above max_buffer holds back one more thread, up to
    ''' max_threads. Each tick at or below it releases one.
    ''' </summary>
    Private Sub Timer_writeToFile_Tick(sender As Object, e As EventArgs) Handles Timer_writeToFile.Tick
        Timer_writeToFile.Stop()

        If listof_pages.Count > max_buffer Then
            If reduce_threads < max_threads Then
                reduce_threads += 1
            End If

        Else
            If reduce_threads > 0 Then
                reduce_threads -= 1
            End If
        End If

        ' A writer thread starts only when the flag shows none is running.
        If listof_pages.Count > 0 And writing_file = False Then

            writing_file = True
            Dim t As New Threading.Thread(AddressOf write_out_buffer)
            t.IsBackground = True
            t.Start()

        End If
        Timer_writeToFile.Start()
    End Sub

    ''' <summary>
    ''' Moves up to 20000 buffered entries per pass into the current output file,
    ''' save_folder\prefix-offset.txt, appending if the file exists.
    ''' </summary>
    Private Sub write_out_buffer()
        Dim sb As New Text.StringBuilder
        Dim count As Integer = 20000
        ' The name is fixed before the loop, so the batch that reaches url_max still goes to the
        ' old file, and the next pass writes to the new offset.
        Dim file As String = save_folder & "\" & save_prefix & "-" & url_offset.ToString & ".txt"
        SyncLock lock
            While listof_pages.Count > 0 And count > 0

                Dim url As String = ""
                If listof_pages.Count > 0 Then
                    url = listof_pages(0)
                    listof_pages.RemoveAt(0)
                End If

                If Not url Is Nothing Then
                    ' Entries not starting with "http" are dropped but still use up one of the
                    ' 20000 slots.
                    If url.ToLower.IndexOf("http") = 0 Then
                        sb.Append(url & vbNewLine)
                        url_total += 1
                        url_count += 1
                        ' With url_max at 500000, the 500000th URL ends the pass, and the next
                        ' pass writes to prefix-1.txt.
                        If url_count = url_max Then
                            url_count = 0
                            url_offset += 1
                            Exit While
                        End If
                    End If
                End If
                count -= 1
            End While
        End SyncLock


        Try
            If System.IO.File.Exists(file) Then
                System.IO.File.AppendAllText(file, sb.ToString)
            Else
                System.IO.File.WriteAllText(file, sb.ToString)
            End If
        Catch ex As Exception
            SyncLock lock
                debug_out_list.Add("Could not write: " & file)
            End SyncLock
        End Try
        ' This runs after the file write, even when it failed, so the write timer can start
        ' another writer.
        writing_file = False

    End Sub

    Private Sub Button_submit_Click(sender As Object, e As EventArgs) Handles Button_submit.Click
        ' A successful check hides the license panel via okLicense. A failed one shows the
        ' response and leaves the panel up.
        If reg.check(TextBox_submit.Text) Then
            okLicense()
        Else
            MsgBox(reg.Response)
        End If

    End Sub

    Private Sub Label12_Click(sender As Object, e As EventArgs) Handles Label12.Click
        Process.Start("http://licenses.example/index.php/buy/")
    End Sub

    Private Sub Label13_Click(sender As Object, e As EventArgs) Handles Label13.Click
        ' Clearing the license closes the form, so the license check runs again on the next start.
        If MsgBox("Clear License File for this Application?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            reg.ClearLicense()
            Me.Close()
        End If

    End Sub

    Private Sub TextBox7_TextChanged(sender As Object, e As EventArgs) Handles TextBox7.TextChanged
        Try
            ' As with the thread count, non-numeric text is ignored and the previous per-file
            ' limit stays.
            url_max = TextBox7.Text
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TextBox5_TextChanged(sender As Object, e As EventArgs) Handles TextBox5.TextChanged
        Try
            ' An emptied box keeps the last non-empty prefix, though Button2 still refuses to
            ' start while the box is blank.
            If TextBox5.Text.Length > 0 Then
                save_prefix = TextBox5.Text
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged
        Try
            ' Sets the buffer size that the write timer compares against to throttle threads.
            max_buffer = TextBox2.Text
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CopyAllToClipboardToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyAllToClipboardToolStripMenuItem.Click
        ' Clipboard.SetText throws on an empty string, hence the check.
        If TextBox1.Text <> "" Then
            Clipboard.SetText(TextBox1.Text)
        End If
    End Sub
End Class

' Hosts four Gecko browsers in tabs and offers toolbar buttons that act on whichever tab is
' selected, by casting that tab's first child control to GeckoWebBrowser. On load, drop-down and
' list items are filled from text files under txtini, and every browser's DOMContentLoaded copies
' its URL into CB's text. Popups from wb1 and wb2 are redirected into wb2. Button30 drives a
' paging loop over wb2: loadcanpin appends one tab-separated line per product to rb and counts it
' in cpcount, while clickxiayiye records the 下一页 link's href in nextPageUrl, clicks it and spins
' until wb2 is idle. Button2 hands wb2 to ShopPageScraper methods chosen by getFangWenPage's
' result.
Imports Gecko

Public Class Form1

    ''' <summary>
    ''' Number of records loadcanpin has appended to rb; Button30 resets it before a run and reports
    ''' it at the end.
    ''' </summary>
    Private cpcount As Long
    ''' <summary>
    ''' Holds the href of the 下一页 anchor found by clickxiayiye; Button30 clears it before each call,
    ''' so an empty value afterwards means no such anchor was found.
    ''' </summary>
    Private nextPageUrl As String

    Sub New()
        ' Xpcom is initialized before InitializeComponent, so the engine is running before the
        ' form's controls are built.
        Xpcom.Initialize("Firefox")
        InitializeComponent()
    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Errors are skipped statement by statement, so a failure such as reading one list file
        ' does not stop the remaining lists or the about:blank navigations.
        On Error Resume Next
        ' Panel2 keeps its size when the form is resized, and the splitter cannot be dragged.
        Me.SplitContainer1.FixedPanel = FixedPanel.Panel2
        Me.SplitContainer1.IsSplitterFixed = True

        Dim arr As String() = DuWenBen(Application.StartupPath & "\txtini\sc.txt")

        For Each item As String In arr
            ' Entries that are exactly the text "null" are skipped; every other entry is added.
            If item <> "null" Then
                Me.CB.Items.Add(item)
            End If
        Next
        ' Each wz.txt entry goes to both cb2 and ListBox1, using the same "null" filter.
        arr = DuWenBen(Application.StartupPath & "\txtini\wz.txt")
        For Each item As String In arr
            If item <> "null" Then
                Me.cb2.Items.Add(item)
            End If
            If item <> "null" Then
                Me.ListBox1.Items.Add(item)
            End If
        Next
        ' Each pinpai.txt entry goes to both cb8 and ListBox2.
        arr = DuWenBen(Application.StartupPath & "\txtini\pinpai.txt")
        For Each item As String In arr
            If item <> "null" Then
                Me.cb8.Items.Add(item)
            End If
            If item <> "null" Then
                Me.ListBox2.Items.Add(item)
            End If
        Next
        Me.wb2.Navigate("about:blank")
        Me.wb1.Navigate("about:blank")
        Me.wb3.Navigate("about:blank")
        Me.wb4.Navigate("about:blank")
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        Try
            ' The query is cb8's encoded text followed directly by cb2's, with no separator; for
            ' example "A" and "B" give q=AB.
            Dim str As String = URLEncode1(Me.cb8.Text)

            Dim str2 As String = URLEncode1(Me.cb2.Text)
            Me.CB.Text = "https://list.tmall.com/search_product.htm?q=" & str & str2 & "&type=p&spm=a220m.1000858.a2227oh.d100&from=.list.pc_1_searchbutton"
            Me.wb1.Navigate("https://list.tmall.com/search_product.htm?q=" & str & str2 & "&type=p&spm=a220m.1000858.a2227oh.d100&from=.list.pc_1_searchbutton")
            Me.Tab.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        Try
            ' If the selected tab has no child control or its first child is not a
            ' GeckoWebBrowser, the Catch loads CB's text in wb2 and switches to tab 1 instead.
            Dim dr = CType(Me.Tab.SelectedTab.Controls(0), GeckoWebBrowser)
            dr.Navigate(Me.CB.Text)
        Catch ex As Exception
            Me.wb2.Navigate(Me.CB.Text)
            Me.Tab.SelectedIndex = 1
        End Try

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Try
            ' Same cast as Button7, but any exception is swallowed, so the button simply does
            ' nothing; Button11 to Button14 follow the same pattern.
            Dim dr = CType(Me.Tab.SelectedTab.Controls(0), GeckoWebBrowser)
            dr.GoBack()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Try
            Dim dr = CType(Me.Tab.SelectedTab.Controls(0), GeckoWebBrowser)
            dr.GoForward()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Try
            Dim dr = CType(Me.Tab.SelectedTab.Controls(0), GeckoWebBrowser)
            dr.Stop()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Try
            Dim dr = CType(Me.Tab.SelectedTab.Controls(0), GeckoWebBrowser)
            dr.Reload()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        Try
            Dim dr = CType(Me.Tab.SelectedTab.Controls(0), GeckoWebBrowser)
            dr.Navigate("www.baidu.com")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        Try
            Dim dr = CType(Me.Tab.SelectedTab.Controls(0), GeckoWebBrowser)
            Dim str As String = InputBox("常用网页保存", "收藏网页")
            If str <> "" Then
                ' A bookmark is saved only when tab 0, 1, 3 or 4 is selected; on any other tab the
                ' name is discarded without a message.
                If Me.Tab.SelectedIndex = 4 Or Me.Tab.SelectedIndex = 0 Or Me.Tab.SelectedIndex = 1 Or Me.Tab.SelectedIndex = 3 Then
                    ' Entries are stored as "name,url"; CB_SelectedIndexChanged later takes
                    ' everything after the first comma as the URL.
                    ZhuiJiaSingle(Application.StartupPath & "\txtini\sc.txt", str & "," & dr.Url.ToString)
                    Me.CB.Items.Add(str & "," & dr.Url.ToString)
                    MsgBox("保存成功", , "保存提示!!!!")
                End If
            Else

            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub CB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB.SelectedIndexChanged
        Dim dr As GeckoWebBrowser
        Try
            dr = CType(Me.Tab.SelectedTab.Controls(0), GeckoWebBrowser)
            Dim str As String = Me.CB.Text
            Dim nn As Integer = str.IndexOf(",")
            str = str.Substring(nn + 1, str.Length - nn - 1)
            dr.Navigate(str)
        Catch ex As Exception
            ' Fallback when the selected tab holds no browser: the same parsing is repeated and
            ' the URL is loaded in wb2 on tab 1.
            Dim str As String = Me.CB.Text
            Dim nn As Integer = str.IndexOf(",")
            str = str.Substring(nn + 1, str.Length - nn - 1)
            Me.wb2.Navigate(str)
            Me.Tab.SelectedIndex = 1
        End Try

    End Sub

    ''' <summary>
    ''' New-window requests from wb1 are loaded in wb2 on tab 1, and e.Cancel stops Gecko from
    ''' opening a separate window.
    ''' </summary>
    Private Sub wb1_CreateWindow(ByVal sender As System.Object, ByVal e As Gecko.GeckoCreateWindowEventArgs) Handles wb1.CreateWindow

        Me.wb2.Document.Dispose()

        Me.Tab.SelectedIndex = 1
        Me.wb2.Navigate(e.Uri)
        e.Cancel = True
    End Sub

    Private Sub wb1_DOMContentLoaded(ByVal sender As System.Object, ByVal e As Gecko.DomEventArgs) Handles wb1.DOMContentLoaded
        ' All four browsers overwrite CB's text here, even in background tabs, so it shows
        ' whichever page finished loading last, not necessarily the selected tab's.
        Me.CB.Text = Me.wb1.Url.ToString
    End Sub

    Private Sub wb2_CreateWindow(ByVal sender As System.Object, ByVal e As Gecko.GeckoCreateWindowEventArgs) Handles wb2.CreateWindow

        ' wb2's own popups replace its current page rather than opening a window.
        Me.wb2.Navigate(e.Uri)
        e.Cancel = True
    End Sub

    Private Sub wb2_DOMContentLoaded(ByVal sender As System.Object, ByVal e As Gecko.DomEventArgs) Handles wb2.DOMContentLoaded
        Me.CB.Text = Me.wb2.Url.ToString
    End Sub

    Private Sub wb3_DOMContentLoaded(ByVal sender As System.Object, ByVal e As Gecko.DomEventArgs) Handles wb3.DOMContentLoaded
        Me.CB.Text = Me.wb3.Url.ToString
    End Sub

    Private Sub wb4_DOMContentLoaded(ByVal sender As System.Object, ByVal e As Gecko.DomEventArgs) Handles wb4.DOMContentLoaded
        Me.CB.Text = Me.wb4.Url.ToString
    End Sub

    Private Sub Tab_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab.SelectedIndexChanged
        Try
            ' The control is read late-bound as Object, so Url is resolved at run time; a control
            ' without Url throws, and CB is left unchanged.
            Dim dr As Object = Me.Tab.SelectedTab.Controls(0)
            Me.CB.Text = dr.Url.ToString
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        Try
            My.Computer.Clipboard.SetText(Application.StartupPath & "\image")
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' The path is wrapped in quotes so that a startup path containing spaces still reaches
            ' explorer as one argument.
            Shell("explorer """ & Application.StartupPath & "\image""", AppWinStyle.NormalFocus)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub CheckBox8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox8.CheckedChanged
        If CheckBox8.Checked = True Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If
    End Sub

    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button29.Click
        fenqilesptq()
    End Sub
    Private Sub fenqilesptq()
        Try
            ' For each li under the element with id sku_list, appends the first img src and the
            ' texts of the first and third p, comma-separated and LF-terminated; a missing element
            ' ends the whole loop, but lines already appended remain.
            For Each it As Gecko.GeckoHtmlElement In wb2.Document.GetElementById("sku_list").GetElementsByTagName("li")
                rb.AppendText(it.GetElementsByTagName("img")(0).GetAttribute("src") & "," & it.GetElementsByTagName("p")(0).TextContent & "," & it.GetElementsByTagName("p")(2).TextContent & vbLf)

            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button30.Click
        cpcount = 0L

        ' Exits when the page just collected has no 下一页 link to follow, or when the page it led to
        ' has one with href "javascript:;"; that page is collected before leaving.
        While True
            ' Lets the form process pending messages between pages so it stays responsive during a
            ' long run.
            Application.DoEvents()
            loadcanpin()
            nextPageUrl = ""
            clickxiayiye()
            If nextPageUrl = "" Or nextPageUrl = "javascript:;" Then Exit While
            ' Checking the freshly loaded page here collects it and leaves without clicking its
            ' placeholder link or waiting on the busy loop.
            For Each dr As GeckoHtmlElement In wb2.Document.GetElementsByTagName("a")
                If dr.TextContent = "下一页" Then
                    If dr.GetAttribute("href") = "javascript:;" Then
                        loadcanpin()
                        Exit While
                    End If

                End If
            Next
        End While
        MsgBox("数据下载完毕,共下载" & cpcount & "条记录..", , "下载提示.....")

    End Sub
    '1.2.5版本采集产品函数
    Private Sub loadcanpin()
        Dim img As GeckoHtmlElement
        Dim ul, li As GeckoHtmlElement
        Dim str, imgsrc As String
        Dim xscount, jg As String
        xscount = ""
        jg = ""
        Dim divText As String
        ' Every div in wb2 is scanned; only those whose data-tracelog-exp equals
        ' wp_widget_offerhand_main_disp are treated as product containers, and each li inside
        ' their ul elements is one product.
        For Each offerDiv As GeckoHtmlElement In wb2.Document.GetElementsByTagName("div")
            str = offerDiv.GetAttribute("data-tracelog-exp")

            If str = "wp_widget_offerhand_main_disp" Then
                For Each ul In offerDiv.GetElementsByTagName("ul")
                    For Each li In ul.GetElementsByTagName("li")
                        ' Reset for each product so a price or count from the previous li does not
                        ' carry over when this one has none.
                        xscount = ""
                        jg = ""
                        ' The image must sit at the first div, then its first a, then its first
                        ' img; the same div and a supply the link written to the record.
                        img = li.GetElementsByTagName("div")(0).GetElementsByTagName("a")(0).GetElementsByTagName("img")(0)
                        imgsrc = img.GetAttribute("src")
                        If imgsrc.StartsWith("//") Then imgsrc = "https:" & imgsrc
                        ' Every div in the li is examined, including nested ones, so when several
                        ' match, the last one wins.
                        For Each div As GeckoHtmlElement In li.GetElementsByTagName("div") '输出销量
                            divText = RegExpStr(div.TextContent, 10)
                            If divText.IndexOf("成交") <> -1 Then
                                ' Text like "成交25笔" yields "25" once both markers are removed;
                                ' text holding ¥ is kept whole as the price.
                                xscount = divText.Replace("成交", "")
                                xscount = xscount.Replace("笔", "")
                            ElseIf divText.IndexOf("¥") <> -1 Then
                                jg = divText
                            End If
                        Next

                        ' Record columns, tab-separated: image URL, image alt text, product link,
                        ' price, sales count.
                        str = imgsrc + vbTab + img.GetAttribute("alt") + vbTab + li.GetElementsByTagName("div")(0).GetElementsByTagName("a")(0).GetAttribute("href") + vbTab + jg + vbTab + xscount
                        ' The first record is assigned and later ones are appended; both are
                        ' CRLF-terminated and counted.
                        If rb.Text = "" Then
                            rb.Text = str & vbCrLf
                            cpcount = cpcount + 1
                        Else
                            rb.AppendText(str & vbCrLf)
                            cpcount = cpcount + 1
                        End If
                    Next
                    str = ""
                Next
            End If
        Next
    End Sub


    Private Sub clickxiayiye()

        Dim num As Integer
        ' Also covers the progress bar: once num exceeds its Maximum, setting Value throws and is
        ' skipped, so waiting continues while the bar stays put.
        On Error Resume Next
        For Each cc As GeckoHtmlElement In wb2.Document.GetElementsByTagName("a")
            ' Only the first anchor whose text is exactly 下一页 is used, and its href is stored
            ' before the click.
            If (cc.TextContent = "下一页") Then
                nextPageUrl = cc.GetAttribute("href")

                cc.Click()
                Exit For
            End If
        Next

        ' Runs at least once, pumping messages until wb2 stops reporting busy.
        Do
            Application.DoEvents()
            num = num + 1
            ToolStripProgressBar1.Value = num
        Loop While wb2.IsBusy

    End Sub

    ''' <summary>
    ''' End stops the entire application as soon as this form closes.
    ''' </summary>
    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        End
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim stmp As New ShopPageScraper
        Dim surl As String = wb2.Url.ToString
        On Error Resume Next
        ' Clears every file in the three image subfolders before downloading; with errors skipped,
        ' a missing folder or an empty one does not stop the download.
        Kill(Application.StartupPath & "\image\详情图\*.*")
        Kill(Application.StartupPath & "\image\主图\*.*")
        Kill(Application.StartupPath & "\image\属性图\*.*")

        ' getFangWenPage is called again for each test on the same URL; a result other than 1, 0
        ' or 5 shows an error and exits before the success message.
        If getFangWenPage(surl) = 1 Then
            stmp.TamllShuXin(Me.wb2)
            stmp.TmallLoadXqt(Me.wb2)
            stmp.TmallZhuTu(Me.wb2)
        ElseIf getFangWenPage(surl) = 0 Then
            stmp.AlibabaZhuTu(Me.wb2)
            stmp.AlibabaXiangQinTu(Me.wb2)
        ElseIf getFangWenPage(surl) = 5 Then
            stmp.JDshuxintu(wb2)
            stmp.SaveJdMainImages(wb2)
            stmp.SaveJdDescription(wb2)
        Else

            MsgBox("检测到你当前访问页错误，无法下载", , "复制错误提示...")
            Exit Sub
        End If
        MsgBox("下载成功", , "下载提示")
    End Sub

End Class

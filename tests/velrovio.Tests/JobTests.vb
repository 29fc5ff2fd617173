''' <summary>
''' One test for each job of JOBS.md, through Form1 as the program starts it.
''' </summary>
<Collection("Form1")>
Public Class JobTests

    Private Shared Function Shipped(ByVal name As String) As String()
        ' Reads the copy of the txtini file shipped beside the test assembly, not the one under
        ' Root that the tests write to. Lines that are exactly "null" are dropped, so the form is
        ' expected to list only the others.
        Return IO.File.ReadAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "txtini", name)).Where(Function(l) l <> "null").ToArray()
    End Function

    Private Shared Function Items(ByVal c As Object) As String()
        ' c is late-bound, so any control with an Items collection can be passed. The items are
        ' read on the UI thread through Harness.Ui.
        Return Harness.Ui(Function() CType(c.Items, IEnumerable).Cast(Of Object).Select(Function(o) o.ToString).ToArray())
    End Function

    <Fact>
    Public Sub Job01_StartListsTheTxtiniFilesAndBlankBrowsers()
        Dim f = Harness.Form
        Harness.Settle()
        ' Only the first sc.txt-length items of CB are compared, because Job05 appends favourites
        ' to CB on the shared form, and tests may run in any order.
        Assert.Equal(Shipped("sc.txt"), Items(f.CB).Take(Shipped("sc.txt").Length))
        Assert.Equal(Shipped("wz.txt"), Items(f.cb2))
        Assert.Equal(Shipped("wz.txt"), Items(f.ListBox1))
        Assert.Equal(Shipped("pinpai.txt"), Items(f.cb8))
        Assert.Equal(Shipped("pinpai.txt"), Items(f.ListBox2))
        For Each wb In {f.wb1, f.wb2, f.wb3, f.wb4}
            ' In the browser stub, Document is set only when a load completes, so a non-null
            ' Document shows that every browser finished a start-up load.
            Assert.NotNull(Harness.Ui(Function() wb.Document))
        Next
    End Sub

    Private Shared Function Url(ByVal wb As Gecko.GeckoWebBrowser) As String
        ' Url is Nothing until the browser's first load completes, so this throws on a browser
        ' that never loaded.
        Return Harness.Ui(Function() wb.Url.ToString)
    End Function

    Private Shared Sub Choose(ByVal tab As Integer)
        Harness.Ui(Sub() Harness.Form.Tab.SelectedIndex = tab)
    End Sub

    <Fact>
    Public Sub Job02_TmallSearchLoadsInWb1()
        Dim f = Harness.Form
        Choose(1)
        Harness.Ui(Sub()
                       f.cb8.Text = "耐克"
                       f.cb2.Text = "A 1"
                       f.Button16.PerformClick()
                   End Sub)
        Harness.Settle()
        ' cb8 then cb2 give the query "耐克A 1". UTF-8 percent-encoding turns 耐 into %E8%80%90, 克
        ' into %E5%85%8B and the space into %20.
        Const Search = "list.tmall.com/search_product.htm?q=%E8%80%90%E5%85%8BA%201&type=p&spm=a220m.1000858.a2227oh.d100&from=.list.pc_1_searchbutton"
        Assert.Equal(Harness.Ui(Function() f.wb1.Url.ToString), Harness.Ui(Function() f.CB.Text))
        ' The request went to the loopback server as http, but wb1.Url keeps the https address,
        ' since the stub sets Url to the address it was asked for.
        Assert.Equal("https://" & Search, Harness.Ui(Function() f.wb1.Url.AbsoluteUri))
        Assert.Contains(Search, Harness.Requested)
        Assert.Equal(0, Harness.Ui(Function() f.Tab.SelectedIndex))
    End Sub

    <Fact>
    Public Sub Job03_GoLoadsInTheCurrentBrowserOrInWb2()
        Dim f = Harness.Form
        Choose(3)
        Harness.Ui(Sub()
                       f.CB.Text = "http://shop.test/a.html"
                       f.Button7.PerformClick()
                   End Sub)
        Harness.Settle()
        ' With tab 3 selected, Button7 loads the CB address in wb3.
        Assert.Equal("http://shop.test/a.html", Url(f.wb3))
        ' wb2 is loaded first. Then, from tab 5, Button7 loads in wb2 and the form switches to tab
        ' 1.
        Harness.Load(f.wb2, "http://shop.test/a.html")
        Choose(5)
        Harness.Ui(Sub()
                       f.CB.Text = "http://shop.test/b.html"
                       f.Button7.PerformClick()
                   End Sub)
        Harness.Settle()
        Assert.Equal("http://shop.test/b.html", Url(f.wb2))
        Assert.Equal(1, Harness.Ui(Function() f.Tab.SelectedIndex))
    End Sub

    <Fact>
    Public Sub Job04_BackForwardStopReloadHomeOnTheCurrentBrowser()
        Dim f = Harness.Form
        Choose(1)
        Harness.Load(f.wb2, "http://shop.test/a.html")
        ' After two loads, wb2's history is a then b, positioned on b, so back and forward below
        ' have somewhere to go.
        Harness.Load(f.wb2, "http://shop.test/b.html")
        Harness.Ui(Sub() f.Button10.PerformClick())
        Harness.Settle()
        Assert.Equal("http://shop.test/a.html", Url(f.wb2))
        Harness.Ui(Sub() f.Button11.PerformClick())
        Harness.Settle()
        Assert.Equal("http://shop.test/b.html", Url(f.wb2))
        Dim before = Harness.Requested.Where(Function(r) r = "shop.test/b.html").Count
        Harness.Ui(Sub() f.Button13.PerformClick())
        Harness.Settle()
        ' The stub's Reload fetches again, so reloading b adds exactly one request for it to
        ' Requested.
        Assert.Equal(before + 1, Harness.Requested.Where(Function(r) r = "shop.test/b.html").Count)
        Harness.Ui(Sub()
                       ' Navigate only starts the stub's one-tick timer. Button12 in the same UI
                       ' call stops it before the tick, so wb2 never leaves b.
                       f.wb2.Navigate("http://shop.test/a.html")
                       f.Button12.PerformClick()
                   End Sub)
        Harness.Settle()
        Assert.Equal("http://shop.test/b.html", Url(f.wb2))
        Harness.Ui(Sub() f.Button14.PerformClick())
        Harness.Settle()
        ' Uri.ToString shows the root path as a trailing slash.
        Assert.Equal("http://www.baidu.com/", Url(f.wb2))
    End Sub

    ''' <summary>Answers the InputBox that a click opened.</summary>
    Private Shared Sub Answer(ByVal name As String)
        Dim d = Harness.Dialog()
        Harness.Ui(Sub()
                       ' The first TextBox of the dialog takes the name. The dialog's AcceptButton
                       ' confirms it.
                       d.Controls.OfType(Of TextBox).First.Text = name
                       d.AcceptButton.PerformClick()
                   End Sub)
    End Sub

    <Fact>
    Public Sub Job05_SaveAFavouriteOfTheCurrentBrowser()
        Dim f = Harness.Form
        Choose(1)
        Harness.Load(f.wb2, "http://shop.test/a.html")
        ' Press uses BeginInvoke, because the click waits in the InputBox and then in a message
        ' box. Invoke would block until both closed.
        Harness.Press(f.Button15)
        Answer("收藏A")
        Assert.Equal("保存提示!!!!:保存成功", Harness.Message())
        ' The favourite is saved as "name,address" at the end of sc.txt, ending with a line break.
        Assert.EndsWith("收藏A,http://shop.test/a.html" & vbCrLf, Harness.ReadText("\txtini\sc.txt"))
        Assert.Equal("收藏A,http://shop.test/a.html", Items(f.CB).Last)
        Dim saved = Harness.ReadText("\txtini\sc.txt")
        Harness.Press(f.Button15)
        Answer("")
        ' An empty name opens no message box, so only Form1 stays open, and sc.txt is left as it
        ' was.
        Assert.Equal(1, Harness.Ui(Function() Application.OpenForms.Count))
        Assert.Equal(saved, Harness.ReadText("\txtini\sc.txt"))
    End Sub

    <Fact>
    Public Sub Job06_OpenAFavourite()
        Dim f = Harness.Form
        Choose(0)
        ' Choosing a "name,address" item loads the address part in the browser of the current tab.
        ' From tab 2 that is wb2, and the form then shows tab 1.
        Harness.Ui(Sub() f.CB.SelectedItem = "天猫首页,https://www.tmall.com/")
        Harness.Settle()
        Assert.Equal("https://www.tmall.com/", Url(f.wb1))
        Harness.Load(f.wb2, "http://shop.test/a.html")
        Choose(2)
        Harness.Ui(Sub() f.CB.SelectedItem = "京东首页,https://www.jd.com/")
        Harness.Settle()
        Assert.Equal("https://www.jd.com/", Url(f.wb2))
        Assert.Equal(1, Harness.Ui(Function() f.Tab.SelectedIndex))
    End Sub

    <Fact>
    Public Sub Job07_TheAddressBoxFollowsLoadsAndTabs()
        Dim f = Harness.Form
        Harness.Load(f.wb4, "http://shop.test/b.html")
        ' CB follows each completed load. On a tab change it shows the address of that tab's
        ' browser.
        Assert.Equal("http://shop.test/b.html", Harness.Ui(Function() f.CB.Text))
        Harness.Load(f.wb2, "http://shop.test/a.html")
        Choose(4)
        Assert.Equal("http://shop.test/b.html", Harness.Ui(Function() f.CB.Text))
        Choose(1)
        Assert.Equal("http://shop.test/a.html", Harness.Ui(Function() f.CB.Text))
    End Sub

    <Fact>
    Public Sub Job08_NewWindowsOpenInWb2()
        Dim f = Harness.Form
        Choose(0)
        Harness.Load(f.wb1, "http://shop.test/a.html")
        ' In the stub, a plain Click would navigate wb1 itself. wb1 still holding a.html shows
        ' that the click went through CreateWindow and opened in wb2.
        Harness.Ui(Sub() f.wb1.Document.GetElementById("next").Click())
        Harness.Settle()
        Assert.Equal("http://shop.test/b.html", Url(f.wb2))
        Assert.Equal("http://shop.test/a.html", Url(f.wb1))
        Assert.Equal(1, Harness.Ui(Function() f.Tab.SelectedIndex))
        Harness.Load(f.wb2, "http://shop.test/a.html")
        Harness.Ui(Sub() f.wb2.Document.GetElementById("next").Click())
        Harness.Settle()
        Assert.Equal("http://shop.test/b.html", Url(f.wb2))
    End Sub

    <Fact>
    Public Sub Job09_CopyTheImageFolder()
        Harness.Ui(Sub() Harness.Form.Button5.PerformClick())
        ' The clipboard gets Root with \image appended, the same folder that Job10 expects.
        Assert.Equal(Harness.Root & "\image", Harness.Ui(Function() Clipboard.GetText()))
    End Sub

    <Fact>
    Public Sub Job10_OpenTheImageFolderInExplorer()
        Dim bin = IO.Path.Combine(IO.Path.GetTempPath(), "velrovio-explorer")
        Dim said = IO.Path.Combine(bin, "said")
        IO.Directory.CreateDirectory(bin)
        IO.File.Delete(said)
        ' A fake explorer script, placed ahead on PATH, writes its first argument to said without
        ' a newline. The file then holds exactly the folder that Button1 asked for.
        IO.File.WriteAllText(IO.Path.Combine(bin, "explorer"), "#!/bin/sh" & vbLf & "printf '%s' ""$1"" > " & said & vbLf)
        Shell("chmod +x " & IO.Path.Combine(bin, "explorer"), AppWinStyle.Hide, True)
        Dim path = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", bin & ":" & path)
        Try
            Harness.Ui(Sub() Harness.Form.Button1.PerformClick())
            ' Polls up to 250 times at 20 ms, about 5 seconds, for the script to write.
            For i = 1 To 250
                If IO.File.Exists(said) AndAlso IO.File.ReadAllText(said) <> "" Then Exit For
                Threading.Thread.Sleep(20)
            Next
        Finally
            ' PATH is restored even when the click throws, so later process starts in this test
            ' run are unaffected.
            Environment.SetEnvironmentVariable("PATH", path)
        End Try
        Assert.Equal(Harness.Root & "\image", IO.File.ReadAllText(said))
    End Sub

    <Fact>
    Public Sub Job11_StayOnTop()
        Dim f = Harness.Form
        Harness.Ui(Sub() f.CheckBox8.Checked = True)
        Assert.True(Harness.Ui(Function() f.TopMost))
        Harness.Ui(Sub() f.CheckBox8.Checked = False)
        Assert.False(Harness.Ui(Function() f.TopMost))
    End Sub

    ''' <summary>Each file of the image folder with what it holds: the address it came from.</summary>
    Friend Shared Function Saved(ByVal folder As String) As String()
        Dim dir = Harness.Root & "\image\" & folder
        If Not IO.Directory.Exists(dir) Then Return {}
        ' Missing folders give an empty array. Files are sorted by path. Each line is
        ' "name=content", and the content is the address, because the harness serves an image path
        ' as the body.
        Return IO.Directory.GetFiles(dir).OrderBy(Function(p) p).Select(Function(p) IO.Path.GetFileName(p) & "=" & IO.File.ReadAllText(p)).ToArray()
    End Function

    ''' <summary>Loads the page in wb2, leaves a stale image, clicks 下载图片 and gives its message.</summary>
    Friend Shared Function Download(ByVal page As String) As String
        Harness.Load(Harness.Form.wb2, page)
        IO.Directory.CreateDirectory(Harness.Root & "\image\主图")
        ' old.jpg is not in any expected list, so the click must clear 主图 first. Job12d expects
        ' this on a wrong page too.
        IO.File.WriteAllText(Harness.Root & "\image\主图\old.jpg", "old")
        Harness.Press(Harness.Form.Button2)
        Return Harness.Message()
    End Function

    ''' <summary>
    ''' The three rows are a Tmall, a 1688 and a JD page, as getFangWenPage tells them apart. A
    ''' saved name's extension can differ from its address, as in 详情图2.gif holding d2.jpeg.
    ''' </summary>
    <Theory>
    <InlineData("https://detail.tmall.com/item.htm", "主图1.jpg=img.tmall.test/m1.jpg|主图2.jpg=img.tmall.test/m2.jpg",
                "1.jpg=img.tmall.test/o1.jpg|蓝色2.jpg=img.tmall.test/o2.jpg", "详情图1.jpg=img.tmall.test/d1.jpg|详情图2.gif=img.tmall.test/d2.jpeg")>
    <InlineData("http://detail.1688.com/offer/1.html", "主图1.jpg=img.1688.test/m1.jpg",
                "红色1.jpg=img.1688.test/c1.jpg|蓝色2.jpg=img.1688.test/c2.jpg", "详情图1.jpg=img.1688.test/d1.jpg|详情图2.gif=img.1688.test/d2.gif|详情图3.jpg=img.1688.test/d3.jpg")>
    <InlineData("http://item.jd.com/1.html", "主图1.jpg=img.jd.test/n5/s800x800_jfs/m1.jpg|主图2.jpg=img.jd.test/n5/s800x800_jfs/m2.jpg",
                "红色.jpg=img.jd.test/s800x800_jfs/c1.jpg|蓝色.gif=img.jd.test/s800x800_jfs/c2.gif", "详情图1.jpg=img.jd.test/d1.jpg|详情图2.gif=img.jd.test/d2.gif")>
    Public Sub Job12abc_DownloadAShopsImages(ByVal page As String, ByVal main As String, ByVal options As String, ByVal details As String)
        Assert.Equal("下载提示:下载成功", Download(page))
        Assert.Equal(main, String.Join("|", Saved("主图")))
        Assert.Equal(options, String.Join("|", Saved("属性图")))
        Assert.Equal(details, String.Join("|", Saved("详情图")))
    End Sub

    <Fact>
    Public Sub Job12d_OtherPagesDownloadNothing()
        ' A shop.test address gives -1 from getFangWenPage, so Button2 shows the wrong-page
        ' message and saves nothing.
        Assert.Equal("复制错误提示...:检测到你当前访问页错误，无法下载", Download("http://shop.test/a.html"))
        Assert.Empty(Saved("主图"))
        Assert.Empty(Saved("属性图"))
        Assert.Empty(Saved("详情图"))
    End Sub

    ''' <summary>Loads the page in wb2 and runs one of ShopPageScraper's public calls on it.</summary>
    Friend Shared Sub Scrape(ByVal page As String, ByVal run As Action(Of velrovio.ShopPageScraper, Gecko.GeckoWebBrowser))
        Harness.Load(Harness.Form.wb2, page)
        Harness.Ui(Sub() run(New velrovio.ShopPageScraper, Harness.Form.wb2))
    End Sub

    <Fact>
    Public Sub Job13_ProductParametersGoToCanshu()
        ' canshu.txt is deleted first, because each scrape appends to it. The 1688 lines come
        ' first, then the Tmall ones. Every line ends with CRLF, hence the trailing "|".
        IO.File.Delete(Harness.Root & "\txtini\canshu.txt")
        ' Scrape makes a new ShopPageScraper for each call and runs it on the UI thread, where wb2
        ' lives.
        Scrape("http://detail.1688.com/offer/1.html", Sub(scraper, wb) scraper.AlibabaCanSu(wb))
        Scrape("https://detail.tmall.com/item.htm", Sub(scraper, wb) scraper.TamllCanSu(wb))
        Assert.Equal("纯棉T恤|材质:棉|产地:广州|标题：夏季T恤短袖|吆喝：包邮特价|尺码：S,M|颜色分类：红色,蓝色|材质：棉|",
                     Harness.ReadText("\txtini\canshu.txt").Replace(vbCrLf, "|"))
    End Sub

    <Fact>
    Public Sub Job14_StockGoesToKucun()
        IO.File.Delete(Harness.Root & "\txtini\kucun.txt")
        Scrape("http://detail.1688.com/offer/1.html", Sub(scraper, wb) scraper.AlibabaKuCun(wb))
        Scrape("https://detail.tmall.com/item.htm", Sub(scraper, wb) scraper.SaveTmallStock(wb))
        ' The 1688 rows come first, then the Tmall rows. A tiered price keeps its tiers separated
        ' by tabs, and an unknown sales count is left empty.
        Assert.Equal("红色S,库存:10,价格:9.50,销量:3|蓝色M,库存:5,价格:12.00,销量:7|黑色L,库存:2,价格:2-9件:¥10.5" & vbTab & "10-49件:¥9.8" & vbTab & "≥50件:¥9,销量:1|白色XL,库存:6,价格:8.00,销量:4|灰色XXL,库存:1,价格:7.00,销量:|" &
                     "红色XL,库存:5,划线价199.00|均码,库存:3,划线价59.00|蓝色L,库存:7,划线价99.00|", Harness.ReadText("\txtini\kucun.txt").Replace(vbCrLf, "|"))
    End Sub

    <Fact>
    Public Sub Job15_CollectAProductListOverItsPages()
        Dim f = Harness.Form
        ' rb is cleared, so it holds only this run's rows.
        Harness.Ui(Sub() f.rb.Text = "")
        Harness.Load(f.wb2, "http://shop.test/list1.html")
        Harness.Press(f.Button30)
        Assert.Equal("下载提示.....:数据下载完毕,共下载3条记录..", Harness.Message())
        ' Rows are image, title, link, price and count, separated by tabs, with empty fields where
        ' the page lacks them. The text ends with a line break, hence the final "". CR is removed
        ' before splitting on LF.
        Assert.Equal({"https://img.list.test/p1.jpg" & vbTab & "衬衫" & vbTab & "http://detail.1688.com/offer/1.html" & vbTab & "¥9.90" & vbTab & "12",
                      "https://img.list.test/p2.jpg" & vbTab & "长裤" & vbTab & "http://detail.1688.com/offer/2.html" & vbTab & vbTab,
                      "https://img.list.test/p3.jpg" & vbTab & "外套" & vbTab & "http://detail.1688.com/offer/3.html" & vbTab & vbTab & "5", ""},
                     Harness.Ui(Function() f.rb.Text).Replace(vbCr, "").Split(CChar(vbLf)))
        ' A list whose own 下一页 link is already "javascript:;" is collected once.
        Harness.Ui(Sub() f.rb.Text = "")
        Harness.Load(f.wb2, "http://shop.test/list2.html")
        Harness.Press(f.Button30)
        Assert.Equal("下载提示.....:数据下载完毕,共下载1条记录..", Harness.Message())
    End Sub

    <Fact>
    Public Sub Job16_FenqileRowsGoToTheTextBox()
        Dim f = Harness.Form
        Harness.Ui(Sub() f.rb.Text = "")
        Harness.Load(f.wb2, "http://shop.test/fenqile.html")
        ' PerformClick through Invoke is enough here, because Button29 opens no dialog. Each row
        ' is "image,name,price" and ends with LF.
        Harness.Ui(Sub() f.Button29.PerformClick())
        Assert.Equal("http://img.fql.test/1.jpg,手机,1999" & vbLf & "http://img.fql.test/2.jpg,耳机,199" & vbLf, Harness.Ui(Function() f.rb.Text))
    End Sub
End Class

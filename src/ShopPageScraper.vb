' Pulls product data out of a page already loaded in a GeckoWebBrowser, with one public method per
' kind of data and page layout. Main, attribute and detail images are handed to
' Module1.DownloadFile under image\主图, image\属性图 and image\详情图 below the startup folder, numbered
' from 1 on each call. Parameter and stock text lines are handed to textload.ZhuiJiaSingle for
' txtini\canshu.txt and txtini\kucun.txt. Detail images sit in a separate description document
' whose address is cut out of the page and fetched with GetWebCode. The private helpers strname
' and ympd serve the stock and parameter methods.
Imports Gecko
Public Class ShopPageScraper

    ''获取阿里巴巴主图
    Public Sub AlibabaZhuTu(ByVal wg As GeckoWebBrowser)
        ' Separate counters, so main images and attribute images each start at 1.
        Dim a As Integer = 1
        Dim b As Integer = 1
        For Each itrm As Gecko.GeckoHtmlElement In wg.Document.Images
            ' The size marker is first looked for anywhere in the tag, so lazy-loaded images whose
            ' src lacks it still reach the branches below.
            Dim sh As String = itrm.OuterHtml
            Dim shstr As String
            ' Removing the marker gives the full-size address, e.g. "…/img.60x60.jpg" becomes
            ' "…/img.jpg".
            If sh.IndexOf("60x60") <> -1 Then
                sh = itrm.GetAttribute("src")
                If sh.IndexOf("60x60") <> -1 Then
                    sh = sh.Replace(".60x60", "")
                    Module1.DownloadFile(sh, Application.StartupPath + "\image\主图\主图" + CStr(a) + ".jpg")
                    a = a + 1
                End If
            ElseIf sh.IndexOf("32x32") <> -1 Then
                ' Attribute images are named by their alt text plus the counter, e.g. alt "红色"
                ' with b = 3 gives "红色3.jpg".
                sh = itrm.GetAttribute("src")
                If sh.IndexOf("32x32") <> -1 Then
                    sh = sh.Replace(".32x32", "")
                    shstr = itrm.GetAttribute("alt")
                    shstr = Module1.SanitizeFileName(shstr)
                    Module1.DownloadFile(sh, Application.StartupPath + "\image\属性图\" + shstr + CStr(b) + ".jpg")
                    b = b + 1
                Else
                    ' The marker was found in the tag but not in src, so the real address is taken
                    ' from data-lazy-src.
                    sh = itrm.GetAttribute("data-lazy-src")
                    sh = sh.Replace(".32x32", "")
                    shstr = itrm.GetAttribute("alt")
                    shstr = Module1.SanitizeFileName(shstr)
                    Module1.DownloadFile(sh, Application.StartupPath + "\image\属性图\" + shstr + CStr(b) + ".jpg")
                    b = b + 1
                End If
            Else
                ' Other images leave both counters unchanged.
                Continue For
            End If
        Next

    End Sub

    ''获取阿里巴巴详情图
    Public Sub AlibabaXiangQinTu(ByVal wg As GeckoWebBrowser)
        Dim img() As String
        Dim savetu As String = ""
        Dim xianqingzuo As String
        ' The container's data-tfs-url holds the address of the description document. If the fetch
        ' fails, GetWebCode's fallback text has no "<img", so nothing is downloaded.
        xianqingzuo = wg.Document.GetElementById("desc-lazyload-container").GetAttribute("data-tfs-url")
        Dim xqtstr As String = GetWebCode(xianqingzuo)
        ' Drops backslash-escaped quotes, which leaves attribute values unquoted for the cuts
        ' below.
        xqtstr = xqtstr.Replace("\""", "")
        Dim imgweizhi As Integer = xqtstr.IndexOf("<img align")
        Dim imgweizhi2 As Integer = xqtstr.IndexOf("<img alt")
        Dim listimg1 As Integer
        Dim listimg As Integer
        ' The more specific tag starts are tried first. Piece 0 is the text before the first tag,
        ' so the loop starts at 1.
        If imgweizhi2 <> -1 Then
            img = Split(xqtstr, "<img alt")
        ElseIf imgweizhi <> -1 Then
            img = Split(xqtstr, "<img align")
        Else
            img = Split(xqtstr, "<img")

        End If
        For x = 1 To img.Length - 1
            listimg = img(x).IndexOf("src=")
            listimg1 = img(x).IndexOf(">")
            ' Takes the text after "src=" up to the tag's ">", with or without a "/" before it; the
            ' space before "/>" or another attribute ends the address below.
            img(x) = img(x).Substring(listimg + 4, listimg1 - listimg - 4)
            listimg = img(x).IndexOf(" ")
            If listimg > -1 Then
                img(x) = img(x).Substring(0, listimg)
            End If
            If img(x).IndexOf("http") = -1 Then
                img(x) = img(x).Replace("""", "")
                img(x) = img(x).Replace("//", "http://")
            End If

            ' Any address without "jpg" is saved as .gif. Files are numbered by piece index, so
            ' they follow tag order.
            If img(x).IndexOf("jpg") <> -1 Then


                Module1.DownloadFile(img(x), Application.StartupPath + "\image\详情图\详情图" + CStr(x) + ".jpg")
            Else
                Module1.DownloadFile(img(x), Application.StartupPath + "\image\详情图\详情图" + CStr(x) + ".gif")
            End If

        Next

    End Sub


    ''获取产品参数

    Public Sub AlibabaCanSu(ByVal wg As GeckoWebBrowser)
        ' x is the position of the current cell within its row, so the value cell at x + 1 can be
        ' reached. It is reset for each row.
        Dim x As Integer = 0

        ' The title is written before the attribute lines.
        Dim shohnapin As String = wg.Document.GetElementById("mod-detail-title").TextContent
        shohnapin = textload.RegExpStr(shohnapin, 10)
        shohnapin = textload.zufuchuli(shohnapin, "")
        textload.ZhuiJiaSingle(Application.StartupPath + "\txtini\canshu.txt", shohnapin)
        Dim chanpincansu As Gecko.GeckoHtmlElement = wg.Document.GetElementById("mod-detail-attributes")
        For Each itrm As Gecko.GeckoHtmlElement In chanpincansu.GetElementsByTagName("tr")
            For Each itrmtd As Gecko.GeckoHtmlElement In itrm.GetElementsByTagName("td")
                ' A de-feature cell is a label and the cell after it is its value, e.g. cells "材质"
                ' and "棉" give "材质:棉". Empty labels are skipped.
                If itrmtd.GetAttribute("class") = "de-feature" Then
                    If itrmtd.TextContent <> "" Then
                        textload.ZhuiJiaSingle(Application.StartupPath + "\txtini\canshu.txt", textload.RegExpStr(itrmtd.TextContent, 10) + ":" + textload.RegExpStr(itrm.GetElementsByTagName("td")(x + 1).TextContent, 10))
                    End If
                End If
                x = x + 1
            Next
            x = 0
        Next
    End Sub
    '阿里巴巴库存获取
    Public Sub AlibabaKuCun(ByVal wg As GeckoWebBrowser)
        Dim kucun As String
        Dim chima As String

        Dim pyz As Integer
        ' A body's text content includes inline script text, which is where the skuMap object is
        ' found.
        Dim kuostr As String = textload.RegExpStr(wg.Document.Body.TextContent, 10)
        ' From here, any failing statement is skipped and execution carries on with the variables
        ' as they were.
        On Error Resume Next
        pyz = kuostr.IndexOf("skuMap")
        kuostr = kuostr.Substring(pyz, kuostr.Length - pyz)
        pyz = kuostr.IndexOf("}},")
        ' Keeps the map's body up to its closing "}},", skipping the 6-character key and the 3
        ' characters after it.
        kuostr = kuostr.Substring(9, pyz - 9)
        ' Each piece is one variant: its name, then its fields.
        Dim jiegoushuzu() As String = Split(kuostr, "},")

        For x As Integer = 0 To jiegoushuzu.Length - 1
            kuostr = jiegoushuzu(x)
            kuostr = kuostr.Replace("""", "")
            pyz = kuostr.IndexOf(":")
            chima = kuostr.Substring(0, pyz)
            ' A combined variant name keeps its parts joined, with the escaped ">" between them
            ' removed.
            chima = chima.Replace("&gt;", "")
            pyz = kuostr.IndexOf("canBookCount:")
            ' A missing field gives an empty value, not the previous entry's; the last field of an
            ' entry has no trailing comma and runs to its end.
            kucun = If(pyz = -1, "", kuostr.Substring(pyz, kuostr.Length - pyz))
            pyz = kucun.IndexOf(",")
            If pyz = -1 Then pyz = kucun.Length
            ' 13 is the length of "canBookCount:", so "canBookCount:25,price:9.9" gives "25". If
            ' the field is missing, the failing cut is skipped and kucun stays "".
            kucun = kucun.Substring(13, pyz - 13)
            ''取价格
            pyz = kuostr.IndexOf("discountPrice:")
            If pyz = -1 Then
                pyz = kuostr.IndexOf("price:")
            End If
            Dim price As String = If(pyz = -1, "", kuostr.Substring(pyz, kuostr.Length - pyz))
            pyz = price.IndexOf(",")
            If pyz = -1 Then pyz = price.Length
            ' The value starts after the colon of whichever of the two keys was found.
            price = price.Substring(price.IndexOf(":") + 1, pyz - price.IndexOf(":") - 1)

            If price = "" Then
                ' With no price in the entry, the page's quantity-tier price text is used instead.
                price = Me.strname(wg)
            End If

            pyz = kuostr.IndexOf("saleCount:")
            Dim numgeshi As String = If(pyz = -1, "", kuostr.Substring(pyz, kuostr.Length - pyz))
            ' 10 is the length of "saleCount:". The cut runs to the entry's end and is trimmed at
            ' the next comma.
            numgeshi = numgeshi.Substring(10, kuostr.Length - pyz - 10)
            pyz = numgeshi.IndexOf(",")
            If pyz = -1 Then
            Else
                numgeshi = numgeshi.Substring(0, pyz)
            End If
            ' One line per variant: name, stock, price and sales.
            textload.ZhuiJiaSingle(Application.StartupPath + "\txtini\kucun.txt", chima + ",库存:" + kucun + ",价格:" + price + ",销量:" + numgeshi)
        Next
    End Sub

    ''' <summary>
    ''' Builds a three-tier price text from the page's unit and priceRange data. All six numbers
    ''' stay 0 when priceRange is absent.
    ''' </summary>
    Private Function strname(ByVal wg As GeckoWebBrowser) As String

        Dim kuostr As String = ""
        Dim danwei As String = ""
        Dim str As String = ""
        Dim m As Integer
        Dim shuoming() As String
        Dim retail, member, vip As Integer
        Dim memberPrice, vipPrice, retailPrice As Double
        retail = 0
        retailPrice = 0
        member = 0
        memberPrice = 0
        vip = 0
        vipPrice = 0
        kuostr = textload.RegExpStr(wg.Document.Body.TextContent, 10)
        m = kuostr.IndexOf("'unit'")
        ' Takes text from "'unit'" up to 100 characters before the end, then trims it at its first
        ' comma.
        danwei = kuostr.Substring(m, kuostr.Length - m - 100)
        m = danwei.IndexOf(",")
        danwei = danwei.Substring(1, m)
        danwei = textload.RegExpStr(danwei, 1)
        m = kuostr.IndexOf("priceRange")


        If m <> -1 Then
            kuostr = kuostr.Substring(m, kuostr.Length - m)
            m = kuostr.IndexOf("]],")
            ' Keeps the text from the second character of the key through the first "]" of the
            ' closing "]],".
            kuostr = kuostr.Substring(1, m)
            kuostr = kuostr.Replace("""", "")
            kuostr = kuostr.Replace("riceRange:[", "")
            ' Trace for a range "[[1,10.5],[10,9.5],[100,8]]": this yields
            ' "[1,10.5![10,9.5![100,8]". That splits and strips to "1,10.5", "10,9.5" and "100,8",
            ' and then to the text "1-9件:¥10.5", "10-99件:¥9.5", "≥100件:¥8" joined by tabs.
            kuostr = kuostr.Replace("],", "!")
            Dim duoci() As String = kuostr.Split("!"c)
            For x As Integer = 0 To duoci.Length - 1
                duoci(x) = duoci(x).Replace("]", "")
                duoci(x) = duoci(x).Replace("[", "")
            Next
            shuoming = Split(duoci(0), ",")
            ' Only the first three tiers are read. The strings are converted by Visual Basic's
            ' implicit conversion.
            retail = shuoming(0)
            retailPrice = shuoming(1)
            shuoming = Split(duoci(1), ",")
            member = shuoming(0)
            memberPrice = shuoming(1)
            shuoming = Split(duoci(2), ",")
            vip = shuoming(0)
            vipPrice = shuoming(1)
        End If
        str = retail & "-" & member - 1 & danwei & ":¥" & retailPrice & vbTab & member & "-" & vip - 1 & danwei & ":¥" & memberPrice & vbTab & "≥" & vip & danwei & ":¥" & vipPrice
        Return str
    End Function


    ''天猫参数获取
    Public Sub TamllCanSu(ByVal wg As GeckoWebBrowser)

        Dim pybt, pdaa, pdba, pdz As Gecko.GeckoHtmlElement
        Dim csshu As String = ""

        ' The first h1 under J_DetailMeta is the title and the first p is the promo line.
        pdz = wg.Document.GetElementById("J_DetailMeta")
        pdaa = pdz.GetElementsByTagName("h1")(0)
        pdba = pdz.GetElementsByTagName("p")(0)
        textload.ZhuiJiaSingle(Application.StartupPath + "\txtini\canshu.txt", "标题：" & textload.zufuchuli(textload.RegExpStr(pdaa.InnerHtml, 10), ""))
        textload.ZhuiJiaSingle(Application.StartupPath + "\txtini\canshu.txt", "吆喝：" + textload.RegExpStr(pdba.InnerHtml, 10))
        ' ympd chooses the layout: 0 is the J_AttrUL list, 1 is the J_Attrs table. Each call scans
        ' the page's links again.
        If Me.ympd(wg) = 0 Then
            pybt = wg.Document.GetElementById("J_AttrUL")

            For Each shuxin As Gecko.GeckoHtmlElement In pybt.GetElementsByTagName("li")
                csshu = textload.RegExpStr(shuxin.TextContent, 10)

                If csshu.IndexOf("尺码") <> -1 Then
                    ' Values are separated by non-breaking spaces: "尺码:␣S␣M" becomes "尺码：S,M".
                    ' Other items only have their colon made full-width.
                    csshu = csshu.Replace("尺码:" & ChrW(160), "尺码：")
                    csshu = csshu.Replace(ChrW(160), ",")
                    textload.ZhuiJiaSingle(Application.StartupPath + "\txtini\canshu.txt", csshu)
                ElseIf csshu.IndexOf("颜色分类") <> -1 Then
                    csshu = csshu.Replace("颜色分类:" & ChrW(160), "颜色分类：")
                    csshu = csshu.Replace(ChrW(160), ",")
                    textload.ZhuiJiaSingle(Application.StartupPath + "\txtini\canshu.txt", csshu)
                Else

                    csshu = csshu.Replace(":" & ChrW(160), "：")
                    textload.ZhuiJiaSingle(Application.StartupPath + "\txtini\canshu.txt", csshu)
                End If
            Next

        ElseIf Me.ympd(wg) = 1 Then

            For Each itrm As Gecko.GeckoHtmlElement In wg.Document.GetElementsByTagName("ul")

                ' Only the first size list is used. The "已选中" marker on the chosen size is removed
                ' from each entry.
                If itrm.GetAttribute("data-property") = "尺码" Then
                    For Each sizeItem As Gecko.GeckoHtmlElement In itrm.GetElementsByTagName("li")
                        If csshu = "" Then
                            csshu = textload.RegExpStr(sizeItem.TextContent, 10).Replace("已选中", "")
                        Else
                            csshu = csshu + "," + textload.RegExpStr(sizeItem.TextContent, 10).Replace("已选中", "")
                        End If
                    Next
                    textload.ZhuiJiaSingle(Application.StartupPath + "\txtini\canshu.txt", "尺码：" + csshu)
                    csshu = ""
                    Exit For
                End If
            Next
            pybt = wg.Document.GetElementById("J_Attrs")
            csshu = ""
            Dim tao As Integer
            For Each pdaa In pybt.GetElementsByTagName("tr")

                tao = pdaa.GetElementsByTagName("th").Count + pdaa.GetElementsByTagName("td").Count
                ' Only rows whose th and td count adds up to 2 are written, as header：value with
                ' non-breaking spaces removed.
                If tao = 2 Then
                    csshu = pdaa.GetElementsByTagName("th")(0).TextContent + "：" + pdaa.GetElementsByTagName("td")(0).TextContent

                    textload.ZhuiJiaSingle(Application.StartupPath + "\txtini\canshu.txt", csshu.Replace(ChrW(160), ""))
                    tao = 0
                    csshu = ""
                End If

            Next
        End If
    End Sub

    Public Sub TmallZhuTu(ByVal wg As GeckoWebBrowser)
        Dim TpLuJin As String = ""
        Dim shoucang As Integer = 1
        For Each itrm As Gecko.GeckoHtmlElement In wg.Document.GetElementsByTagName("img")
            TpLuJin = textload.RegExpStr(itrm.GetAttribute("src"), 10)

            If TpLuJin.IndexOf("60x60") <> -1 Then
                ' Only a leading "//" gets the scheme.
                If TpLuJin.StartsWith("//") Then TpLuJin = "http:" & TpLuJin
                TpLuJin = TpLuJin.Replace("_60x60q90.jpg", "")
                Module1.DownloadFile(TpLuJin, Application.StartupPath + "\image\主图\主图" + CStr(shoucang) + ".jpg")
                shoucang = shoucang + 1
            End If
        Next

    End Sub

    Public Sub TamllShuXin(ByVal wg As GeckoWebBrowser)
        Dim shuoxin As Integer = 1
        Dim shuxinURL1 As String
        Dim shuixing As String = ""
        shuxinURL1 = ""
        For Each shuxin As Gecko.GeckoHtmlElement In wg.Document.GetElementsByTagName("a")
            shuxinURL1 = textload.RegExpStr(shuxin.GetAttribute("style"), 10)

            If shuxinURL1.IndexOf("40x40") <> -1 Then
                ' Only links whose parent has no style are taken. The parent's title names the
                ' file, followed by the counter.
                If CType(shuxin.Parent, GeckoElement).GetAttribute("style") = "" Then
                    shuxinURL1 = shuxinURL1.Replace("background:url(//", "http://")
                    shuxinURL1 = shuxinURL1.Replace("_40x40q90.jpg)centerno-repeat;", "")
                    shuixing = Module1.SanitizeFileName(CType(shuxin.Parent, GeckoElement).GetAttribute("title"))

                    Module1.DownloadFile(shuxinURL1, Application.StartupPath + "\image\属性图\" + shuixing + CStr(shuoxin) + ".jpg")
                    shuoxin = shuoxin + 1
                End If
            End If

        Next
    End Sub

    Public Sub SaveTmallStock(ByVal wg As GeckoWebBrowser)
        Dim x, xmap As String
        Dim shuzua, shuzub As String()
        Dim id As String
        Dim gg As String = ""
        Dim log1 As Int64
        Dim id2 As String = ""
        id = ""
        Dim log2 As Int64
        Dim kc As String = ""
        Dim price1 As String
        x = wg.Document.Body.InnerHtml
        ' The skuList script holds two parts. The text before "skuMap" has each variant's names
        ' and skuId; the text after has skuId, stock and price.
        log1 = x.IndexOf("skuList")
        If log1 = -1 Then
            Exit Sub
        End If
        ' The cut stops 100 characters before the end of the body HTML and is then trimmed at the
        ' script's end.
        x = x.Substring(log1, x.Length - log1 - 100)
        log1 = x.IndexOf("</script>")
        x = x.Substring(0, log1)
        log1 = x.IndexOf("skuMap")
        xmap = x.Substring(0, log1)
        x = x.Substring(log1, x.Length - log1)
        ' skuList entries are split on "},{" and skuMap entries on "},".
        shuzua = Split(xmap, "},{")
        shuzub = Split(x, "},")

        ' An exception inside skips only the entry it comes from, with no line written for it.
        For y As Integer = 0 To shuzua.Length - 1
            Try
                shuzua(y) = shuzua(y).Replace("""", "")
                log1 = shuzua(y).IndexOf("names:")
                ' 6 is the length of "names:". The name runs to the next comma.
                gg = shuzua(y).Substring(log1 + 6, shuzua(y).Length - log1 - 6)
                log1 = gg.IndexOf(",")
                gg = gg.Substring(0, log1)
                log1 = gg.IndexOf(" ")
                If log1 = -1 Then log1 = gg.Length
                ' Swaps the parts around the first space, keeping only the Chinese characters of
                ' the second: "XL 红色" gives "红色XL". A name without a space stays as it is.
                gg = textload.RegExpStr(gg.Substring(log1, gg.Length - log1), 1) + gg.Substring(0, log1)
                log1 = shuzua(y).IndexOf("skuId:")
                ' The variant's skuId is matched against the skuMap entries below.
                id2 = textload.RegExpStr((shuzua(y).Substring(log1 + 6, shuzua(y).Length - log1 - 6)), 8)

                ' The last piece is skipped. Quote removal repeats on each outer pass but has no
                ' further effect after the first.
                For z As Integer = 0 To shuzub.Length - 2
                    shuzub(z) = shuzub(z).Replace("""", "")

                    log1 = shuzub(z).IndexOf("skuId:")
                    log2 = shuzub(z).IndexOf(",stock")
                    ' The id lies between "skuId:" and ",stock". Stock starts 7 characters after
                    ' ",stock", past ",stock:".
                    id = shuzub(z).Substring(log1 + 6, log2 - log1 - 6)
                    kc = textload.RegExpStr((shuzub(z).Substring(log2 + 7, shuzub(z).Length - log2 - 7)), 8)
                    log1 = shuzub(z).IndexOf("price")
                    price1 = shuzub(z).Substring(log1, shuzub(z).Length - log1)
                    log1 = price1.IndexOf(",")
                    ' 6 is the length of "price:", so "price:199.00,…" gives "199.00".
                    price1 = price1.Substring(6, log1 - 6)
                    ' Only the first skuMap entry with the same id writes a line.
                    If id = id2 Then
                        textload.ZhuiJiaSingle(Application.StartupPath + "\txtini\kucun.txt", gg + ",库存:" + kc + ",划线价" + price1)

                        Exit For
                    End If
                Next


            Catch ex As Exception

            End Try
        Next

    End Sub

    Public Sub TmallLoadXqt(ByVal wg As GeckoWebBrowser)
        Dim pars As String = wg.Document.Body.InnerHtml

        ' The description address follows "httpsDescUrl" within the next 500 characters.
        Dim log As Int64 = pars.IndexOf("httpsDescUrl")
        If log = -1 Then
            Exit Sub
        End If
        pars = pars.Substring(log, 500)
        log = pars.IndexOf("}")
        pars = pars.Substring(17, log - 18)
        pars = "https://" & pars
        Dim xqtstr As String = GetWebCode(pars)
        ' The response is a script assigning the HTML to desc. Removing the wrapper leaves only
        ' the HTML.
        xqtstr = xqtstr.Replace("var desc='", "")
        xqtstr = xqtstr.Replace("';", "")

        xqtXZ(xqtstr)

    End Sub

    Private Sub xqtXZ(ByVal xqtstr As String)
        Dim xqt() As String = Split(xqtstr, "<img")

        ' A failing statement is skipped, and the piece then goes on with whatever values were
        ' already set.
        On Error Resume Next
        Dim pos As Integer
        Dim a As Integer
        Dim flg As Integer = 1
        Dim xptstr As String
        Dim extPos As Integer
        For a = 0 To xqt.Length - 1
            If xqt(a) = "" Then
                Continue For
            Else
                xptstr = xqt(a).Replace("""", "")
            End If
            ' Images inside links are skipped.
            If xptstr.IndexOf("href=") <> -1 Then Continue For
            pos = xptstr.IndexOf("src=")
            ' The extension is searched in this order: ".jpg>", ".gif", ".jpg", ".jpeg", ".bmp". A
            ' piece with none of them is skipped.
            extPos = xptstr.IndexOf(".jpg>")
            If extPos = -1 Then
                extPos = xptstr.IndexOf(".gif")
            End If
            If extPos = -1 Then
                extPos = xptstr.IndexOf(".jpg")
            End If
            If extPos = -1 Then
                extPos = xptstr.IndexOf(".jpeg")
            End If
            If extPos = -1 Then
                extPos = xptstr.IndexOf(".bmp")
            End If
            If extPos = -1 Then
                Continue For
            End If

            ' The cut keeps the whole extension. Example: "src=a.jpg>" gives "a.jpg", "src=a.jpeg>"
            ' gives "a.jpeg".
            xptstr = xptstr.Substring(pos + 4, extPos - pos + If(xptstr.IndexOf(".jpeg") = extPos, 1, 0))
            ' If the cut does not start with "http", a src= inside it is looked for and the text
            ' is trimmed at ">".
            If xptstr.IndexOf("http") <> 0 Then
                pos = xptstr.IndexOf("src=")
                xptstr = xptstr.Substring(pos + 4, xptstr.Length - pos - 4)
                pos = xptstr.IndexOf(">")
                xptstr = xptstr.Substring(0, pos)
            End If
            If xptstr = "https://assets.alicdn.com/kissy/1.0.0/build/imglazyload/spaceball.gif" Then
                Continue For
            End If
            ' flg grows only for saved images, so file numbers stay consecutive.
            If xptstr.IndexOf(".jpg") <> -1 Then
                Module1.DownloadFile(xptstr, Application.StartupPath & "\image\详情图\详情图" & flg & (".jpg"))
                flg = flg + 1
            Else
                Module1.DownloadFile(xptstr, Application.StartupPath & "\image\详情图\详情图" & flg & (".gif"))
                flg = flg + 1
            End If
        Next
    End Sub


    ''' <summary>
    ''' Returns 1 when any link's text is exactly "规格参数", and 0 otherwise.
    ''' </summary>
    Private Function ympd(ByVal wg As GeckoWebBrowser) As Integer
        Dim pd As Integer = 0
        For Each itrm As Gecko.GeckoHtmlElement In wg.Document.GetElementsByTagName("a")
            If itrm.TextContent = "规格参数" Then
                pd = 1
                Exit For
            End If
        Next
        Return pd
    End Function
    Private Function GetWebCode(ByVal strURL As String) As String
        Dim queue As New Queue(Of Byte)
        Dim url As System.Uri = New Uri(strURL)
        Dim data As Byte()
        data = New Byte(0) {}
        Dim req As System.Net.HttpWebRequest = System.Net.WebRequest.Create(url)
        ' With an old If-Modified-Since date, any resource changed since then comes back in full.
        req.IfModifiedSince = CDate("1990-09-21 00:00:00")
        req.Method = "GET"
        req.Timeout = 7000
        Dim res As System.Net.HttpWebResponse
        Try
            res = req.GetResponse()
        Catch ex As Exception
            ' Timeouts and HTTP errors give the fallback text. Callers find no images in it.
            Return "<title>no thing found</title>"
        End Try

        Dim reader As System.IO.Stream = res.GetResponseStream()
        Do While reader.CanRead
            Try
                ' ReadByte returns -1 at the end of the stream, and CByte(-1) throws, so the Catch
                ' ends the loop.
                queue.Enqueue(CByte(reader.ReadByte()))
            Catch exp As Exception
                Exit Do
            End Try
        Loop
        ' With no bytes read, ReDim data(-1) gives an empty array and the text falls back to the
        ' placeholder.
        ReDim data(queue.Count - 1)
        For i As Integer = 0 To queue.Count - 1
            data(i) = queue.Dequeue()
        Next
        ' The body is first decoded as UTF-8 only to look for a declared charset. For
        ' content="text/html; charset=gbk" the result is "gbk".
        Dim str As String = System.Text.Encoding.GetEncoding("UTF-8").GetString(data)
        Dim charSet As String = Replace(GetByDiv2(str, "charset=", """"), """", "")

        ' The page's declared charset wins, then the response header's, then UTF-8.
        If charSet = "" Then
            If res.CharacterSet = "" Then
                str = System.Text.Encoding.GetEncoding("UTF-8").GetString(data)
            Else
                str = System.Text.Encoding.GetEncoding(res.CharacterSet).GetString(data)
            End If
        Else
            str = System.Text.Encoding.GetEncoding(charSet).GetString(data)
        End If
        ' Closing the response frees its connection for the next request to the same host.
        res.Close()
        If str = "" Then str = "<title>no thing found</title>"
        Return str
    End Function
    ''' <summary>
    ''' Returns the text between the first divBegin and the next divEnd, or "" if either is missing.
    ''' Positions are 1-based, as InStr and Mid use.
    ''' </summary>
    Private Function GetByDiv2(ByVal code As String, ByVal divBegin As String, ByVal divEnd As String)
        Dim l1 As Integer = Len(divBegin)
        Dim idx1, idx2 As Integer
        If InStr(1, code, divBegin) = 0 Then GetByDiv2 = "" : Exit Function
        idx1 = InStr(1, code, divBegin) + l1
        ' The search starts one past the value's first character, so a quote right after
        ' "charset=" is passed over. For charset="gbk" the cut is `"gbk`, and the caller removes
        ' the quote.
        idx2 = InStr(idx1 + 1, code, divEnd)
        If idx2 = 0 Then GetByDiv2 = "" : Exit Function
        Return Mid(code, idx1, idx2 - idx1)
    End Function


    Public Sub SaveJdDescription(ByVal wg As GeckoWebBrowser)
        Dim file() As String
        Dim flg As Integer = 1

        Dim pos As Integer
        Dim xqtstr As String = wg.Document.Head.InnerHtml

        ' Inside the head script, the first "desc:" after "qualityLife:" holds the description
        ' address, running to the next comma.
        pos = xqtstr.IndexOf("qualityLife:")
        xqtstr = xqtstr.Substring(pos, xqtstr.Length - pos)
        pos = xqtstr.IndexOf("desc:")
        xqtstr = xqtstr.Substring(pos, xqtstr.Length - pos)
        pos = xqtstr.IndexOf(",")
        xqtstr = xqtstr.Substring(0, pos)
        xqtstr = xqtstr.Replace("desc:", "")
        xqtstr = xqtstr.Replace("'", "")
        xqtstr = textload.RegExpStr(xqtstr.Replace("//", ""), 10)
        xqtstr = GetWebCode("http://" & xqtstr)
        ' Splitting on "<" gives one tag per piece.
        file = xqtstr.Split("<"c)

        Dim fileqq As String
        For Each itrm As String In file
            fileqq = itrm

            fileqq = textload.RegExpStr(fileqq.Replace("""", ""), 10)
            If fileqq.IndexOf("href=") <> -1 Then
                Continue For
            End If
            ' Only pieces with the escaped lazy-load attribute are kept. Links are skipped.
            If fileqq.IndexOf("imgdata-lazyload=\//") = -1 Then
                Continue For
            End If
            pos = fileqq.IndexOf(".gif")
            If pos = -1 Then
                pos = fileqq.IndexOf(".jpg")
            End If
            If pos = -1 Then
                Continue For
            End If
            ' The cut ends at the first ".gif", or else at the first ".jpg", extension included.
            fileqq = fileqq.Substring(0, pos + 4)

            fileqq = fileqq.Replace("imgdata-lazyload=\//", "http://")

            pos = fileqq.IndexOf("jpg")
            If pos <> -1 Then


                Module1.DownloadFile(fileqq, Application.StartupPath + "\image\详情图\详情图" + CStr(flg) + ".jpg")
            Else
                Module1.DownloadFile(fileqq, Application.StartupPath + "\image\详情图\详情图" + CStr(flg) + ".gif")
            End If
            flg = flg + 1
        Next



    End Sub


    Public Sub SaveJdMainImages(ByVal wg As GeckoWebBrowser)
        Dim shoucang As Integer = 1

        Dim specList As GeckoHtmlElement = wg.Document.GetElementById("spec-list")
        Dim imgUrl As String
        For Each thumb As Gecko.GeckoHtmlElement In specList.GetElementsByTagName("img")
            imgUrl = "http:" + thumb.GetAttribute("src")
            imgUrl = imgUrl.Replace("/jfs/", "/s800x800_jfs/")
            Module1.DownloadFile(imgUrl, Application.StartupPath + "\image\主图\主图" + CStr(shoucang) + ".jpg")

            shoucang = shoucang + 1
        Next
    End Sub


    Public Sub JDshuxintu(ByVal wg As GeckoWebBrowser)
        Dim imgUrl As String
        Dim attrList As GeckoHtmlElement = wg.Document.GetElementById("choose-attr-1")

        ' Each image is named only by its cleaned alt text, so two images with the same alt get
        ' the same path.
        For Each thumb As Gecko.GeckoHtmlElement In attrList.GetElementsByTagName("img")
            imgUrl = "http:" + thumb.GetAttribute("src")

            ' The 40x40 path segment is swapped for 800x800. The extension is .jpg when the
            ' address holds "jpg", and .gif otherwise.
            imgUrl = imgUrl.Replace("/s40x40_jfs/", "/s800x800_jfs/")
            Dim pd As Integer = imgUrl.IndexOf("jpg")
            If pd <> -1 Then

                Module1.DownloadFile(imgUrl, Application.StartupPath + "\image\属性图\" + Module1.SanitizeFileName(thumb.GetAttribute("alt")) + ".jpg")
            Else
                Module1.DownloadFile(imgUrl, Application.StartupPath + "\image\属性图\" + Module1.SanitizeFileName(thumb.GetAttribute("alt")) + ".gif")
            End If
        Next
    End Sub
End Class

''' <summary>
''' The branches that the jobs rest on, beyond the paths that the job tests take.
''' </summary>
<Collection("Form1")>
Public Class RuleTests

    <Fact>
    Public Sub TmallPageWithNoDescAddressStillSavesItsMainImages()
        Assert.Equal("下载提示:下载成功", JobTests.Download("https://detail.tmall.com/plain.htm"))
        Assert.Equal({"主图1.jpg=img.tmall.test/m1.jpg"}, JobTests.Saved("主图"))
        Assert.Empty(JobTests.Saved("详情图"))
    End Sub

    <Fact>
    Public Sub TmallParametersFromTheSpecificationTable()
        IO.File.Delete(Harness.Root & "\txtini\canshu.txt")
        JobTests.Scrape("https://detail.tmall.com/spec.htm", Sub(scraper, wb) scraper.TamllCanSu(wb))
        Assert.Equal("标题：长裤|吆喝：新款|尺码：S,M|材质：棉|", Harness.ReadText("\txtini\canshu.txt").Replace(vbCrLf, "|"))
    End Sub
End Class

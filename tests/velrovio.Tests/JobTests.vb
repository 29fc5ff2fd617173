''' <summary>
''' One test for each job of JOBS.md, through Form1 as the program starts it.
''' </summary>
Public Class JobTests

    Private Shared Function Shipped(ByVal name As String) As String()
        Return IO.File.ReadAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "txtini", name)).Where(Function(l) l <> "null").ToArray()
    End Function

    Private Shared Function Items(ByVal c As Object) As String()
        Return Harness.Ui(Function() CType(c.Items, IEnumerable).Cast(Of Object).Select(Function(o) o.ToString).ToArray())
    End Function

    <Fact>
    Public Sub Job01_StartListsTheTxtiniFilesAndBlankBrowsers()
        Dim f = Harness.Form
        Harness.Settle()
        Assert.Equal(Shipped("sc.txt"), Items(f.CB).Take(Shipped("sc.txt").Length))
        Assert.Equal(Shipped("wz.txt"), Items(f.cb2))
        Assert.Equal(Shipped("wz.txt"), Items(f.ListBox1))
        Assert.Equal(Shipped("pinpai.txt"), Items(f.cb8))
        Assert.Equal(Shipped("pinpai.txt"), Items(f.ListBox2))
        For Each wb In {f.wb1, f.wb2, f.wb3, f.wb4}
            Assert.NotNull(Harness.Ui(Function() wb.Document))
        Next
    End Sub
End Class

Imports System.Collections.Concurrent
Imports System.Data
Imports CydaRo.JalnoRex
Imports Microsoft.VisualStudio.TestTools.UnitTesting

<TestClass>
Public Class TickerServiceTests
    <TestMethod, Timeout(60000)>
    Public Sub SavesAndReadsBackTickerData()
        ' Each completion handler adds here and each Take blocks until one arrives, so the
        ' asynchronous calls run one after another.
        Dim seen As New BlockingCollection(Of Object)
        Dim service As New TickerService With {.Url = "http://127.0.0.1:8080/TickerService.asmx"}
        ' Error is Nothing on success, so the first Take yields Nothing.
        AddHandler service.SetTickerDataCompleted, Sub(s, e) seen.Add(e.Error)
        AddHandler service.GetTickerDataCompleted, Sub(s, e) seen.Add(e.Result)
        Dim data As New DataSet("Ticker")
        data.Tables.Add("Quote").Columns.Add("Symbol")
        data.Tables(0).Rows.Add("ABC")
        service.SetTickerDataAsync(data, Nothing)
        Assert.IsNull(seen.Take())
        ' Started only after the save completed, so the read sees the stored row.
        service.GetTickerDataAsync(Nothing)
        Assert.AreEqual("ABC", CType(seen.Take(), DataSet).Tables(0).Rows(0)(0))
    End Sub
End Class

<%@ WebService Language="C#" Class="TickerService" %>
// Stand-in for the ticker web service: it keeps the last saved DataSet in memory.
using System.Data;
using System.Web.Services;

public class TickerService : WebService
{
    static DataSet saved;

    [WebMethod]
    public DataSet GetTickerData() { return saved; }

    [WebMethod]
    public void SetTickerData(DataSet data) { saved = data; }
}

// Stand-in for the web sites the suite reads (update server, alert feed, Morningstar, Bloomberg
// and ambito boards). An HTTP proxy on 127.0.0.1 (the programs reach it through http_proxy) that
// builds every answer from the files under its data folder:
//   data/<host>[_<port>]/<path>    served as it is (e.g. updates.example/version.php);
//   data/<host>/<path stem>.csv    a board: header row = column names, each row becomes
//                                  <tr><td class="COLUMN">VALUE</td>...</tr>;
//   data/quicktake.morningstar.com/<TICKER>.csv  rows "Page,Label,values..." from which the
//                                  Morningstar page named in the URL is built in the shapes
//                                  013's Morningstar parser reads.
// Anything else: 404. Usage: WebSources [port (0 = any free one)] [data folder]
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Text.RegularExpressions;

int port = args.Length > 0 ? int.Parse(args[0]) : 8080;
string data = Path.GetFullPath(args.Length > 1 ? args[1] : Path.Combine(AppContext.BaseDirectory, "data"));
var listener = new TcpListener(IPAddress.Loopback, port);
listener.Start();
Console.WriteLine("listening on " + ((IPEndPoint)listener.LocalEndpoint).Port);
while (true)
{
    var client = listener.AcceptTcpClient();
    _ = Task.Run(() => Serve(client));
}

void Serve(TcpClient client)
{
    using (client)
    using (var stream = client.GetStream())
    {
        var reader = new StreamReader(stream, Encoding.ASCII);
        string[] request = (reader.ReadLine() ?? "").Split(' ');
        string host = null;
        for (string line; !string.IsNullOrEmpty(line = reader.ReadLine());)
            if (line.StartsWith("Host:", StringComparison.OrdinalIgnoreCase)) host = line.Substring(5).Trim();
        byte[] body = null;
        if (request.Length > 1 && Uri.TryCreate(request[1].StartsWith("/") ? "http://" + host + request[1] : request[1], UriKind.Absolute, out var uri))
            body = Answer(uri);
        string head = body == null ? "HTTP/1.1 404 Not Found" : "HTTP/1.1 200 OK";
        body ??= Encoding.ASCII.GetBytes("not found");
        var header = Encoding.ASCII.GetBytes(head + "\r\nContent-Type: text/html\r\nContent-Length: " + body.Length + "\r\nConnection: close\r\n\r\n");
        stream.Write(header);
        stream.Write(body);
    }
}

byte[] Answer(Uri uri)
{
    string dir = Path.Combine(data, uri.IsDefaultPort ? uri.Host : uri.Host + "_" + uri.Port);
    string file = Path.Combine(dir, Uri.UnescapeDataString(uri.AbsolutePath).TrimStart('/'));
    if (uri.Host == "quicktake.morningstar.com")
    {
        string csv = Path.Combine(dir, Regex.Match(uri.Query, "[?&]ticker=([^&]*)").Groups[1].Value + ".csv");
        return File.Exists(csv) ? Morningstar(Path.GetFileNameWithoutExtension(uri.AbsolutePath), Rows(csv)) : null;
    }
    if (File.Exists(file)) return File.ReadAllBytes(file);
    string board = Path.ChangeExtension(file, ".csv");
    if (!File.Exists(board)) return null;
    var rows = Rows(board);
    var html = new StringBuilder("<html><body><table>\n");
    foreach (var r in rows.Skip(1))
        html.Append("<tr>" + string.Concat(r.Select((v, i) => $"<td class=\"{rows[0][i]}\">{v}</td>")) + "</tr>\n");
    return Encoding.UTF8.GetBytes(html + "</table></body></html>\n");
}

// Page: KeyRatios, Valuation (one value a row) or a ten-year table (Financials, IncomeStatement,
// CashFlow, Valuations10yr). Labels are written as the parser matches them: a label ending in
// <SUP>1</SUP> gets NumData cells, any other NumDataRoundingMark cells; a label without values is
// a heading row.
byte[] Morningstar(string page, List<string[]> rows)
{
    var html = new StringBuilder("<HTML><BODY><TABLE>\n");
    foreach (var r in rows.Where(r => r[0] == page))
        html.Append(page switch
        {
            "KeyRatios" => $"<TR><TD class=\"rpttablerowlabel\">{r[1]}</TD><TD class=\"rptTableRow\" align=\"NumData\" nowrap>{r[2]}</TD></TR>\n",
            "Valuation" => $"<TR><TD>{r[1]}</TD><TD align=\"right\">{r[2]}</TD></TR>\n",
            _ => $"<TR><TD class=\"rpttablerowlabel\">{r[1]}</TD>" + string.Concat(r.Skip(2).Select(v =>
                $"<TD nowrap align=\"{(r[1].EndsWith("<SUP>1</SUP>") ? "NumData" : "NumDataRoundingMark")}\">{v}</TD>")) + "</TR>\n"
        });
    return Encoding.UTF8.GetBytes(html + "</TABLE></BODY></HTML>\n");
}

// CSV lines; a field may be quoted to hold commas.
List<string[]> Rows(string csv) => File.ReadAllLines(csv).Where(l => l.Trim() != "")
    .Select(l => Regex.Matches(l, "(?<=^|,)(\"[^\"]*\"|[^,]*)").Select(m => m.Value.Trim('"')).ToArray()).ToList();

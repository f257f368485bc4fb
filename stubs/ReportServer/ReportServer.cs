// Stand-in for a SQL Server Reporting Services report server (ReportService2005.asmx, ReportExecution2005.asmx):
// SOAP over HTTP on 127.0.0.1, answering the operations the C1Ssrs library calls from the reports in Catalog.xml.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;
using System.Xml.Linq;

namespace StandIns.ReportServer
{
    /// <summary>
    /// Answers Reporting Services SOAP calls from an in-memory catalog, which is read from the
    /// embedded Catalog.xml. Executions are kept in a dictionary. Each request's SOAP envelope is
    /// parsed and dispatched by the name of its body element. The result is wrapped in an
    /// "...Response" element, or in a SOAP fault: a Fault exception gives soap:Client and any other
    /// exception gives soap:Server. Unlike a real report server, it listens only on the loopback
    /// address. It also serves one request at a time on a single background thread, and it lays out
    /// reports from catalog attributes rather than from report definitions.
    /// </summary>
    public sealed class ReportServer : IDisposable
    {
        static readonly XNamespace Soap = "http://schemas.xmlsoap.org/soap/envelope/";
        static readonly XNamespace Rs = "http://schemas.microsoft.com/sqlserver/2005/06/30/reporting/reportingservices";

        readonly XElement _catalog;
        readonly string _user, _password;
        readonly Dictionary<string, Execution> _executions = new Dictionary<string, Execution>();
        HttpListener _listener;
        volatile bool _stopped;

        /// <summary>
        /// With a user name, every request must sign in (Basic) with it and the password; without one, anyone may.
        /// </summary>
        public ReportServer(string user = null, string password = null)
        {
            using (var stream = typeof(ReportServer).Assembly.GetManifestResourceStream("Catalog.xml"))
                _catalog = XDocument.Load(stream).Root;
            _user = user;
            _password = password;
        }

        /// <summary>
        /// The server address the library is given, e.g. http://127.0.0.1:8080/ReportServer/.
        /// </summary>
        public string Url { get; private set; }

        /// <summary>
        /// ReportServer.exe [port [user password]]: serves until Enter, or until it is stopped when it has no input.
        /// </summary>
        public static void Main(string[] args)
        {
            using (var server = new ReportServer(args.Length > 2 ? args[1] : null, args.Length > 2 ? args[2] : null))
            {
                server.Start(args.Length > 0 ? int.Parse(args[0]) : 0);
                Console.WriteLine(server.Url);
                if (Console.ReadLine() == null)
                    Thread.Sleep(Timeout.Infinite);
            }
        }

        /// <summary>
        /// Listens on 127.0.0.1 at the port, or at a free one when port is 0.
        /// </summary>
        public void Start(int port)
        {
            if (port == 0)
            {
                var probe = new TcpListener(IPAddress.Loopback, 0);
                probe.Start();
                port = ((IPEndPoint)probe.LocalEndpoint).Port;
                probe.Stop();
            }
            Url = "http://127.0.0.1:" + port + "/ReportServer/";
            _listener = new HttpListener();
            _listener.Prefixes.Add(Url);
            _listener.Start();
            new Thread(Listen) { IsBackground = true }.Start();
        }

        public void Dispose()
        {
            _stopped = true;
            if (_listener != null)
                _listener.Close();
        }

        void Listen()
        {
            while (true)
            {
                HttpListenerContext context;
                try
                {
                    context = _listener.GetContext();
                }
                catch (Exception) when (_stopped)
                {
                    return;
                }
                Serve(context);
            }
        }

        void Serve(HttpListenerContext context)
        {
            HttpListenerResponse response = context.Response;
            if (_user != null && !SignedIn(context.Request.Headers["Authorization"]))
            {
                response.StatusCode = 401;
                response.AddHeader("WWW-Authenticate", "Basic realm=\"ReportServer\"");
                response.Close();
                return;
            }
            XElement answer;
            try
            {
                XElement envelope = XElement.Load(context.Request.InputStream);
                XElement request = envelope.Element(Soap + "Body").Elements().First();
                XElement executionId = envelope.Descendants().FirstOrDefault(e => e.Name.LocalName == "ExecutionID");
                string operation = request.Name.LocalName;
                answer = new XElement(Rs + (operation + "Response"), Answer(operation, request, executionId == null ? null : executionId.Value));
            }
            catch (Exception fault)
            {
                answer = new XElement(Soap + "Fault", new XElement("faultcode", fault is Fault ? "soap:Client" : "soap:Server"), new XElement("faultstring", fault.Message));
                response.StatusCode = 500;
            }
            var reply = new XElement(Soap + "Envelope", new XAttribute(XNamespace.Xmlns + "soap", Soap), new XElement(Soap + "Body", answer));
            byte[] bytes = Encoding.UTF8.GetBytes(reply.ToString(SaveOptions.DisableFormatting));
            response.ContentType = "text/xml; charset=utf-8";
            response.ContentLength64 = bytes.Length;
            try
            {
                response.OutputStream.Write(bytes, 0, bytes.Length);
                response.Close();
            }
            catch (System.IO.IOException)
            {
                // The caller hung up (a cancelled request): there is no one to answer.
            }
        }

        bool SignedIn(string authorization)
        {
            if (authorization == null || !authorization.StartsWith("Basic ", StringComparison.OrdinalIgnoreCase))
                return false;
            string[] pair = Encoding.UTF8.GetString(Convert.FromBase64String(authorization.Substring(6))).Split(new[] { ':' }, 2);
            return pair.Length == 2 && pair[0] == _user && pair[1] == _password;
        }

        object Answer(string operation, XElement request, string executionId)
        {
            Execution execution;
            switch (operation)
            {
                case "ListChildren":
                    XElement folder = Item(Arg(request, "Item"));
                    if (folder == null || folder.Name == "Report")
                        throw NotFound(Arg(request, "Item"));
                    var items = Arg(request, "Recursive") == "true" ? folder.Descendants() : folder.Elements();
                    // Each item carries only Name, Path and Type. A real CatalogItem also carries
                    // properties such as ID and CreationDate, which are absent here.
                    return new XElement(Rs + "CatalogItems", items.Where(e => e.Name == "Folder" || e.Name == "Report").Select(e =>
                        new XElement(Rs + "CatalogItem", new XElement(Rs + "Name", (string)e.Attribute("Name")), new XElement(Rs + "Path", PathOf(e)), new XElement(Rs + "Type", e.Name.LocalName))));
                case "GetItemType":
                    XElement item = Item(Arg(request, "Item"));
                    return new XElement(Rs + "Type", item == null ? "Unknown" : item == _catalog ? "Folder" : item.Name.LocalName);
                case "GetReportParameters":
                    // The HistoryID, ForRendering and Credentials arguments of the real call are
                    // ignored. The execution built here only holds the values for the reply and is
                    // never stored, so it cannot be found later.
                    execution = new Execution(Report(Arg(request, "Report")));
                    SetValues(execution, request.Elements().Where(e => e.Name.LocalName == "Values").Elements(), CultureInfo.InvariantCulture);
                    return new XElement(Rs + "Parameters", Parameters(execution));
                case "LoadReport":
                    return Info("executionInfo", Open(new Execution(Report(Arg(request, "Report")))));
                case "LoadDrillthroughTarget":
                    return Info("ExecutionInfo", Drillthrough(Find(executionId), Arg(request, "DrillthroughID")));
                case "GetExecutionInfo":
                    return Info("executionInfo", Find(executionId));
                case "SetExecutionParameters":
                    execution = Find(executionId);
                    SetValues(execution, request.Elements().Where(e => e.Name.LocalName == "Parameters").Elements(), new CultureInfo(Arg(request, "ParameterLanguage") ?? ""));
                    execution.NumPages = 0;
                    return Info("executionInfo", execution);
                case "Render":
                    return Render(Find(executionId), Arg(request, "Format"), XElement.Parse(Arg(request, "DeviceInfo") ?? "<DeviceInfo/>"));
                case "GetDocumentMap":
                    execution = Find(executionId);
                    XElement detail = execution.Report.Element("Detail");
                    return DocumentMapNode("result", Eval(execution, execution.Report.Element("Title").Value, 0), "Title",
                        execution.RowOrder().Select(row => DocumentMapNode("DocumentMapNode", Eval(execution, detail.Value, row), "Detail_" + row)));
                case "ToggleItem":
                    execution = Find(executionId);
                    bool found = Paginate(execution).SelectMany(p => p).Any(t => t.IsToggleParent && t.UniqueName == Arg(request, "ToggleID"));
                    if (found)
                    {
                        // One flag collapses or expands all detail rows together, whereas a real
                        // report toggles only the item it is given.
                        execution.Collapsed = !execution.Collapsed;
                        execution.NumPages = 0;
                    }
                    return new XElement(Rs + "Found", found);
                case "Sort":
                    execution = Find(executionId);
                    string sortItem = Arg(request, "SortItem");
                    if (!Paginate(execution).SelectMany(p => p).Any(t => t.CanSort && t.UniqueName == sortItem))
                        throw new Fault("The sort item '" + sortItem + "' is not valid. (rsInvalidSortItem)");
                    execution.Sort = Arg(request, "Direction");
                    return new object[] { new XElement(Rs + "PageNumber", PageOf(execution, t => t.UniqueName == sortItem)), new XElement(Rs + "ReportItem", sortItem), new XElement(Rs + "NumPages", Paginate(execution).Count) };
                case "NavigateBookmark":
                    execution = Find(executionId);
                    string bookmark = Arg(request, "BookmarkID");
                    TextBox target = Paginate(execution).SelectMany(p => p).FirstOrDefault(t => t.Bookmark == bookmark);
                    return new object[] { new XElement(Rs + "PageNumber", PageOf(execution, t => t.Bookmark == bookmark)), new XElement(Rs + "UniqueName", target == null ? null : target.UniqueName) };
                case "NavigateDocumentMap":
                    execution = Find(executionId);
                    return new XElement(Rs + "PageNumber", PageOf(execution, t => t.UniqueName == Arg(request, "DocMapID")));
                default:
                    // Only the calls above are answered. Every other operation of the two real
                    // endpoints, such as creating or deleting catalog items, gives a soap:Client
                    // fault.
                    throw new Fault("The operation " + operation + " is not supported by this report server.");
            }
        }

        static string Arg(XElement request, string name)
        {
            XElement arg = request.Elements().FirstOrDefault(e => e.Name.LocalName == name);
            return arg == null ? null : arg.Value;
        }

        static string PathOf(XElement item)
        {
            return "/" + string.Join("/", item.AncestorsAndSelf().Reverse().Skip(1).Select(e => (string)e.Attribute("Name")));
        }

        XElement Item(string path)
        {
            if (path == "/" || path == "")
                return _catalog;
            return _catalog.Descendants().FirstOrDefault(e => string.Equals(PathOf(e), path, StringComparison.OrdinalIgnoreCase));
        }

        XElement Report(string path)
        {
            XElement report = Item(path);
            if (report == null || report.Name != "Report")
                throw NotFound(path);
            return report;
        }

        static Fault NotFound(string path)
        {
            return new Fault("The item '" + path + "' cannot be found. (rsItemNotFound)");
        }

        Execution Find(string executionId)
        {
            Execution execution;
            if (executionId == null || !_executions.TryGetValue(executionId, out execution))
                throw new Fault("Execution '" + executionId + "' cannot be found (rsExecutionNotFound).");
            return execution;
        }

        Execution Open(Execution execution)
        {
            // Executions are never removed, unlike a real server's sessions, which expire after a
            // timeout. A long-running instance therefore keeps every report it has opened.
            _executions.Add(execution.Id, execution);
            return execution;
        }

        Execution Drillthrough(Execution source, string drillthroughId)
        {
            XElement link = source.Report.Element("Drillthrough");
            int row;
            if (link == null || drillthroughId == null || !drillthroughId.StartsWith("Detail_") || !int.TryParse(drillthroughId.Substring(7), out row) || !source.RowOrder().Contains(row))
                throw new Fault("The drillthrough '" + drillthroughId + "' cannot be found. (rsDrillthroughNotFound)");
            var target = new Execution(Report((string)link.Attribute("Report")));
            foreach (XElement parameter in link.Elements("Parameter"))
                target.Values[(string)parameter.Attribute("Name")] = Eval(source, (string)parameter.Attribute("Value"), row);
            return Open(target);
        }

        /// <summary>
        /// Takes ParameterValue elements (Name, Value); a name the report lacks or a text that is not of the
        /// parameter's type is refused. A value outside the valid values is taken, and its State says so.
        /// </summary>
        static void SetValues(Execution execution, IEnumerable<XElement> values, CultureInfo language)
        {
            foreach (XElement value in values)
            {
                string name = Arg(value, "Name"), text = Arg(value, "Value");
                XElement parameter = execution.Report.Elements("Parameter").FirstOrDefault(p => string.Equals((string)p.Attribute("Name"), name, StringComparison.OrdinalIgnoreCase));
                if (parameter == null)
                    throw new Fault("The report parameter '" + name + "' does not exist. (rsUnknownReportParameter)");
                int number;
                if ((string)parameter.Attribute("Type") == "Integer" && !int.TryParse(text, NumberStyles.Integer, language, out number))
                    throw new Fault("The value '" + text + "' of parameter '" + name + "' is not an integer. (rsReportParameterTypeMismatch)");
                execution.Values[(string)parameter.Attribute("Name")] = text;
            }
        }

        static IEnumerable<XElement> Parameters(Execution execution)
        {
            return execution.Report.Elements("Parameter").Select(p =>
            {
                string value = execution.Values[(string)p.Attribute("Name")];
                bool valid = !p.Elements("ValidValue").Any() || p.Elements("ValidValue").Any(v => v.Value == value);
                return new XElement(Rs + "ReportParameter",
                    new XElement(Rs + "Name", (string)p.Attribute("Name")),
                    new XElement(Rs + "Type", (string)p.Attribute("Type")),
                    new XElement(Rs + "Prompt", (string)p.Attribute("Prompt")),
                    p.Elements("ValidValue").Any() ? new XElement(Rs + "ValidValues", p.Elements("ValidValue").Select(v => new XElement(Rs + "ValidValue", new XElement(Rs + "Label", v.Value), new XElement(Rs + "Value", v.Value)))) : null,
                    new XElement(Rs + "DefaultValues", new XElement(Rs + "Value", value)),
                    new XElement(Rs + "State", valid ? "HasValidValue" : "MissingValidValue"));
            });
        }

        static XElement Info(string name, Execution execution)
        {
            XElement report = execution.Report;
            double margin = (double)report.Attribute("Margin");
            return new XElement(Rs + name,
                new XElement(Rs + "NumPages", execution.NumPages),
                new XElement(Rs + "Parameters", Parameters(execution)),
                new XElement(Rs + "ExecutionID", execution.Id),
                new XElement(Rs + "ReportPath", PathOf(report)),
                new XElement(Rs + "ReportPageSettings",
                    new XElement(Rs + "PaperSize", new XElement(Rs + "Height", (double)report.Attribute("PageHeight")), new XElement(Rs + "Width", (double)report.Attribute("PageWidth"))),
                    new XElement(Rs + "Margins", new XElement(Rs + "Top", margin), new XElement(Rs + "Bottom", margin), new XElement(Rs + "Left", margin), new XElement(Rs + "Right", margin))));
        }

        static XElement DocumentMapNode(string name, string label, string uniqueName, IEnumerable<XElement> children)
        {
            return new XElement(Rs + name, new XElement(Rs + "Label", label), new XElement(Rs + "UniqueName", uniqueName),
                children == null ? null : new XElement(Rs + "Children", children));
        }

        static XElement DocumentMapNode(string name, string label, string uniqueName)
        {
            return DocumentMapNode(name, label, uniqueName, null);
        }

        /// <summary>
        /// Pages StartPage to EndPage of DeviceInfo in RPL; StartPage 0 gives no page and only counts them.
        /// </summary>
        static object Render(Execution execution, string format, XElement deviceInfo)
        {
            // Only RPL is rendered; a real server also offers formats such as PDF, Excel and HTML.
            if (!string.Equals(format, "RPL", StringComparison.OrdinalIgnoreCase))
                throw new Fault("The rendering extension '" + format + "' is not available on this report server. (rsRenderingExtensionNotFound)");
            List<List<TextBox>> pages = Paginate(execution);
            execution.NumPages = pages.Count;
            int start = (int?)deviceInfo.Element("StartPage") ?? 1, end = (int?)deviceInfo.Element("EndPage") ?? start;
            if (start < 0 || end < start || end > pages.Count)
                throw new Fault("The page " + end + " is out of range (1 to " + pages.Count + "). (rsInvalidPageNumber)");
            XElement report = execution.Report;
            byte[] rpl = RplWriter.Write((string)report.Attribute("Name"), (float)report.Attribute("PageWidth"), (float)report.Attribute("PageHeight"),
                (float)report.Attribute("Margin"), start == 0 ? new List<List<TextBox>>() : pages.GetRange(start - 1, end - start + 1));
            // The reply has no Encoding, Warnings or StreamIds, which the real Render call also
            // returns.
            return new object[] { new XElement(Rs + "Result", Convert.ToBase64String(rpl)), new XElement(Rs + "Extension", "rpl"), new XElement(Rs + "MimeType", "application/octet-stream") };
        }

        /// <summary>
        /// The report's pages: the title (toggle of the details, interactive sort), the detail rows of the page and the page number.
        /// </summary>
        static List<List<TextBox>> Paginate(Execution execution)
        {
            XElement report = execution.Report, detail = report.Element("Detail");
            float width = (float)report.Attribute("PageWidth") - 2 * (float)report.Attribute("Margin");
            float height = (float)report.Attribute("PageHeight") - 2 * (float)report.Attribute("Margin");
            // Page breaks come from a fixed RowsPerPage count in the catalog (1 when absent), not
            // from measured item sizes as on a real server. For example, 5 rows at 2 per page give
            // 3 pages, and 0 rows still give one page with the title and the page number.
            int perPage = (int?)report.Attribute("RowsPerPage") ?? 1;
            List<int> rows = execution.Collapsed ? new List<int>() : execution.RowOrder();
            int count = Math.Max(1, (rows.Count + perPage - 1) / perPage);
            var pages = new List<List<TextBox>>();
            for (int p = 0; p < count; p++)
            {
                var page = new List<TextBox>();
                page.Add(new TextBox("Title", "Title", Eval(execution, report.Element("Title").Value, 0), 0, width, 10)
                {
                    IsToggleParent = detail != null,
                    ToggleExpanded = !execution.Collapsed,
                    CanSort = detail != null,
                    SortState = (byte)(execution.Sort == "Ascending" ? 1 : execution.Sort == "Descending" ? 2 : 0)
                });
                foreach (int row in rows.Skip(p * perPage).Take(perPage))
                    page.Add(new TextBox("Detail", "Detail_" + row, Eval(execution, detail.Value, row), 4 + 8 * page.Count, width, 6)
                    {
                        Bookmark = Eval(execution, (string)detail.Attribute("Bookmark"), row),
                        DrillthroughId = report.Element("Drillthrough") == null ? null : "Detail_" + row
                    });
                page.Add(new TextBox("PageNumber", "PageNumber", "Page " + (p + 1) + " of " + count, height - 6, width, 6));
                pages.Add(page);
            }
            return pages;
        }

        /// <summary>
        /// 1-based number of the first page holding a text box that matches, 0 when none does.
        /// </summary>
        static int PageOf(Execution execution, Func<TextBox, bool> match)
        {
            List<List<TextBox>> pages = Paginate(execution);
            return pages.FindIndex(p => p.Any(match)) + 1;
        }

        /// <summary>
        /// The text with {Name} replaced by the value of parameter Name and {Row} by the row number.
        /// </summary>
        static string Eval(Execution execution, string text, int row)
        {
            if (text == null)
                return null;
            return Regex.Replace(text, @"\{(\w+)\}", m => m.Groups[1].Value == "Row" ? row.ToString(CultureInfo.InvariantCulture) : execution.Values[m.Groups[1].Value]);
        }

        sealed class Execution
        {
            public readonly string Id = Guid.NewGuid().ToString("N");
            public readonly XElement Report;
            public readonly Dictionary<string, string> Values = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
            public bool Collapsed;
            public string Sort = "None";
            // Known once the report is rendered, as on a server that paginates when it renders.
            public int NumPages;

            public Execution(XElement report)
            {
                Report = report;
                foreach (XElement parameter in report.Elements("Parameter"))
                    Values[(string)parameter.Attribute("Name")] = (string)parameter.Attribute("Default");
            }

            /// <summary>
            /// Numbers of the detail rows in the order of the interactive sort.
            /// </summary>
            public List<int> RowOrder()
            {
                string rows = (string)Report.Attribute("Rows");
                List<int> order = Enumerable.Range(1, rows == null ? 0 : Math.Max(0, int.Parse(Eval(this, rows, 0), CultureInfo.InvariantCulture))).ToList();
                if (Sort == "Descending")
                    order.Reverse();
                return order;
            }
        }

        sealed class Fault : Exception
        {
            public Fault(string message) : base(message) { }
        }
    }
}

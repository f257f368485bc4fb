// Example caller of C1Ssrs: connects to a report server, lists its catalog, opens a report with a parameter,
// renders its pages in RPL and prints the text boxes RplReader reads from them.
// Usage: mono C1SsrsExample.exe http://127.0.0.1:8080/ReportServer/ [user password]
using System;
using System.IO;
using System.Net;
using System.Threading;
using C1.Win.C1Ssrs;
using C1.Win.C1Ssrs.RplReader.Recs;
using C1.Win.ImportServices.ReportingService4;
using ReportExecution4 = C1.Win.ImportServices.ReportExecution4;

static class Program
{
    static void Main(string[] args)
    {
        // Basic sign-in: NTLM and Negotiate fail on Mono before anything is sent.
        var options = new ConnectionOptions { AuthenticationType = AuthenticationType.Basic };
        // Credentials are set only when both a user name and a password follow the URL; with a
        // user name alone the options go out with no Credential.
        if (args.Length > 2)
            options.Credential = new NetworkCredential(args[1], args[2]);
        // One token that never signals is passed to every call, so none of these calls can be
        // cancelled from here.
        CancellationToken none = CancellationToken.None;

        // The catalog connection is disposed before the report session starts, and both are given
        // the same URL and the same options object.
        using (var connection = new ServerConnection())
        {
            connection.SetConnectionOptions(args[0], options);
            foreach (CatalogItem item in connection.ListChildren("/", true, none))
                Console.WriteLine("{0,-7} {1}", item.Type, item.Path);
        }

        using (var session = new ReportSession())
        {
            session.SetConnectionOptions(args[0], options);
            session.Open(new ReportAddress("/Sales/Orders"), none);
            session.ApplyParameterValues(new[] { new ReportExecution4.ParameterValue { Name = "Customer", Value = "Fabrikam" } }, none);
            // Parameters is read after ApplyParameterValues has run, and only the first entry of
            // each DefaultValues array is printed.
            foreach (ReportExecution4.ReportParameter parameter in session.Parameters)
                Console.WriteLine("{0} ({1}) = {2}", parameter.Name, parameter.Prompt, parameter.DefaultValues[0]);
            int pages = session.GetPageCount(ReportSession.ReportFormat.Rpl, null, none);
            for (int k = 0; k < pages; k++)
            {
                // Each call asks for content starting at k with a second argument of 1, and the
                // whole reply is held in memory as one byte array before RplReader parses it.
                byte[] rpl = session.GetContent(k, 1, ReportSession.ReportFormat.Rpl, null, null, null, none);
                using (var reader = new C1.Win.C1Ssrs.RplReader.RplReader(new MemoryStream(rpl), null))
                    for (PageContentBase page = reader.ReadPage(); page != null; page = reader.ReadPage())
                    {
                        // This prints once for every page the reader yields, so if one reply holds
                        // several pages they all show the same k + 1 and byte count.
                        Console.WriteLine("page {0} of {1}, {2} bytes", k + 1, pages, rpl.Length);
                        Print(page);
                    }
            }
        }
    }

    /// <summary>
    /// Walks the element tree depth first: a RichTextBox is printed and not descended into, any
    /// other ReportElementBase child is recursed into, and all other records are skipped.
    /// </summary>
    static void Print(ReportElementBase element)
    {
        foreach (RplRec child in element.Children)
        {
            RichTextBox textBox = child as RichTextBox;
            if (textBox != null)
                Console.WriteLine("  {0}: {1}", textBox.Properties.UniqueName, textBox.Properties.GetValue<string>(RichTextBoxProperties.c_Value, null));
            else if (child is ReportElementBase)
                Print((ReportElementBase)child);
        }
    }
}

using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.ServiceModel;
using System.Threading;
using C1.Win.C1Ssrs;
using C1.Win.C1Ssrs.RplReader.Recs;
using C1.Win.ImportServices.ReportExecution4;
using C1.Win.ImportServices.ReportingService4;
using StandIns.ReportServer;
using Xunit;
using RplAction = C1.Win.C1Ssrs.RplReader.Recs.Action;

namespace C1.Tests
{
	/// <summary>The C1Ssrs jobs against the stand-in report server (stubs/ReportServer), started for each test on a free loopback port.</summary>
	public class C1SsrsTests : IDisposable
	{
		/// <summary>
		/// Every call here passes this token, which is never cancelled; the cancellation test
		/// builds its own cancelled token.
		/// </summary>
		static readonly CancellationToken None = CancellationToken.None;
		readonly ReportServer server = new ReportServer();
		readonly ReportSession session = new ReportSession();

		public C1SsrsTests()
		{
			// Port 0 lets the server take any free port; the session and every later connection
			// take the address from server.Url.
			server.Start(0);
			// NTLM, the default, fails on Mono before sending; the stand-in takes Basic.
			session.SetConnectionOptions(server.Url, new ConnectionOptions { AuthenticationType = AuthenticationType.Basic });
		}

		public void Dispose()
		{
			// The session is closed before the server it talks to.
			session.Dispose();
			server.Dispose();
		}

		/// <summary>Each page of an RPL stream as the text boxes RplReader reads from it.</summary>
		static List<List<C1.Win.C1Ssrs.RplReader.Recs.RichTextBox>> Pages(byte[] rpl)
		{
			// Reads pages until ReadPage returns null, so a one-page stream gives a one-element
			// list; each page keeps its text boxes in the order the walk meets them.
			var pages = new List<List<C1.Win.C1Ssrs.RplReader.Recs.RichTextBox>>();
			using (var reader = new C1.Win.C1Ssrs.RplReader.RplReader(new MemoryStream(rpl), null))
				for (PageContentBase page = reader.ReadPage(); page != null; page = reader.ReadPage())
					pages.Add(TextBoxes(page).ToList());
			return pages;
		}

		static IEnumerable<C1.Win.C1Ssrs.RplReader.Recs.RichTextBox> TextBoxes(ReportElementBase element)
		{
			// Depth-first in child order: a text box is yielded and not searched further, any
			// other element is walked recursively, and records that are neither are skipped.
			foreach (RplRec child in element.Children)
			{
				if (child is C1.Win.C1Ssrs.RplReader.Recs.RichTextBox)
					yield return (C1.Win.C1Ssrs.RplReader.Recs.RichTextBox)child;
				else if (child is ReportElementBase)
					foreach (var textBox in TextBoxes((ReportElementBase)child))
						yield return textBox;
			}
		}

		static string Text(C1.Win.C1Ssrs.RplReader.Recs.RichTextBox textBox)
		{
			// The text box's value property, or null when it carries none.
			return textBox.Properties.GetValue<string>(RichTextBoxProperties.c_Value, null);
		}

		List<string> PageTexts(ReportSession report, int page)
		{
			// Renders one page (the start page, count 1) as RPL; Single throws unless the stream
			// holds exactly one page.
			return Pages(report.GetContent(page, 1, ReportSession.ReportFormat.Rpl, null, null, null, None)).Single().Select(Text).ToList();
		}

		static C1.Win.ImportServices.ReportExecution4.ParameterValue Value(string name, string value)
		{
			// The full name picks the ReportExecution4 type that ApplyParameterValues and
			// RefreshParameters take.
			return new C1.Win.ImportServices.ReportExecution4.ParameterValue { Name = name, Value = value };
		}

		[Fact]
		public void Browse_ListsAFoldersChildrenAndTheKindOfAnItem()
		{
			using (var connection = new ServerConnection())
			{
				connection.SetConnectionOptions(server.Url, session.ConnectionOptions);
				// false lists only the folder's direct children, and the assert expects them in
				// the server's order.
				CatalogItem[] items = connection.ListChildren("/Sales", false, None);
				Assert.Equal(new[] { "/Sales/Orders", "/Sales/Order Detail" }, items.Select(i => i.Path));
				Assert.All(items, i => Assert.Equal(ItemTypeEnum.Report, i.Type));
				Assert.Equal(ItemTypeEnum.Folder, connection.GetItemType("/Archive", None));
			}
		}

		[Fact]
		public void OpenReport_NewParameterValuesChangeThePagesAndTheirText()
		{
			// The path is given without its leading slash; ReportPath shows it comes back as
			// /Sales/Orders.
			session.Open(new ReportAddress("Sales/Orders"), None);
			Assert.Equal("/Sales/Orders", session.ReportPath);
			Assert.Equal(new[] { "Customer", "Count" }, session.Parameters.Select(p => p.Name));
			Assert.Equal(210, session.DefaultPageLayout.PageWidth);
			// The default parameters give four orders (see the document map test), and the pages
			// hold three rows each, hence two pages.
			Assert.Equal(2, session.GetPageCount(ReportSession.ReportFormat.Rpl, null, None));

			session.ApplyParameterValues(new[] { Value("Customer", "Fabrikam"), Value("Count", "7") }, None);
			// Applied values become each parameter's first default value.
			Assert.Equal(new[] { "Fabrikam", "7" }, session.Parameters.Select(p => p.DefaultValues[0]));
			int count = session.GetPageCount(ReportSession.ReportFormat.Rpl, null, None);
			// Count 7 at three rows a page gives rows 1–3, 4–6 and 7, so three pages, and the last
			// one holds only Order 7.
			Assert.Equal(3, count);
			// Each page is rendered on its own; every page repeats the title and ends with its
			// page number box.
			List<List<string>> pages = Enumerable.Range(0, count).Select(k => PageTexts(session, k)).ToList();
			Assert.Equal(new[] { "Orders of Fabrikam", "Order 1 of Fabrikam", "Order 2 of Fabrikam", "Order 3 of Fabrikam", "Page 1 of 3" }, pages[0]);
			Assert.Equal(new[] { "Orders of Fabrikam", "Order 7 of Fabrikam", "Page 3 of 3" }, pages[2]);
		}

		[Fact]
		public void RefreshParameters_TakesTheServersStateOfTheGivenValues()
		{
			session.Open(new ReportAddress("/Sales/Orders"), None);
			// Nobody is not among the valid values, so the server marks the parameter as missing a
			// valid value and still lists the valid ones.
			session.RefreshParameters(new[] { Value("Customer", "Nobody") }, None);
			Assert.Equal(C1.Win.ImportServices.ReportExecution4.ParameterStateEnum.MissingValidValue, session.Parameters[0].State);
			Assert.Equal(new[] { "Contoso", "Fabrikam" }, session.Parameters[0].ValidValues.Select(v => v.Value));
		}

		[Fact]
		public void DocumentMap_ListsTheRowsAndLeadsToTheirPage()
		{
			session.Open(new ReportAddress("/Sales/Orders"), None);
			DocumentMapNode map = session.GetDocumentMap(None);
			Assert.Equal("Orders of Contoso", map.Label);
			Assert.Equal(new[] { "Order 1 of Contoso", "Order 2 of Contoso", "Order 3 of Contoso", "Order 4 of Contoso" }, map.Children.Select(n => n.Label));
			// Order 4 is the fourth row; at three rows a page it falls on the second page, which
			// is index 1 because page indexes start at 0.
			Assert.Equal(1, session.NavigateDocumentMap(map.Children[3].UniqueName, None).PageIndex);
		}

		[Fact]
		public void ToggleItem_HidesTheDetailRows()
		{
			session.Open(new ReportAddress("/Sales/Orders"), None);
			// The first text box of the first page is the title, which the server marks as the
			// toggle parent of the detail rows.
			var title = Pages(session.GetContent(0, 1, ReportSession.ReportFormat.Rpl, null, null, null, None))[0][0];
			Assert.Equal(ByteBool.True, title.Properties.GetValue(RichTextBoxProperties.c_IsToggleParent, ByteBool.False));

			// ToggleItem returns true for the title; hiding the rows leaves only the title and the
			// page number, so there is one page.
			Assert.True(session.ToggleItem(title.Properties.UniqueName, None));
			Assert.Equal(1, session.GetPageCount(ReportSession.ReportFormat.Rpl, null, None));
			Assert.Equal(new[] { "Orders of Contoso", "Page 1 of 1" }, PageTexts(session, 0));
			// The page number box is not a toggle item, so ToggleItem returns false.
			Assert.False(session.ToggleItem("PageNumber", None));
		}

		[Fact]
		public void Sort_Descending_PutsTheLastRowFirst()
		{
			session.Open(new ReportAddress("/Sales/Orders"), None);
			ReportPosition position = session.Sort("Title", SortDirectionEnum.Descending, true, None);
			Assert.Equal("Title", position.ReportItemID);
			Assert.Equal(0, position.PageIndex);
			// Sorted descending, the first page takes the last three of the four rows (4, 3 and
			// 2), and the footer still counts two pages.
			Assert.Equal(new[] { "Orders of Contoso", "Order 4 of Contoso", "Order 3 of Contoso", "Order 2 of Contoso", "Page 1 of 2" }, PageTexts(session, 0));
		}

		[Fact]
		public void NavigateBookmark_GivesTheItemAndItsPage()
		{
			session.Open(new ReportAddress("/Sales/Orders"), None);
			// Bookmark Order4 names the fourth row, whose item is Detail_4; like Order 4 in the
			// document map, it is on page index 1.
			ReportPosition position = session.NavigateBookmark("Order4", None);
			Assert.Equal("Detail_4", position.ReportItemID);
			Assert.Equal(1, position.PageIndex);
		}

		[Fact]
		public void Drillthrough_OpensTheTargetReportWithTheRowsValues()
		{
			session.Open(new ReportAddress("/Sales/Orders"), None);
			// Index 2 is the second row, Order 2 of Contoso, after the title and Order 1.
			var row = Pages(session.GetContent(0, 1, ReportSession.ReportFormat.Rpl, null, null, null, None))[0][2];
			var action = (ActionInfo)row.Properties.GetChild(RichTextBoxProperties.c_ActionInfo);
			// The drill-through id sits in the first item of the first content record of the
			// action info.
			string drillthroughId = ((ActionInfoContent)action.Children[0]).Items[0].GetValue<string>(RplAction.c_DrillthroughId);

			using (var target = new ReportSession())
			{
				target.SetConnectionOptions(server.Url, session.ConnectionOptions);
				// Opened from the source execution and the id, the target gets its own execution
				// and shows only the row it was opened from.
				target.Open(new DrillthroughReportAddress(session.ExecutionID, drillthroughId), None);
				Assert.Equal("/Sales/Order Detail", target.ReportPath);
				Assert.NotEqual(session.ExecutionID, target.ExecutionID);
				Assert.Equal(new[] { "Order 2 of Contoso", "Page 1 of 1" }, PageTexts(target, 0));

				// Customer, the hidden parameter with no prompt, stays out of the list after new values too.
				target.ApplyParameterValues(new[] { Value("Order", "3") }, None);
				Assert.Equal(new[] { "Order" }, target.Parameters.Select(p => p.Name));
			}
		}

		[Fact]
		public void Open_SessionAddress_ReattachesToTheExecution()
		{
			session.Open(new ReportAddress("/Sales/Orders"), None);
			session.ApplyParameterValues(new[] { Value("Count", "5") }, None);
			using (var again = new ReportSession())
			{
				again.SetConnectionOptions(server.Url, session.ConnectionOptions);
				// Opening by execution id reattaches to that execution rather than starting a new
				// one, so the Count of 5 applied through the first session holds here.
				again.Open(new SessionReportAddress(session.ExecutionID), None);
				Assert.Equal(session.ExecutionID, again.ExecutionID);
				Assert.Equal("/Sales/Orders", again.ReportPath);
				// With Count 5, page index 1 holds the title, Order 4 and Order 5, so index 2 is
				// Order 5.
				Assert.Equal("Order 5 of Contoso", PageTexts(again, 1)[2]);
			}
		}

		[Fact]
		public void RplReader_RefusesAnRplVersionItDoesNotKnow()
		{
			session.Open(new ReportAddress("/Sales/Orders"), None);
			// In the layout RplWriter writes, the length byte (10) and the ten UTF-16 bytes of
			// RPLIF fill indexes 0–10, the major version is at 11 and the minor version at 12.
			byte[] rpl = session.GetContent(0, 1, ReportSession.ReportFormat.Rpl, null, null, null, None);
			rpl[12] = 5; // minor version, after the length-prefixed "RPLIF" and the major version
			var error = Assert.Throws<C1.Win.C1Ssrs.RplReader.RplParsingException>(() => Pages(rpl));
			// The message gives the major and minor versions and then the build number written
			// after them, which is 0 here.
			Assert.Equal("Unsupported RPL version 10.5.0.", error.Message);
		}

		[Fact]
		public void DisposedSession_CancelsEveryCall()
		{
			session.Open(new ReportAddress("/Sales/Orders"), None);
			session.Dispose();
			// After Dispose the calls end in different ways: ToggleItem throws a cancellation,
			// while GetDocumentMap returns null.
			Assert.Throws<OperationCanceledException>(() => session.ToggleItem("Title", None));
			Assert.Null(session.GetDocumentMap(None));
		}

		[Fact]
		public void Open_WrongPath_RaisesTheServersFaultAndLeavesNoReport()
		{
			// The server's fault reaches the caller as a FaultException that carries the error
			// code; the failed open leaves the path and the execution id unset.
			var fault = Assert.Throws<FaultException>(() => session.Open(new ReportAddress("/Sales/Nothing"), None));
			Assert.Contains("rsItemNotFound", fault.Message);
			Assert.Null(session.ReportPath);
			Assert.Null(session.ExecutionID);
		}

		[Fact]
		public void GetContent_AfterARefusedRangeOrACancelledRender_TheSessionStillRenders()
		{
			session.Open(new ReportAddress("/Sales/Orders"), None);
			// A request for two pages at once is refused for RPL; the next one-page render must
			// still work.
			Assert.Throws<ArgumentException>(() => session.GetContent(0, 2, ReportSession.ReportFormat.Rpl, null, null, null, None));
			Assert.Equal("Page 1 of 2", PageTexts(session, 0).Last());
			// A token that is already cancelled makes GetContent throw, and the session must still
			// render afterwards.
			Assert.Throws<OperationCanceledException>(() => session.GetContent(0, 1, ReportSession.ReportFormat.Rpl, null, null, null, new CancellationToken(true)));
			Assert.Equal("Page 2 of 2", PageTexts(session, 1).Last());
		}

		[Fact]
		public void RefusedCredentials_RaiseSecurityExceptionWithThePath()
		{
			// This server accepts only this user and password.
			using (var guarded = new ReportServer("DOMAIN\\alice", "secret"))
			using (var connection = new ServerConnection())
			{
				guarded.Start(0);
				var options = new ConnectionOptions { AuthenticationType = AuthenticationType.Basic, Credential = new NetworkCredential("alice", "wrong", "DOMAIN") };
				connection.SetConnectionOptions(guarded.Url, options);
				var refused = Assert.Throws<C1.Win.C1Ssrs.SecurityException>(() => connection.ListChildren("/Sales", false, None));
				// The exception names the refused URL: the server URL followed by the item path
				// without its leading slash.
				Assert.Equal(guarded.Url + "Sales", refused.Path);

				options.Credential = new NetworkCredential("alice", "secret", "DOMAIN");
				// The changed credential is handed to SetConnectionOptions again before the retry.
				connection.SetConnectionOptions(guarded.Url, options);
				Assert.Equal(2, connection.ListChildren("/Sales", false, None).Length);
			}
		}
	}
}

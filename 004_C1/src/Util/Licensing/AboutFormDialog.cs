// Stand-in for the product's about box, shown when the control runs unlicensed: names the control and
// states the licence status and the evaluation days left, as LicenseInfo reports them.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace C1.Util.Licensing
{
	internal class AboutForm : Form
	{
		public AboutForm(Type type, LicenseInfo licInfo) : this(type, licInfo, false)
		{
		}

		public AboutForm(Type type, LicenseInfo licInfo, bool designTime)
		{
			Text = "About " + type.Name;
			FormBorderStyle = FormBorderStyle.FixedDialog;
			StartPosition = FormStartPosition.CenterScreen;
			MaximizeBox = MinimizeBox = false;
			ClientSize = new Size(360, 120);

			string status = licInfo == null || licInfo.IsValid ? type.Assembly.GetName().Version.ToString()
				: licInfo.IsExpired ? "The licence has expired."
				: "Evaluation version: " + Math.Max(0, licInfo.EvaluationDaysLeft) + " days left.";
			Label label = new Label { Text = type.FullName + Environment.NewLine + status, Dock = DockStyle.Fill, TextAlign = ContentAlignment.MiddleCenter };
			Button ok = new Button { Text = "OK", DialogResult = DialogResult.OK, Dock = DockStyle.Bottom };
			Controls.Add(label);
			Controls.Add(ok);
			AcceptButton = ok;
		}
	}
}

using System.ComponentModel;

using PrireRel.Controls;

namespace PrireRel.CybeTor.Journal.UI.SCOR
{
	/// <summary>
	/// The SCOR grid of one jaw: a column per tooth, right to left as the chart shows them (upper
	/// jaw chart indexes 31..16, lower jaw 15..0), a first row for the tooth ("1" permanent, "0"
	/// milk tooth) and a row per surface, numbered as ScoreLogicHelper.ToothSurface. guiWatcher1
	/// reports every edit of the grid through ContentChanged.
	/// </summary>
	public class GridToothControl : Grid
	{
		private static readonly string[] RowNames = { "Tand", "Okk", "Mes", "Fac", "Dis", "Ora" };

		private readonly IContainer components = new Container();
		internal GUIWatcher guiWatcher1;

		public GridToothControl(bool upperJaw)
		{
			int firstIndex = upperJaw ? 31 : 15;
			string[] toothNames = new string[16];
			for (int column = 0; column < toothNames.Length; column++)
				toothNames[column] = PrireRel.Journal.JournalHelper.CalcToothNameFromAnatomiId(PrireRel.Journal.JournalHelper.CalcAnatomiIdFromIndex(firstIndex - column, true));
			InitGrid(toothNames, RowNames);
			MaxInputLength = 1;

			guiWatcher1 = new GUIWatcher(components);
			guiWatcher1.SetNotifyOnChange(this, true);
		}

		protected override void Dispose(bool disposing)
		{
			if (disposing)
				components.Dispose();
			base.Dispose(disposing);
		}
	}
}

/*
 * Checks ContextWrapperBase.GenerateValidSize, which takes a requested size and a minimum size.
 * The tests expect a size no smaller than the minimum in either dimension, with larger dimensions
 * left unchanged. Each test builds a 610 by 623 form only to supply that minimum, then moves one
 * requested dimension below or above it.
 */
using System.Windows.Forms;

using NUnit.Framework;

using PrireRel.CybeTor.Framework.ContextWrappers;
using System.Reflection;
using log4net;

namespace PrireRel.CybeTor.UnitTest.Tests
{
	[TestFixture]
	public class GenerateValidSizeTest
	{
		private static readonly log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

		[Test]
		public void GenerateValidSizeHeightFix()
		{
			Form form = new Form();
			form.Width = 610;
			form.Height = 623;

			// Requested height 581 is below the form's 623, so the result height must be raised to
			// at least 623. Width 610 equals the form's width and is not under test here.
			System.Drawing.Size size = ContextWrapperBase.GenerateValidSize(new System.Drawing.Size(610, 581), form.Size);

			// Verify that we got no size less than form size
			Assert.IsFalse(size.Height < form.Size.Height, "GenerateValidSize function failed to ensure minimum height");
		}

		[Test]
		public void GenerateValidSizeWidthFix()
		{
			Form form = new Form();
			form.Width = 610;
			form.Height = 623;

			// Requested width 600 is ten below the form's 610, so the result width must come back
			// as at least 610.
			System.Drawing.Size size = ContextWrapperBase.GenerateValidSize(new System.Drawing.Size(form.Width - 10, form.Height), form.Size);

			// Verify that we got no size less than form size
			Assert.IsFalse(size.Width < form.Size.Width, "GenerateValidSize function failed to ensure minimum Width");
		}

		[Test]
		public void GenerateValidSizeHeightUntouched()
		{
			Form form = new Form();
			form.Width = 610;
			form.Height = 623;

			// Height 633 exceeds the minimum of 623, so it must come back exactly 633.
			System.Drawing.Size size = ContextWrapperBase.GenerateValidSize(new System.Drawing.Size(form.Width, form.Height + 10), form.Size);

			// Verify that we got the size we were expecting
			Assert.AreEqual(form.Size.Height + 10, size.Height, "GenerateValidSize function messed with the height when it shouldn't");
		}

		[Test]
		public void GenerateValidSizeWidthUntouched()
		{
			Form form = new Form();
			form.Width = 610;
			form.Height = 623;

			// Width 620 is over the 610 minimum and must be returned as 620.
			System.Drawing.Size size = ContextWrapperBase.GenerateValidSize(new System.Drawing.Size(form.Width + 10, form.Height), form.Size);

			// Verify that we got the size we were expecting
			Assert.AreEqual(form.Size.Width + 10, size.Width, "GenerateValidSize function messed with the Width when it shouldn't");
		}

	}
}

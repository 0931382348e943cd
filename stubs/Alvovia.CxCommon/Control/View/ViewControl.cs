// Stand-in for the maker's viewer library Alvovia.CxCommon: the view of a document. It draws the
// current page (or the two pages of a spread) on grey, at a scale in percent (100% is the paper's
// real size at 96 dpi) and turned by the view angle, with scroll bars. The print settings are
// kept as plain values; PrintOut prints the pages through DrawPage, the one page-drawing method.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Printing;
using System.IO;
using System.Windows.Forms;
using Alvovia.CxCommon.CoReportsFile;
using Alvovia.CxCommon.Draw;
using Alvovia.CxCommon.Fed;

namespace Alvovia.CxCommon.Control.View
{
	public class ViewControl : ScrollableControl
	{
		/// <summary>Twips per screen pixel at 100%: 1440 twips an inch, 96 pixels an inch.</summary>
		private const float TwipsPerPixel = 15f;
		private const int PaperMargin = 10;
		private const int PageGap = 10;
		private const int TwipsTolerance = 60;

		private static readonly string[] paperNames = { "A3", "A4", "A5", "B4", "B5", "Letter", "Legal" };
		/// <summary>Short and long side of each paper in twips (B sizes are JIS).</summary>
		private static readonly int[,] paperSizes = {
			{ 16838, 23811 }, { 11906, 16838 }, { 8391, 11906 }, { 14570, 20636 }, { 10318, 14570 },
			{ 12240, 15840 }, { 12240, 20160 } };

		private DocumentIO documentIO;
		private int viewIndex;
		private int scale = 100;
		private EmAngle angle = EmAngle.AngleNone;
		private EmPageDisplay pageDisplay = EmPageDisplay.OnePage;

		public ViewControl(EmPrintMode printMode)
		{
			PrintMode = printMode;
			ViewScaleMode = EmScaleMode.Custom;
			PrintScale = 100;
			OrgPrintScale = 100;
			DrawLevel = EmDrawLevel.WIDTH;
			Printer = new PrintDocument();
			SetStyle(ControlStyles.UserPaint | ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer
				| ControlStyles.ResizeRedraw | ControlStyles.Selectable, true);
			BackColor = SystemColors.AppWorkspace;
			AutoScroll = true;
		}

		#region Document and pages
		public DocumentIO DocumentIO { get { return documentIO; } }

		/// <summary>Opens a .rsx or .rsi file; throws when it cannot be read. The documents carry no password.</summary>
		public void OpenDocument(string path, string password)
		{
			documentIO = DocumentIO.Load(path);
			FromPage = 1;
			ToPage = documentIO.AllPages;
			SetViewIndex(0);
		}

		/// <summary>The page shown (zero-based); in a spread, either of its two pages.</summary>
		public int ViewIndex
		{
			get { return viewIndex; }
			set { SetViewIndex(value); }
		}

		public void SetViewIndex(int index)
		{
			if (documentIO == null) return;
			viewIndex = Math.Max(0, Math.Min(index, documentIO.AllPages - 1));
			AutoScrollPosition = Point.Empty;
			UpdateView();
		}

		/// <summary>Shows the page of the one-based number; other numbers are ignored.</summary>
		public void SelectPage(int pageNo)
		{
			if (documentIO != null && pageNo >= 1 && pageNo <= documentIO.AllPages) SetViewIndex(pageNo - 1);
		}

		private int Step { get { return pageDisplay == EmPageDisplay.TwoPage ? 2 : 1; } }

		/// <summary>The first page shown: a spread starts at an even index.</summary>
		private int FirstShown { get { return viewIndex - viewIndex % Step; } }

		public bool CheckPrev() { return documentIO != null && FirstShown > 0; }

		public bool CheckNext() { return documentIO != null && FirstShown + Step < documentIO.AllPages; }

		public void First() { SetViewIndex(0); }

		public void Prev() { if (CheckPrev()) SetViewIndex(FirstShown - Step); }

		public void Next() { if (CheckNext()) SetViewIndex(FirstShown + Step); }

		public void Last() { if (documentIO != null) SetViewIndex(documentIO.AllPages - 1); }

		private List<int> ShownPages()
		{
			List<int> pages = new List<int>();
			pages.Add(FirstShown);
			if (Step == 2 && FirstShown + 1 < documentIO.AllPages) pages.Add(FirstShown + 1);
			return pages;
		}

		private CxFedObject PageObject(int page)
		{
			return (CxFedObject)documentIO[documentIO.GetPageInfo(page).endIndex];
		}

		/// <summary>The page's paper in twips as shown, its sides swapped when turned by 90 or 270 degrees.</summary>
		private SizeF TurnedPaper(int page)
		{
			CxPageSetting paper = PageObject(page).PageList[0];
			bool turned = angle == EmAngle.Angle90 || angle == EmAngle.Angle270;
			return turned ? new SizeF(paper.PaperLength, paper.PaperWidth) : new SizeF(paper.PaperWidth, paper.PaperLength);
		}

		/// <summary>The paper name of the current page, or its size in mm when it is no standard paper.</summary>
		public string GetPaperName()
		{
			CxPageSetting paper = PageObject(viewIndex).PageList[0];
			int shortSide = Math.Min(paper.PaperWidth, paper.PaperLength);
			int longSide = Math.Max(paper.PaperWidth, paper.PaperLength);
			for (int i = 0; i < paperNames.Length; i++)
			{
				if (Math.Abs(shortSide - paperSizes[i, 0]) <= TwipsTolerance && Math.Abs(longSide - paperSizes[i, 1]) <= TwipsTolerance)
					return paperNames[i];
			}
			return Math.Round(paper.PaperWidth * 25.4 / 1440) + "x" + Math.Round(paper.PaperLength * 25.4 / 1440) + "mm";
		}
		#endregion

		#region Scale, angle, page display
		public EmScaleMode ViewScaleMode { get; set; }

		public int GetScale() { return scale; }

		public void SetScale(int value)
		{
			scale = Math.Max(1, value);
			UpdateView();
		}

		/// <summary>The scale at which the shown pages fit the view in both directions.</summary>
		public int GetWholeScale() { return Math.Min(FitScale(true), FitScale(false)); }

		public int GetHeightScale() { return FitScale(false); }

		/// <summary>The scale at which the shown pages fit the width beside a vertical scroll bar.</summary>
		public int GetWidthScale() { return FitScale(true); }

		private int FitScale(bool width)
		{
			if (documentIO == null) return scale;
			List<int> pages = ShownPages();
			float pagesWidth = 0, pagesHeight = 0;
			foreach (int page in pages)
			{
				SizeF paper = TurnedPaper(page);
				pagesWidth += paper.Width / TwipsPerPixel;
				pagesHeight = Math.Max(pagesHeight, paper.Height / TwipsPerPixel);
			}
			float fit = width
				? (Width - 2 * PaperMargin - PageGap * (pages.Count - 1) - SystemInformation.VerticalScrollBarWidth) / pagesWidth
				: (Height - 2 * PaperMargin) / pagesHeight;
			return Math.Max(1, (int)(fit * 100));
		}

		public EmAngle Angle
		{
			get { return angle; }
			set { angle = value; UpdateView(); }
		}

		public void SetAngle(EmAngle value) { Angle = value; }

		public EmPageDisplay PageDisplay
		{
			get { return pageDisplay; }
			set { pageDisplay = value; UpdateView(); }
		}
		#endregion

		#region Print settings
		public PrintDocument Printer { get; set; }
		public int FromPage { get; set; }
		public int ToPage { get; set; }
		public EmPrintMode PrintMode { get; set; }
		public int PrintScale { get; set; }
		public int OrgPrintScale { get; set; }
		public bool PrintFrame { get; set; }
		public bool PrintHeadOffSet { get; set; }
		public bool PreviewAtDesignLayer { get; set; }
		public EmDrawLevel DrawLevel { get; set; }

		public void PrintOut() { PrintOut(false); }

		/// <summary>Prints the pages marked to print, FromPage to ToPage (all pages when allPages), each as on
		/// screen: PrintFit fits the printable area, the other modes print at PrintScale. PrintFrame takes the
		/// document's paper, PrintHeadOffSet moves the drawing back by the printer's hard margins.</summary>
		public void PrintOut(bool allPages)
		{
			List<int> pages = new List<int>();
			for (int i = allPages ? 0 : FromPage - 1; i < (allPages ? documentIO.AllPages : ToPage); i++)
			{
				if (documentIO.GetPageInfo(i).printOut) pages.Add(i);
			}
			if (pages.Count == 0) return;
			int next = 0;
			QueryPageSettingsEventHandler queryPage = delegate(object sender, QueryPageSettingsEventArgs e)
			{
				if (PrintFrame) SetPaper(e.PageSettings, pages[next]);
			};
			PrintPageEventHandler printPage = delegate(object sender, PrintPageEventArgs e)
			{
				CxPageSetting paper = PageObject(pages[next]).PageList[0];
				// Mono's printer graphics place text right only in points: 20 twips each. Margins and paper
				// sizes count in 1/100 inch: 14.4 twips each.
				e.Graphics.PageUnit = GraphicsUnit.Point;
				float hardX = e.PageSettings.HardMarginX, hardY = e.PageSettings.HardMarginY, scale = PrintScale / 100f;
				if (PrintMode == EmPrintMode.PrintFit)
				{
					PaperSize size = e.PageSettings.PaperSize;
					bool turned = e.PageSettings.Landscape;
					scale = Math.Min(((turned ? size.Height : size.Width) - 2 * hardX) * 14.4f / paper.PaperWidth,
						((turned ? size.Width : size.Height) - 2 * hardY) * 14.4f / paper.PaperLength);
				}
				if (PrintHeadOffSet) e.Graphics.TranslateTransform(-hardX * 0.72f, -hardY * 0.72f);
				DrawPage(e.Graphics, PageObject(pages[next]), scale / 20);
				e.HasMorePages = ++next < pages.Count;
			};
			// Mono sizes the whole job by the default page settings: they take the first page's paper.
			PageSettings defaults = Printer.DefaultPageSettings;
			if (PrintFrame)
			{
				Printer.DefaultPageSettings = (PageSettings)defaults.Clone();
				SetPaper(Printer.DefaultPageSettings, pages[0]);
			}
			Printer.QueryPageSettings += queryPage;
			Printer.PrintPage += printPage;
			try
			{
				Printer.Print();
			}
			finally
			{
				Printer.QueryPageSettings -= queryPage;
				Printer.PrintPage -= printPage;
				Printer.DefaultPageSettings = defaults;
			}
		}

		/// <summary>Sets the page's paper (1/100 inch, the portrait sheet's sides) and orientation.</summary>
		private void SetPaper(PageSettings settings, int page)
		{
			CxPageSetting paper = PageObject(page).PageList[0];
			bool landscape = paper.Orientation == EmOrientation.Landscape;
			int width = (int)Math.Round((landscape ? paper.PaperLength : paper.PaperWidth) / 14.4);
			int length = (int)Math.Round((landscape ? paper.PaperWidth : paper.PaperLength) / 14.4);
			settings.PaperSize = new PaperSize("Custom", width, length);
			settings.Landscape = landscape;
		}
		#endregion

		#region Drawing
		private void UpdateView()
		{
			if (documentIO != null) AutoScrollMinSize = ContentSize();
			Invalidate();
		}

		private Size ContentSize()
		{
			List<int> pages = ShownPages();
			int width = 2 * PaperMargin + PageGap * (pages.Count - 1), height = 0;
			foreach (int page in pages)
			{
				Size size = Size.Round(ScaledSize(TurnedPaper(page)));
				width += size.Width;
				height = Math.Max(height, size.Height);
			}
			return new Size(width, height + 2 * PaperMargin);
		}

		private SizeF ScaledSize(SizeF twips)
		{
			return new SizeF(twips.Width * scale / 100f / TwipsPerPixel, twips.Height * scale / 100f / TwipsPerPixel);
		}

		protected override void OnPaint(PaintEventArgs e)
		{
			base.OnPaint(e);
			if (documentIO == null) return;
			Graphics g = e.Graphics;
			Size content = ContentSize();
			// Pages smaller than the view are centred in it.
			int x = AutoScrollPosition.X + Math.Max(0, (ClientSize.Width - content.Width) / 2) + PaperMargin;
			int y = AutoScrollPosition.Y + Math.Max(0, (ClientSize.Height - content.Height) / 2) + PaperMargin;
			foreach (int page in ShownPages())
			{
				CxPageSetting paper = PageObject(page).PageList[0];
				SizeF size = ScaledSize(new SizeF(paper.PaperWidth, paper.PaperLength));
				Rectangle bounds = new Rectangle(new Point(x, y), Size.Round(ScaledSize(TurnedPaper(page))));
				g.FillRectangle(Brushes.DimGray, bounds.X + 3, bounds.Y + 3, bounds.Width, bounds.Height);
				g.FillRectangle(Brushes.White, bounds);
				GraphicsState state = g.Save();
				g.SetClip(bounds);
				switch (angle)
				{
					case EmAngle.Angle90: g.TranslateTransform(x + size.Height, y); break;
					case EmAngle.Angle180: g.TranslateTransform(x + size.Width, y + size.Height); break;
					case EmAngle.Angle270: g.TranslateTransform(x, y + size.Width); break;
					default: g.TranslateTransform(x, y); break;
				}
				g.RotateTransform((int)angle);
				DrawPage(g, PageObject(page), scale / 100f / TwipsPerPixel);
				g.Restore(state);
				g.DrawRectangle(Pens.Black, bounds);
				x += bounds.Width + PageGap;
			}
		}

		/// <summary>Draws a page's items (in twips) at the scale given in graphics units per twip.</summary>
		internal static void DrawPage(Graphics g, CxFedObject page, float unitsPerTwip)
		{
			GraphicsState state = g.Save();
			g.ScaleTransform(unitsPerTwip, unitsPerTwip);
			g.SmoothingMode = SmoothingMode.AntiAlias;
			foreach (CxItem item in page.Items)
			{
				Rectangle bounds = new Rectangle(item.X, item.Y, item.Width, item.Height);
				CxTextItem text = item as CxTextItem;
				CxImageItem image = item as CxImageItem;
				CxLineItem line = item as CxLineItem;
				if (text != null)
				{
					// A point is 20 twips.
					using (Font font = new Font(text.FontName, text.FontSize * 20, text.Style, GraphicsUnit.World))
					using (Brush brush = new SolidBrush(Color.FromArgb(text.Color)))
					using (StringFormat format = new StringFormat())
					{
						format.Alignment = text.Alignment;
						format.LineAlignment = text.LineAlignment;
						g.DrawString(text.Text, font, brush, bounds, format);
					}
				}
				else if (image != null && image.ImageData != null)
				{
					using (MemoryStream stream = new MemoryStream(image.ImageData))
					using (Image picture = Image.FromStream(stream))
					{
						g.DrawImage(picture, bounds);
					}
				}
				else if (line != null)
				{
					using (Pen pen = new Pen(Color.FromArgb(line.Color), line.LineWidth))
					{
						if (line.Frame) g.DrawRectangle(pen, bounds);
						else g.DrawLine(pen, item.X, item.Y, item.X + item.Width, item.Y + item.Height);
					}
				}
			}
			g.Restore(state);
		}

		protected override void OnScroll(ScrollEventArgs se)
		{
			base.OnScroll(se);
			Invalidate();
		}

		protected override void OnMouseDown(MouseEventArgs e)
		{
			Focus();
			base.OnMouseDown(e);
		}

		/// <summary>The page keys the viewer's menus name: Left, Right, Ctrl+Shift+PgUp, Ctrl+Shift+PgDn.</summary>
		protected override bool ProcessDialogKey(Keys keyData)
		{
			switch (keyData)
			{
				case Keys.Left: Prev(); break;
				case Keys.Right: Next(); break;
				case Keys.Control | Keys.Shift | Keys.PageUp: First(); break;
				case Keys.Control | Keys.Shift | Keys.PageDown: Last(); break;
			}
			return base.ProcessDialogKey(keyData);
		}
		#endregion
	}
}

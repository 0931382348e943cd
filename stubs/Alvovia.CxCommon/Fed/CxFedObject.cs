// Stand-in for the maker's viewer library Alvovia.CxCommon: the document model.
// One CxFedObject holds one page: its paper (PageList[0]) and its items. Lengths are twips.
using System.Collections.Generic;
using System.Drawing;
using System.Xml.Serialization;

namespace Alvovia.CxCommon.Fed
{
	public enum EmOrientation { Portrait, Landscape }

	/// <summary>The paper of a page, in twips.</summary>
	public class CxPageSetting
	{
		public int PaperWidth;
		public int PaperLength;
		public EmOrientation Orientation;
	}

	/// <summary>An item placed on a page, its bounds in twips.</summary>
	[XmlInclude(typeof(CxTextItem)), XmlInclude(typeof(CxImageItem)), XmlInclude(typeof(CxLineItem))]
	public abstract class CxItem
	{
		public int X;
		public int Y;
		public int Width;
		public int Height;
	}

	public class CxTextItem : CxItem
	{
		public string Text = "";
		public string FontName = "MS Gothic";
		/// <summary>Font size in points.</summary>
		public float FontSize = 10;
		public FontStyle Style;
		public int Color = System.Drawing.Color.Black.ToArgb();
		public StringAlignment Alignment = StringAlignment.Near;
		public StringAlignment LineAlignment = StringAlignment.Near;
	}

	public class CxImageItem : CxItem
	{
		/// <summary>The image file's bytes (PNG, JPEG, BMP).</summary>
		public byte[] ImageData;
	}

	/// <summary>A frame (rectangle) or, when Frame is false, a line from (X, Y) to (X + Width, Y + Height).</summary>
	public class CxLineItem : CxItem
	{
		public bool Frame = true;
		public int Color = System.Drawing.Color.Black.ToArgb();
		/// <summary>Pen width in twips.</summary>
		public int LineWidth = 15;
	}

	public class CxFedObject
	{
		public List<CxPageSetting> PageList = new List<CxPageSetting>();
		public List<CxItem> Items = new List<CxItem>();
	}

	/// <summary>What the viewer knows of a page: the index of its object and whether it prints.</summary>
	public class PageInfo
	{
		public int endIndex;
		public bool printOut = true;
	}
}

// Stand-in for the maker's report engine Alvovia.CnDraw: the objects of a form and how each prints.
// Positions and sizes are 0.01 mm; font heights are 0.01 mm too. Printing turns them into twips.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using Alvovia.CxCommon.Fed;
using QRCoder;

namespace Alvovia.CnDraw.Object
{
	public abstract class CnObject
	{
		internal string Name;
		internal int Height;
		public int StartX { get; set; }
		public int StartY { get; set; }
		public int Width { get; set; }
		public bool Visible { get; set; } = true;
		/// <summary>False puts a white background behind the object.</summary>
		public bool Transparent { get; set; }

		internal virtual void Clear() { }
		internal abstract void Print(List<CxItem> items);

		internal static int Twips(int hundredthsOfMm)
		{
			return (int)Math.Round(hundredthsOfMm * 1440.0 / 2540);
		}

		internal T Place<T>(T item, int width, int height) where T : CxItem
		{
			item.X = Twips(StartX);
			item.Y = Twips(StartY);
			item.Width = Twips(width);
			item.Height = Twips(height);
			return item;
		}

		internal static byte[] Png(Bitmap bitmap)
		{
			using (var stream = new MemoryStream())
			{
				bitmap.Save(stream, ImageFormat.Png);
				return stream.ToArray();
			}
		}
	}

	/// <summary>An object with an outline drawn in its LineStyle.</summary>
	public class CnGraphic : CnObject
	{
		public Constants.ConLineStyle LineStyle { get; set; }

		internal override void Print(List<CxItem> items)
		{
			if (LineStyle == Constants.ConLineStyle.ConLineStyleSolid) items.Add(Place(new CxLineItem(), Width, Height));
		}
	}

	/// <summary>An image stretched over the object, under its outline.</summary>
	public class CnImage : CnGraphic
	{
		internal byte[] ImageData;

		internal override void Print(List<CxItem> items)
		{
			if (ImageData != null)
			{
				byte[] data = ImageData;
				if (!Transparent)
				{
					using (var image = Image.FromStream(new MemoryStream(ImageData)))
					using (var back = new Bitmap(image.Width, image.Height))
					using (Graphics g = Graphics.FromImage(back))
					{
						g.Clear(Color.White);
						g.DrawImage(image, 0, 0, image.Width, image.Height);
						data = Png(back);
					}
				}
				items.Add(Place(new CxImageItem { ImageData = data }, Width, Height));
			}
			base.Print(items);
		}
	}

	/// <summary>An image whose file is given when the form is filled.</summary>
	public class CnImageField : CnImage
	{
		public void LoadDataFile(string path)
		{
			ImageData = File.ReadAllBytes(path);
		}

		internal override void Clear()
		{
			ImageData = null;
		}
	}

	/// <summary>A QR code of Data, as large as fits in the object, in ForeColor.</summary>
	public class CnQRField : CnObject
	{
		private const int ModulePixels = 8;
		public byte[] Data { get; set; }
		public Color ForeColor { get; set; } = Color.Black;

		internal override void Clear()
		{
			Data = null;
		}

		internal override void Print(List<CxItem> items)
		{
			if (Data == null) return;
			List<BitArray> matrix = new QRCodeGenerator().CreateQrCode(Data, QRCodeGenerator.ECCLevel.M).ModuleMatrix;
			using (var bitmap = new Bitmap(matrix.Count * ModulePixels, matrix.Count * ModulePixels))
			using (Graphics g = Graphics.FromImage(bitmap))
			using (var bar = new SolidBrush(ForeColor))
			{
				g.Clear(Transparent ? Color.Transparent : Color.White);
				for (int row = 0; row < matrix.Count; row++)
				{
					for (int col = 0; col < matrix.Count; col++)
					{
						if (matrix[row][col]) g.FillRectangle(bar, col * ModulePixels, row * ModulePixels, ModulePixels, ModulePixels);
					}
				}
				int size = Math.Min(Width, Height);
				items.Add(Place(new CxImageItem { ImageData = Png(bitmap) }, size, size));
			}
		}
	}

	/// <summary>A line of text. The full-width (Zen) font is used when the text has a character past
	/// U+00FF, else the half-width (Han) font. Alignment and VerticalAlignment: 0 near, 1 centre, 2 far.</summary>
	public class CnText : CnObject
	{
		public string Text { get; set; } = "";
		public string ZenFontName { get; set; } = "MS Gothic";
		public float ZenFontHeight { get; set; } = 353;
		public string HanFontName { get; set; } = "MS Gothic";
		public float HanFontHeight { get; set; } = 353;
		public bool Bold { get; set; }
		public bool Italic { get; set; }
		/// <summary>Non-zero underlines the text.</summary>
		public int UnderLine { get; set; }
		/// <summary>Non-zero strikes the text out.</summary>
		public int DeleteLine { get; set; }
		public Color TextColor { get; set; } = Color.Black;
		public int Alignment { get; set; }
		public int VerticalAlignment { get; set; }

		internal override void Print(List<CxItem> items)
		{
			if (Text.Length == 0) return;
			bool zen = Text.Any(c => c > '\u00ff');
			var style = (Bold ? FontStyle.Bold : 0) | (Italic ? FontStyle.Italic : 0)
				| (UnderLine != 0 ? FontStyle.Underline : 0) | (DeleteLine != 0 ? FontStyle.Strikeout : 0);
			items.Add(Place(new CxTextItem
			{
				Text = Text,
				FontName = zen ? ZenFontName : HanFontName,
				FontSize = (zen ? ZenFontHeight : HanFontHeight) * 72 / 2540,
				Style = style,
				Color = TextColor.ToArgb(),
				Alignment = (StringAlignment)Alignment,
				LineAlignment = (StringAlignment)VerticalAlignment,
			}, Width, Height));
		}
	}
}

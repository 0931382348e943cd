// Stand-in for the barcode library DotNetBarcode: draws a QR code. The matrix comes from QRCoder.
// The class sits in the global namespace, so both "New DotNetBarcode" and "Imports DotNetBarcode"
// (which imports the class's nested Types) resolve to it.
using System.Collections;
using System.Drawing;
using QRCoder;

public class DotNetBarcode
{
	public enum Types { QR, QRCode = QR }

	public Types Type = Types.QR;
	public bool PrintCheckDigitChar;
	public Color BackGroundColor = Color.White;
	public Color BarColor = Color.Black;

	/// <summary>Draws the QR code of the text, as large as fits, at the top left of the rectangle.</summary>
	public void WriteBar(string text, float x, float y, float width, float height, Graphics g)
	{
		var matrix = new QRCodeGenerator().CreateQrCode(text, QRCodeGenerator.ECCLevel.M).ModuleMatrix;
		int n = matrix.Count;
		float size = System.Math.Min(width, height);
		using (var back = new SolidBrush(BackGroundColor))
		using (var bar = new SolidBrush(BarColor))
		{
			g.FillRectangle(back, x, y, size, size);
			for (int row = 0; row < n; row++)
			{
				BitArray bits = matrix[row];
				for (int col = 0; col < n; col++)
				{
					if (!bits[col]) continue;
					// Module edges are rounded to whole pixels so that neighbours meet without seams.
					float left = (float)System.Math.Round(x + col * size / n), top = (float)System.Math.Round(y + row * size / n);
					g.FillRectangle(bar, left, top, (float)System.Math.Round(x + (col + 1) * size / n) - left, (float)System.Math.Round(y + (row + 1) * size / n) - top);
				}
			}
		}
	}
}

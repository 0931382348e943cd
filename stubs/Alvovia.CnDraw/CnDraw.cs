// Stand-in for the maker's report engine Alvovia.CnDraw: the engine, its forms, layers and file jobs.
// A form file (.rse) is XML: <Form paperWidth paperLength orientation> holding <Layer name> elements,
// each holding named objects <ImageField>, <QRField> or <Text> with x, y, width, height.
// Lengths in the form and on the objects are 0.01 mm; the pages written are in twips.
using System;
using System.Collections.Generic;
using System.IO;
using System.Xml.Linq;
using Alvovia.CnDraw.Object;
using Alvovia.CxCommon.CoReportsFile;
using Alvovia.CxCommon.Fed;

namespace Alvovia.CnDraw
{
	public static class Constants
	{
		public enum ConLineStyle { ConLineStyleNone, ConLineStyleSolid }
		public enum ConFileType { Rsi }
	}

	public class CnDraw : IDisposable
	{
		/// <summary>The folder OpenForm reads form files from.</summary>
		public string FormPath { get; set; }
		/// <summary>The folder EndJob writes documents to.</summary>
		public string DocumentPath { get; set; }
		public List<CnFileOutJob> ActiveJobs { get; } = new List<CnFileOutJob>();

		public void Initialize()
		{
			FormPath = DocumentPath = Environment.CurrentDirectory;
			ActiveJobs.Clear();
		}

		public CnForm OpenForm(string name)
		{
			XElement root;
			using (Stream file = File.OpenRead(Path.Combine(FormPath, name))) root = XDocument.Load(file).Root;
			var form = new CnForm(this);
			form.Paper.PaperWidth = (int)root.Attribute("paperWidth");
			form.Paper.PaperLength = (int)root.Attribute("paperLength");
			form.Paper.Orientation = (EmOrientation)Enum.Parse(typeof(EmOrientation), (string)root.Attribute("orientation"));
			foreach (XElement layerXml in root.Elements("Layer"))
			{
				var layer = new CnLayer((string)layerXml.Attribute("name"));
				foreach (XElement e in layerXml.Elements())
				{
					CnObject o;
					switch (e.Name.LocalName)
					{
						case "ImageField": o = new CnImageField(); break;
						case "QRField": o = new CnQRField(); break;
						case "Text": o = new CnText(); break;
						default: throw new InvalidDataException("Unknown object type in " + name + ": " + e.Name);
					}
					o.Name = (string)e.Attribute("name");
					o.StartX = (int)e.Attribute("x");
					o.StartY = (int)e.Attribute("y");
					o.Width = (int)e.Attribute("width");
					o.Height = (int)e.Attribute("height");
					layer.Objects.Add(o);
				}
				form.Layers.Add(layer);
			}
			return form;
		}

		public void StartJob(CnFileOutJob job)
		{
			ActiveJobs.Add(job);
		}

		/// <summary>Writes each active job's document to DocumentPath and ends the jobs.</summary>
		public void EndJob()
		{
			foreach (CnFileOutJob job in ActiveJobs)
			{
				job.Document.Pages.Save(Path.Combine(DocumentPath, job.FileName), job.Document.Compress);
			}
			ActiveJobs.Clear();
		}

		public void Dispose()
		{
			ActiveJobs.Clear();
		}
	}

	public class CnForm
	{
		private readonly CnDraw owner;
		internal readonly CxPageSetting Paper = new CxPageSetting();
		internal readonly List<CnLayer> Layers = new List<CnLayer>();

		internal CnForm(CnDraw owner) { this.owner = owner; }

		public CnLayer CnLayers(string name)
		{
			CnLayer layer = Layers.Find(l => l.Name == name);
			if (layer == null) throw new KeyNotFoundException("No layer " + name);
			return layer;
		}

		public CnObject CnObjects(string name)
		{
			foreach (CnLayer layer in Layers)
			{
				CnObject o = layer.Objects.Find(x => x.Name == name);
				if (o != null) return o;
			}
			throw new KeyNotFoundException("No object " + name);
		}

		/// <summary>Adds a page of the visible objects to each active job.</summary>
		public void PrintOut()
		{
			foreach (CnFileOutJob job in owner.ActiveJobs)
			{
				var page = new CxFedObject();
				CxPageSetting paper = job.CnPrinter.Paper;
				page.PageList.Add(new CxPageSetting { PaperWidth = CnObject.Twips(paper.PaperWidth), PaperLength = CnObject.Twips(paper.PaperLength), Orientation = paper.Orientation });
				foreach (CnLayer layer in Layers)
				{
					if (!layer.VisibleAtPrint) continue;
					foreach (CnObject o in layer.Objects)
					{
						if (o.Visible) o.Print(page.Items);
					}
				}
				job.Document.Pages.Objects.Add(page);
			}
		}

		public void Close()
		{
			Layers.Clear();
		}
	}

	public class CnLayer
	{
		internal readonly string Name;
		internal readonly List<CnObject> Objects = new List<CnObject>();
		public bool VisibleAtPrint { get; set; } = true;

		internal CnLayer(string name) { Name = name; }

		/// <summary>Empties the data of the layer's fields (images and QR codes).</summary>
		public void ClearAllFields()
		{
			foreach (CnObject o in Objects) o.Clear();
		}
	}

	/// <summary>The paper a job prints on, in 0.01 mm; A4 portrait until SetFormSize.</summary>
	public class CnPrinter
	{
		internal readonly CxPageSetting Paper = new CxPageSetting { PaperWidth = 21000, PaperLength = 29700 };

		public void SetFormSize(CnForm form)
		{
			Paper.PaperWidth = form.Paper.PaperWidth;
			Paper.PaperLength = form.Paper.PaperLength;
			Paper.Orientation = form.Paper.Orientation;
		}
	}

	/// <summary>A job that writes its pages to a file named after the job, in the engine's DocumentPath.</summary>
	public class CnFileOutJob
	{
		internal readonly string FileName;
		public CnPrinter CnPrinter { get; } = new CnPrinter();
		public Document.CnBinaryDocument Document { get; } = new Document.CnBinaryDocument();

		public CnFileOutJob(Constants.ConFileType type, string name)
		{
			FileName = Path.ChangeExtension(name, ".rsi");
			Document.Pages.DocumentName = Path.GetFileNameWithoutExtension(name);
		}
	}
}

namespace Alvovia.CnDraw.Document
{
	/// <summary>The binary document (.rsi) a job writes; gzip-compressed when Compress is set.</summary>
	public class CnBinaryDocument
	{
		internal readonly DocumentIO Pages = new DocumentIO();
		public bool Compress { get; set; }
	}
}

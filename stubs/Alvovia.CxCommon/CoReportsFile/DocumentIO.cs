// Stand-in for the maker's viewer library Alvovia.CxCommon: a document and its files.
// .rsx is the model as XML; .rsi is the same XML stored as bytes, gzip-compressed when asked.
using System.Collections.Generic;
using System.IO;
using System.IO.Compression;
using System.Xml.Serialization;
using Alvovia.CxCommon.Fed;

namespace Alvovia.CxCommon.CoReportsFile
{
	[XmlRoot("Document")]
	public class DocumentIO
	{
		public string DocumentName = "";
		public bool AllowPrint = true;
		public List<CxFedObject> Objects = new List<CxFedObject>();
		private List<PageInfo> pageInfos;

		[XmlIgnore]
		public int AllPages { get { return Objects.Count; } }

		/// <summary>The object at the index (a CxFedObject).</summary>
		public object this[int index] { get { return Objects[index]; } }

		public PageInfo GetPageInfo(int page)
		{
			if (pageInfos == null) pageInfos = new List<PageInfo>();
			while (pageInfos.Count < Objects.Count)
			{
				PageInfo info = new PageInfo();
				info.endIndex = pageInfos.Count;
				pageInfos.Add(info);
			}
			return pageInfos[page];
		}

		private static readonly XmlSerializer serializer = new XmlSerializer(typeof(DocumentIO));

		/// <summary>Reads a .rsx or .rsi file; throws when it is not such a document.</summary>
		public static DocumentIO Load(string path)
		{
			byte[] data = File.ReadAllBytes(path);
			Stream stream = new MemoryStream(data);
			if (data.Length > 1 && data[0] == 0x1f && data[1] == 0x8b)
			{
				stream = new GZipStream(stream, CompressionMode.Decompress);
			}
			using (stream)
			{
				DocumentIO doc = (DocumentIO)serializer.Deserialize(stream);
				if (doc.Objects.Count == 0) throw new InvalidDataException("The document has no page: " + path);
				return doc;
			}
		}

		/// <summary>Writes the document as XML, or gzip-compressed when compress is set.</summary>
		public void Save(string path, bool compress)
		{
			using (Stream file = File.Create(path))
			using (Stream stream = compress ? new GZipStream(file, CompressionMode.Compress) : file)
			{
				serializer.Serialize(stream, this);
			}
		}
	}
}

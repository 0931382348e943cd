// Stand-in for the maker's viewer library Alvovia.CxCommon: the settings file, an .exe.config
// with <appSettings><add key="..." value="..."/></appSettings>. A missing file means defaults.
using System.IO;
using System.Xml;

namespace Alvovia.CxCommon.Util
{
	public class ConfigurationSettings
	{
		private readonly string path;
		private readonly XmlDocument doc = new XmlDocument();

		public ConfigurationSettings(string path)
		{
			this.path = path;
			if (File.Exists(path)) doc.Load(path);
			if (doc.DocumentElement == null) doc.AppendChild(doc.CreateElement("configuration"));
		}

		private XmlElement Find(string key)
		{
			return (XmlElement)doc.DocumentElement.SelectSingleNode("appSettings/add[@key='" + key + "']");
		}

		private string GetConfig(string key, string defaultValue)
		{
			XmlElement add = Find(key);
			return add == null ? defaultValue : add.GetAttribute("value");
		}

		public bool GetConfigBool(string key) { return GetConfigBool(key, false); }

		public bool GetConfigBool(string key, bool defaultValue)
		{
			bool value;
			return bool.TryParse(GetConfig(key, null), out value) ? value : defaultValue;
		}

		public int GetConfigInt(string key) { return GetConfigInt(key, 0); }

		public int GetConfigInt(string key, int defaultValue)
		{
			int value;
			return int.TryParse(GetConfig(key, null), out value) ? value : defaultValue;
		}

		public void SetConfig(string key, bool value) { SetConfig(key, value.ToString()); }

		public void SetConfig(string key, int value) { SetConfig(key, value.ToString()); }

		public void SetConfig(string key, string value)
		{
			XmlElement add = Find(key);
			if (add == null)
			{
				XmlNode settings = doc.DocumentElement.SelectSingleNode("appSettings")
					?? doc.DocumentElement.AppendChild(doc.CreateElement("appSettings"));
				add = (XmlElement)settings.AppendChild(doc.CreateElement("add"));
				add.SetAttribute("key", key);
			}
			add.SetAttribute("value", value);
		}

		public void Save()
		{
			doc.Save(path);
		}
	}
}

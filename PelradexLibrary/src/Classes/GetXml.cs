using System.Xml;

namespace PelradexLibrary.Classes
{
	/// <summary>
	/// XML helpers for the shop files: single values by XPath, names, missing nodes and attributes,
	/// and the meta data of info pages (/shop/infopages/page with metatitle, metadescription,
	/// metakeywords; page ids keep spaces as underscores).
	/// </summary>
	public static class GetXml
	{
		public static string GetXmlNodeValue(string file, string xpath)
		{
			XmlDocument doc = Load(file);
			return doc.SelectSingleNode(xpath).InnerText;
		}

		/// <summary>Sets the node's text and saves the file; a missing node is created under its parent.</summary>
		public static void SetXmlNodeValue(string file, string value, string xpath)
		{
			XmlDocument doc = Load(file);
			AppendNode(doc, xpath, "");
			doc.SelectSingleNode(xpath).InnerText = value;
			doc.Save(file);
		}

		/// <summary>The "name" attribute of the file's root element.</summary>
		public static string GetNameFromXML(string file)
		{
			XmlDocument doc = Load(file);
			return doc.DocumentElement.GetAttribute("name");
		}

		/// <summary>Adds the element at xpath when it is missing; its parent must exist. The document is not saved.</summary>
		public static void AppendNode(XmlDocument doc, string xpath, string initText)
		{
			if (doc.SelectSingleNode(xpath) != null) return;
			int slash = xpath.LastIndexOf('/');
			XmlNode parent = slash <= 0 ? doc.DocumentElement : doc.SelectSingleNode(xpath.Substring(0, slash));
			XmlElement element = doc.CreateElement(xpath.Substring(slash + 1));
			element.InnerText = initText;
			parent.AppendChild(element);
		}

		/// <summary>Adds the attribute to the element at xpath when it is missing; an existing value stays.</summary>
		public static void AppendAttributeNode(XmlDocument doc, string xpath, string attrName, string value)
		{
			XmlElement element = (XmlElement)doc.SelectSingleNode(xpath);
			if (!element.HasAttribute(attrName)) element.SetAttribute(attrName, value);
		}

		/// <summary>Title, description and keywords of the info page; empty texts for a page without meta data.</summary>
		public static string[] GetMetaForInfopage(string shopFile, string pageId)
		{
			XmlElement page = FindPage(Load(shopFile), pageId);
			if (page == null) return new string[] { "", "", "" };
			return new string[] { page.GetAttribute("metatitle"), page.GetAttribute("metadescription"), page.GetAttribute("metakeywords") };
		}

		/// <summary>Stores title, description and keywords (in that order) for an info page the shop file lists (not a layout page) and saves the shop file.</summary>
		public static void SetMetaForInfopage(string[] meta, string shopFile, string pageId)
		{
			XmlDocument doc = Load(shopFile);
			XmlElement page = FindPage(doc, pageId);
			if (page == null) return;
			page.SetAttribute("metatitle", meta[0]);
			page.SetAttribute("metadescription", meta[1]);
			page.SetAttribute("metakeywords", meta[2]);
			doc.Save(shopFile);
		}

		/// <summary>Removes the info page's entry from the shop file and saves it.</summary>
		public static void RemoveInfoPage(string shopFile, string pageId)
		{
			XmlDocument doc = Load(shopFile);
			XmlElement page = FindPage(doc, pageId);
			if (page == null) return;
			page.ParentNode.RemoveChild(page);
			doc.Save(shopFile);
		}

		private static XmlElement FindPage(XmlDocument doc, string pageId)
		{
			string id = pageId.Replace(" ", "_");
			foreach (XmlNode node in doc.SelectNodes("/shop/infopages/page"))
			{
				XmlElement page = node as XmlElement;
				// Ids are written with spaces (ShopHelper.AddInfoPage) or underscores (the file names).
				if (page != null && page.GetAttribute("id").Replace(" ", "_") == id) return page;
			}
			return null;
		}

		private static XmlDocument Load(string file)
		{
			XmlDocument doc = new XmlDocument();
			doc.Load(file);
			return doc;
		}
	}
}

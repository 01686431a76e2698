/*
 * Reads and writes values in the one XmlDocument given at construction, mostly through XPath
 * lookups with SelectSingleNode, which uses the first matching node. The getAttr overloads differ
 * on a miss: the XPath and node forms throw, while the attribute-collection form returns an empty
 * string.
 */
using System;
using System.Xml;

namespace TELNORO.Common.Util
{
	public class XmlHelper
	{
		public XmlHelper(XmlDocument doc)
		{
			mDocument = doc;
		}


		public string getAttr(string xpath, string item)
		{
			XmlNode node = mDocument.SelectSingleNode(xpath);
			if (node == null)
			{
				throw new Exception("Found no item matching " + xpath + " in document");
			}
			return getAttr(node, item);
		}


		public string getAttr(XmlNode node, String item)
		{
			XmlAttributeCollection attrs = node.Attributes;
			if (attrs == null)
			{
				throw new Exception("No attributes available in node");
			}
			if (attrs.GetNamedItem(item) == null)
			{
				throw new Exception("No attribute named " + item + " available in node");
			}
			return attrs.GetNamedItem(item).InnerText;
		}
		public bool getAttr2(XmlNode node, String item)
		{
			XmlAttributeCollection attrs = node.Attributes;
			if (attrs == null)
			{
				return false;
			}
			if (attrs.GetNamedItem(item) == null)
			{
				return false;
			}
			// The comparison is exact and case-sensitive, so "True" or "1" gives false.
			if (node.Attributes != null && node.Attributes.GetNamedItem(item).Value == "true")
			{
				return true;
			}
			else
			{
				return false;
			}

		}
		
		public string getAttr(XmlAttributeCollection attrs, string tag)
		{
			XmlNode node = attrs.GetNamedItem(tag);

			if (node == null)
			{
				return "";
			}
			return node.InnerText;
		}

		public bool hasAttr(string xpath, String attrName)
		{	
			XmlNode node;
			
			node = mDocument.SelectSingleNode(xpath);
			
			if(node == null)
			{
				return false;
			}
			else if( node.Attributes == null || node.Attributes.GetNamedItem(attrName) == null)
			{
				return false;
			}
			else
			{
				return true;
			}
		}
				
		public string getValue(string xpath)
		{
			XmlNode node = mDocument.SelectSingleNode(xpath);
			if (node == null)
			{
				throw new Exception("Found no item matching " + xpath + " in document");
			}

			// InnerText joins the text of all descendants; getXml below returns OuterXml instead,
			// which includes the node's own tags.
			return node.InnerText;
		}

		public string getXml(string xpath)
		{
			XmlNode node = mDocument.SelectSingleNode(xpath);
			if (node == null)
			{
				throw new Exception("Found no item matching " + xpath + " in document");
			}

			return node.OuterXml;
		}

		/// <summary>
		/// The attribute is created with an empty namespace. SetNamedItem replaces any attribute of
		/// the same name, and with a null attachTo the node is only returned for the caller to
		/// place.
		/// </summary>
		public XmlNode createAttrNode(string name, string attrVal, XmlNode attachTo)
		{
			XmlNode attr = mDocument.CreateNode(XmlNodeType.Attribute, name, "");
			attr.Value = attrVal;
			if (attachTo != null)
			{
				attachTo.Attributes.SetNamedItem(attr);
			}
			return attr;

		}

		XmlDocument mDocument;
	}
}

/*
 * Loads a wizard definition from an XML file whose root element is "wizard" and exposes its pages.
 * load turns each child of the root into a Page built from its index attribute and the inner text
 * of its title and description children. It stores each Page in a Pages collection keyed by the
 * index string. load must run before attribute or WizardPages are used.
 */
using System;
using System.Xml;
using System.IO;
using System.Collections;

namespace TELNORO.Common.Util
{
	public enum MyDBType
	{
		Oracle,
		SQLServer,
		Other,
	}

	public enum DateTimeFormat
	{
		LongDateTime,
		ShortDateTime,
		Time,
	}

	public enum SqlOperation
	{
		Equal,
		LessThan,
		LessThanEqual,
		MoreThan,
		MoreThanEqual,
		NotEqual,
	}

	public class WizardInfo
	{
		private const string ERR_NO_WIZARD_XML = "Wizard configuration file not found.";
		private const string ERR_INVALID_WIZARD_XML = "Invalid wizard configuration file.";
		private const string ROOT_ELEMENT = "wizard";
		private const string ATTR_INDEX = "index";
		private const string XPATH_TITLE = "title";
		private const string XPATH_DESCRIPTION = "description";

		private XmlDocument mDoc;
		private XmlNode mRoot;
		private Pages mPages;

		public WizardInfo()
		{}

		public void load(string xmlFilePath)
		{
			FileInfo fileInfo = new FileInfo(xmlFilePath);
			if (!fileInfo.Exists)
			{
				throw new Exception(ERR_NO_WIZARD_XML);
			}

			mDoc = new XmlDocument();
			// With no resolver, external DTDs and entities referenced by the file are not fetched.
			mDoc.XmlResolver = null;
			mDoc.Load(xmlFilePath);
			mRoot = mDoc.DocumentElement;
			if (mRoot.Name != ROOT_ELEMENT)
			{
				throw new Exception(ERR_INVALID_WIZARD_XML);
			}

			// A root without children leaves mPages unset, so WizardPages then returns null.
			if (mRoot.ChildNodes.Count > 0)
			{
				mPages = new Pages();

				string index;
				string title;
				string description;
				foreach(XmlNode node in mRoot.ChildNodes)
				{
					index = node.Attributes.GetNamedItem(ATTR_INDEX).Value;
					// Get Title  -- only care about inner text
					title = node.SelectSingleNode(XPATH_TITLE).InnerText;
					// Get Description -- only care about inner text
					description = node.SelectSingleNode(XPATH_DESCRIPTION).InnerText;

					// Add The Retrieved information to the mPages collection
					mPages.Add(index,title,description);
				}
			}
		}

		public string attribute(string name)
		{
			return mRoot.Attributes.GetNamedItem(name).Value;
		}

		public Pages WizardPages
		{
			get
			{
				return mPages;
			}
		}
	}

	public class Pages
	{// index , title, description
		private Hashtable mPages;
 
		internal Pages()
		{
			mPages = new Hashtable();
		}

		/// <summary>
		/// The key is turned into a string, so pages[1] and pages["1"] find the same page; an
		/// unknown index gives null.
		/// </summary>
		public Page this[object index]
		{
			get
			{
				return (Page)mPages[index.ToString()];
			}
		}

		public int count
		{
			get
			{
				return mPages.Count;
			}
		}

		public void Add(string index, string title, string description)
		{
			// Hashtable.Add throws on a repeated key, so two pages in the file with the same index
			// make load fail.
			mPages.Add(index,new Page(index,title,description));
		}

		public void remove(Page tabPage)
		{
			mPages.Remove(tabPage.Index);
		}
	}

	public class Page
	{
		private string mIndex = string.Empty;
		private string mTitle = string.Empty;
		private string mDescription = string.Empty;

		internal Page(string index, string title, string description)
		{
			mIndex = index;
			mTitle = title;
			mDescription = description;
		}

		public string Index
		{
			get
			{
				return mIndex;
			}
		}

		public string Title
		{
			get
			{ 
				return mTitle;
			}
		}

		public string Description
		{
			get
			{ 
				return mDescription;
			}
		}
	}
}

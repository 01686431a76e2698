/*
 * Loads an XML listing of modules and their columns into Module and Column objects held in memory,
 * then answers lookups by module id, module alias and column description. One of the three init
 * overloads must run first. Each one reads Module elements found at any depth, skips those whose
 * Id reads as empty, and passes each module to populateModuleColumnInfo to fill its column list.
 * Repeated init calls append to the same module list without clearing it, so lookups return the
 * first match. save writes the current XmlDocument back to the path an init recorded.
 */
using System;
using System.IO;
using System.Xml;
using System.Xml.Linq;
using System.Collections;
using System.Collections.Generic;
using System.Threading;


namespace TELNORO.Common.Util
{
	public class SchemaListingArchive
	{
		private const string LISTING_REPOSITORY = "SchemaListingArchive";
		private const string REPOSITORY_EXTENSION = ".xml";
		private const string ROOT_XML = "<?xml version=\"1.0\"?><Root></Root>";

		private const string DEPENDENT_MODULE_NODE_NAME = "Module";
		private const string MODULE_ID = "Id";
		private const string MODULE_ALIAS = "Alias";

		private const string XPATH_COLUMN = "Column";
		private const string COLUMN_TYPE = "Type";
		private const string COLUMN_NAME = "Name";
		private const string COLUMN_WILDCARD = "WildCard";
		private const string COLUMN_DESCR = "Description";
		private const string COLUMN_LENGTH = "Length";

		private const string COLUMN_TYPE_BOOLEAN = "boolean";
		private const string COLUMN_TYPE_DATE = "date";
		private const string COLUMN_TYPE_LIST = "list";
		private const string COLUMN_TYPE_NUMBER = "number";
		private const string COLUMN_TYPE_STRING = "string";
		private const string COLUMN_TYPE_TREEVIEW = "treeview";

		private const string XPATH_MODULES = "//Module";
		private const string XPATH_SPECIFIC_MODULE = "/Root/Module[@Id='{0}']";
		private const string XPATH_SPECIFIC_COLUMN = "/Root/Module[@Id='{0}']/Column[@Name='{1}']";

		private const string STYLE_US_DEC_SEP = ".";
		private const string STYLE_NO_DEC_SEP = ",";


		/// <summary>
		/// Holds the modules in file order; the Modules property hands out this same list, so
		/// changes made through it show up in every lookup.
		/// </summary>
		private ArrayList mModules = new ArrayList();
		/// <summary>
		/// Holds the document the modules were read from; init(XmlDocument) replaces it with the
		/// caller's own instance, which save and SchemaDocument then use.
		/// </summary>
		private XmlDocument mSchemaListing = new XmlDocument();
		private string mRepositoryPath = "";
		/// <summary>
		/// Defaults to SchemaListingArchive and is used as the file name only by the parameterless
		/// init, so any change must come before that call.
		/// </summary>
		private string mRepositoryName = LISTING_REPOSITORY;
		private string mArchiveDirectory = "";
		private string mFilterSchemaNameLocation = string.Empty;
		private XElement mControlNode;
		private XmlHelper mXmlHelp;

		public string ArchiveDirectory
		{
			get {return mArchiveDirectory;}
			set {mArchiveDirectory = value;}
		}
		public string ArchiveName
		{
			get {return mRepositoryName;}
			set {mRepositoryName = value;}
		}
		public ArrayList Modules {get {return mModules;}}


		public string FilterSchemaNameLocation
		{
			get { return mFilterSchemaNameLocation; }
			set { mFilterSchemaNameLocation = value; }
		}

		public XmlDocument SchemaDocument
		{
			get { return mSchemaListing; }
		}

		public SchemaListingArchive()
		{
		}

		/// <summary>
		/// 加载schema xml文件
		/// </summary>
		public void init()
		{
			// ArchiveDirectory must be set first; an empty value throws before any path is built.
			if (mArchiveDirectory == string.Empty)
			{
				throw new Exception("Archive directory not set on the SchemaListingArchive object");
			}

			// Either separator is accepted at the end; otherwise a backslash is inserted, so
			// C:\data with the default name gives C:\data\SchemaListingArchive.xml.
			if (mArchiveDirectory.EndsWith(@"\") || 
				mArchiveDirectory.EndsWith("/"))
			{
				mRepositoryPath = mArchiveDirectory + mRepositoryName + REPOSITORY_EXTENSION;
			}
			else
			{
				mRepositoryPath = mArchiveDirectory + @"\" + mRepositoryName + REPOSITORY_EXTENSION;
			}

			// XmlDocument.Load throws if the file is missing or not well-formed, and in that case
			// no modules are added.
			mSchemaListing.Load(mRepositoryPath);

            mControlNode = XElement.Load(mRepositoryPath);

			// The helper wraps the loaded document and must exist before the module loop runs, and
			// before getattribute or populateModuleColumnInfo read any attributes.
			mXmlHelp = new XmlHelper(mSchemaListing);

			XmlNodeList moduleNodes = mSchemaListing.SelectNodes(XPATH_MODULES);
			
			int moduleCount = moduleNodes.Count;

			foreach (XmlNode moduleNode in moduleNodes)
			{
				string moduleId = mXmlHelp.getAttr(moduleNode, MODULE_ID);

				if (moduleId != string.Empty)
				{
					Module module = new Module();
					module.mName = moduleId;
					module.mAlias = "";
					// The alias is read only when the attribute exists, so a module without one
					// keeps an empty alias.
					if (moduleNode.Attributes.GetNamedItem(MODULE_ALIAS) != null)
					{
						module.mAlias = mXmlHelp.getAttr(moduleNode, MODULE_ALIAS);
					}
					populateModuleColumnInfo(module, moduleNode);
					mModules.Add(module);
				}
			}
		}

		/// <summary>
		/// 加载特定schema xml文件，继续加载包含在该文件中的schema xml文件
		/// </summary>
		public void init(string filterSchemaNameLocation)
		{
			if (filterSchemaNameLocation == string.Empty)
			{
				throw new Exception("filterSchemaNameLocation parameter is empty");
			}

			// The file is checked first, so a missing path gives this message rather than the
			// XmlDocument load error.
			if (!File.Exists(filterSchemaNameLocation))
			{
				throw new Exception("The filter schema file '" + filterSchemaNameLocation + "' cannot be found.");
			}

			mFilterSchemaNameLocation = filterSchemaNameLocation;
			// Recording the path lets save write back to this same file.
			mRepositoryPath = filterSchemaNameLocation;
			mSchemaListing.Load(mFilterSchemaNameLocation);

			mXmlHelp = new XmlHelper(mSchemaListing);

			XmlNodeList moduleNodes = mSchemaListing.SelectNodes(XPATH_MODULES);

			int moduleCount = moduleNodes.Count;

			foreach (XmlNode moduleNode in moduleNodes)
			{
				string moduleId = mXmlHelp.getAttr(moduleNode, MODULE_ID);

				if (moduleId != string.Empty)
				{
					Module module = new Module();
					module.mName = moduleId;
					module.mAlias = mXmlHelp.getAttr(moduleNode.Attributes, MODULE_ALIAS);
					populateModuleColumnInfo(module, moduleNode);
					mModules.Add(module);
				}
			}
		}

		/// <summary>
		/// 加载特定的xml文件对象，继续加载包含在该文件中的schema xml文件
		/// </summary>
		public void init(XmlDocument filterSchemaXml)
		{
			if (filterSchemaXml == null)
			{
				throw new Exception("The filter schema was not loaded.");
			}

			// The document is kept by reference, so edits made through SchemaDocument also change
			// the caller's document.
			mSchemaListing = filterSchemaXml;
			mXmlHelp = new XmlHelper(mSchemaListing);

			XmlNodeList moduleNodes = mSchemaListing.SelectNodes(XPATH_MODULES);

			int moduleCount = moduleNodes.Count;

			foreach (XmlNode moduleNode in moduleNodes)
			{
				string moduleId = mXmlHelp.getAttr(moduleNode, MODULE_ID);

				if (moduleId != string.Empty)
				{
					Module module = new Module();
					module.mName = moduleId;
					module.mAlias = mXmlHelp.getAttr(moduleNode.Attributes, MODULE_ALIAS);
					populateModuleColumnInfo(module, moduleNode);
					mModules.Add(module);
				}
			}
		}

		public void save()
		{
            // Writes back to the file that init() or init(string) loaded; after init(XmlDocument)
            // there is no file, and the path is still "".
            using (StreamWriter sw = new StreamWriter(mRepositoryPath))
            {
                mSchemaListing.Save(sw);
            }
		}

		/// <summary>
		/// Matches the Id read at load time, case-sensitively, and returns the first such module;
		/// an unknown name throws instead of returning null.
		/// </summary>
		public Module getModule(string name)
		{
			foreach (Module module in mModules)
			{
				if (module.mName == name)
				{
					return module;
				}
			}

			throw new Exception("Failed to find module: " + name);
		}

		/// <summary>
		/// Alias lookups follow the same rules. After the parameterless init, an empty alias
		/// matches the first module that had no Alias attribute.
		/// </summary>
		public Module getModuleFromAlias(string alias)
		{
			foreach (Module module in mModules)
			{
				if (module.mAlias == alias)
				{
					return module;
				}
			}

			throw new Exception("Failed to find module with alias: " + alias);
		}

        /// <summary>
        /// Reads straight from the document rather than from the Module objects. For each Module
        /// whose Id equals a non-empty modulename, nodename is applied as an XPath relative to that
        /// module. Every attribute of every matching node is added as a name/value pair in document
        /// order, duplicates included. An empty or unknown module name gives an empty list.
        /// </summary>
        public List<KeyValuePair<string, string> >getattribute(string modulename, string nodename, string attrName)
        {
            XmlNodeList moduleNodes = mSchemaListing.SelectNodes(XPATH_MODULES);

            int moduleCount = moduleNodes.Count;
            string result = string.Empty;

            List<KeyValuePair<string, string>> warnInfo = new List<KeyValuePair<string, string>>();

            foreach (XmlNode moduleNode in moduleNodes)
            {
                if (modulename == mXmlHelp.getAttr(moduleNode, MODULE_ID) && modulename != string.Empty)
                {
                    XmlNodeList childnode = moduleNode.SelectNodes(nodename);
                    foreach (XmlNode childNode in childnode)
                    {
                        
                        for (int i = 0; i < childNode.Attributes.Count; i++)
                        {
                            warnInfo.Add(new KeyValuePair<string, string>(childNode.Attributes[i].Name, mXmlHelp.getAttr(childNode, childNode.Attributes[i].Name)));
                        }
                    }

                }
            }

            return warnInfo;
        }

		/// <summary>
		/// Columns are found by Description, not by Name; a missing module or column throws.
		/// </summary>
		public Column getColumn(string moduleName, string columnDescr)
		{
			Module module = getModule(moduleName);

			return module.getColumn(columnDescr);
		}

		private void populateModuleColumnInfo(Module module, XmlNode moduleNode)
		{
			// Only direct Column children of the module are read, in document order.
			XmlNodeList columnNodes = moduleNode.SelectNodes(XPATH_COLUMN);

			int columnCount = columnNodes.Count;
			
			foreach (XmlNode columnNode in columnNodes)
			{
				Column column = new Column();
				column.mName = mXmlHelp.getAttr(columnNode, COLUMN_NAME);
				// mWildCard stays false unless the WildCard attribute reads as true.
				if (mXmlHelp.getAttr2(columnNode, COLUMN_WILDCARD))
				{
				column.mWildCard = mXmlHelp.getAttr2(columnNode, COLUMN_WILDCARD);
				}
				column.mDescription = mXmlHelp.getAttr(columnNode, COLUMN_DESCR);
				column.mParent = module;

				// Without a Length attribute, mLength keeps its default of 0.
				if (columnNode.Attributes.GetNamedItem(COLUMN_LENGTH) != null)
				{
					string lengthInfo = mXmlHelp.getAttr(columnNode, COLUMN_LENGTH);
					
					// Length may use either decimal mark in the file; with a "." culture, "2,5"
					// becomes "2.5" before parsing, and with another culture a "." becomes that
					// culture's mark.
					string thisDecimalSeparator = Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator;

					string mLengthInfo = "";

					if (thisDecimalSeparator == STYLE_US_DEC_SEP)
					{
						mLengthInfo = lengthInfo.Replace(STYLE_NO_DEC_SEP[0], STYLE_US_DEC_SEP[0]);
					}
					else
					{
						mLengthInfo = lengthInfo.Replace(STYLE_US_DEC_SEP, thisDecimalSeparator);
					}

					// TryParse uses the current culture, which the separator swap above prepares
					// for; unreadable text such as "wide" sets the length to 1.
					if(!float.TryParse(mLengthInfo, out column.mLength))
					{
						column.mLength = 1;
					}

				}

				// A column is added only when its type reads as non-null. The type is compared in
				// lower case, so "Date" gives Date, and any unlisted value keeps the String
				// default.
				string columnType = mXmlHelp.getAttr(columnNode, COLUMN_TYPE);
				if (columnType != null)
				{
					columnType = columnType.ToLower();

					if (columnType == COLUMN_TYPE_BOOLEAN)
					{
						column.mType = Column.ColumnType.Boolean;
					}
					else if (columnType == COLUMN_TYPE_DATE)
					{
						column.mType = Column.ColumnType.Date;
					}
					else if (columnType == COLUMN_TYPE_LIST)
					{
						column.mType = Column.ColumnType.List;
					}
					else if (columnType == COLUMN_TYPE_NUMBER)
					{
						column.mType = Column.ColumnType.Number;
					}
					else if (columnType == COLUMN_TYPE_STRING)
					{
						column.mType = Column.ColumnType.String;
					}
					else if (columnType == COLUMN_TYPE_TREEVIEW)
					{
						column.mType = Column.ColumnType.Treeview;
					}

					module.mColumns.Add(column);
				}

			}
		}

		/// <summary>
		/// Holds one module's id in mName and its Column objects in file order; the loading code
		/// here does not set mDBAlias.
		/// </summary>
		public class Module
		{
			public string mName = "";
			public string mAlias = "";
			public string mDBAlias = "";
			public ArrayList mColumns = new ArrayList();
			
			/// <summary>
			/// Searches the columns in order by description and returns the first match; throws
			/// when none matches.
			/// </summary>
			public Column getColumn(string columnDescr)
			{
				foreach (Column column in mColumns)
				{
					if (column.mDescription == columnDescr)
					{
						return column;
					}
				}

				throw new Exception("Column " + columnDescr + " for module " + mName + " was not found");
			}
		};
		
		/// <summary>
		/// Holds one column entry; mParent points back to the owning module, and the loader does
		/// not fill mFunction.
		/// </summary>
		public class Column
		{
			public string mName = "";
			public string mDescription = "";
			public string mFunction = "";
            public bool mWildCard = false;

			public float mLength;
			public enum ColumnType {Boolean, Date, List, Number, String, Treeview};
			public Module mParent;
            
            public ColumnType mType = ColumnType.String;
		};
	}
}

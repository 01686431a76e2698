/*
 * Tests the XML readers against files in the data folder. XmlTests covers WizardInfo loading
 * wizard pages and XmlHelper lookups by XPath, node or attribute collection, with their error
 * messages. SchemaListingArchiveTests loads one schema file three ways: by archive directory and
 * name, by file path, and from an XmlDocument. It runs the same AssertOrders checks after each, so
 * every route must give the same modules and columns. The save tests first copy the file to the
 * temp folder and write only to that copy.
 */
using System;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Threading;
using System.Xml;
using Xunit;

namespace TELNORO.Common.Util.Tests
{
    public class XmlTests
    {
        /// <summary>
        /// Resolves against the AppDomain base directory rather than the working directory, so the
        /// files are found wherever the runner starts. SchemaListingArchiveTests uses it as well.
        /// </summary>
        internal static string Data(string name) { return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", name); }

        [Fact]
        public void WizardPagesByIndexAndRootAttribute()
        {
            var wizard = new WizardInfo();
            wizard.load(Data("wizard.xml"));
            // Two pages: they can be looked up by int or by string key, and index 3 gives null
            // rather than throwing.
            Assert.Equal(2, wizard.WizardPages.count);
            Assert.Equal("Items", wizard.WizardPages[2].Title);
            Assert.Equal("Choose the customer.", wizard.WizardPages["1"].Description);
            Assert.Null(wizard.WizardPages[3]);
            // Reads an attribute of the wizard file's root element.
            Assert.Equal("New order", wizard.attribute("name"));
        }

        [Fact]
        public void WizardErrors()
        {
            var wizard = new WizardInfo();
            // The same instance throws a plain Exception both for a missing file and for a file
            // that is not a wizard.
            Assert.Equal("Wizard configuration file not found.", Assert.Throws<Exception>(() => wizard.load(Data("none.xml"))).Message);
            Assert.Equal("Invalid wizard configuration file.", Assert.Throws<Exception>(() => wizard.load(Data("notwizard.xml"))).Message);
        }

        [Fact]
        public void XmlHelperLooksUpAttributesValuesAndXml()
        {
            var doc = new XmlDocument();
            // "on" and "off" differ only in case, which shows that getAttr2 is true for "true" but
            // not for "True".
            doc.LoadXml("<r><a id=\"1\" on=\"true\" off=\"True\">text</a><b/></r>");
            var xml = new XmlHelper(doc);
            XmlNode a = doc.SelectSingleNode("/r/a");
            Assert.Equal("1", xml.getAttr("/r/a", "id"));
            Assert.Equal("1", xml.getAttr(a, "id"));
            Assert.Equal("1", xml.getAttr(a.Attributes, "id"));
            // The collection form gives "" for a missing attribute, while the path form throws in
            // XmlHelperErrors.
            Assert.Equal("", xml.getAttr(a.Attributes, "none"));
            Assert.True(xml.getAttr2(a, "on"));
            Assert.False(xml.getAttr2(a, "off"));
            Assert.False(xml.getAttr2(a, "none"));
            // The document node has no attributes, and getAttr2 gives false there where getAttr
            // throws.
            Assert.False(xml.getAttr2(doc, "none"));
            Assert.True(xml.hasAttr("/r/a", "id"));
            Assert.False(xml.hasAttr("/r/b", "id"));
            // A path that matches no node gives false rather than an exception.
            Assert.False(xml.hasAttr("/r/c", "id"));
            Assert.Equal("text", xml.getValue("/r/a"));
            // The element's own markup is returned, with the space before "/>".
            Assert.Equal("<b />", xml.getXml("/r/b"));

            // An attribute that already exists gets the new value, so id goes from 1 to 2. With a
            // null parent a detached attribute still carries its value.
            XmlNode attr = xml.createAttrNode("id", "2", a);
            Assert.Equal("2", xml.getAttr(a, "id"));
            Assert.Equal("x", xml.createAttrNode("new", "x", null).Value);
            Assert.Equal(XmlNodeType.Attribute, attr.NodeType);
        }

        [Fact]
        public void XmlHelperErrors()
        {
            var doc = new XmlDocument();
            doc.LoadXml("<r><a/></r>");
            var xml = new XmlHelper(doc);
            // Messages differ for a missing node, a missing attribute and a node without
            // attributes.
            Assert.Equal("Found no item matching /r/c in document", Assert.Throws<Exception>(() => xml.getAttr("/r/c", "id")).Message);
            Assert.Equal("No attribute named id available in node", Assert.Throws<Exception>(() => xml.getAttr("/r/a", "id")).Message);
            Assert.Equal("No attributes available in node", Assert.Throws<Exception>(() => xml.getAttr(doc, "id")).Message);
            Assert.Throws<Exception>(() => xml.getValue("/r/c"));
            Assert.Throws<Exception>(() => xml.getXml("/r/c"));
        }
    }

    public class SchemaListingArchiveTests
    {
        static void AssertOrders(SchemaListingArchive archive)
        {
            // Modules come back in the order Orders then Parts.
            Assert.Equal(new[] { "Orders", "Parts" }, archive.Modules.Cast<SchemaListingArchive.Module>().Select(m => m.mName));
            // The column is found by its display name "Customer"; mName holds "CUSTOMER".
            SchemaListingArchive.Column customer = archive.getColumn("Orders", "Customer");
            Assert.Equal("CUSTOMER", customer.mName);
            Assert.Equal(SchemaListingArchive.Column.ColumnType.String, customer.mType);
            Assert.True(customer.mWildCard);
            Assert.Equal(2.5f, customer.mLength);
            // The column points back to the very module object that getModule returns.
            Assert.Same(archive.getModule("Orders"), customer.mParent);
            Assert.Equal("Orders", archive.getModuleFromAlias("ord").mName);
            SchemaListingArchive.Column number = archive.getColumn("Orders", "Order number");
            Assert.Equal(SchemaListingArchive.Column.ColumnType.Number, number.mType);
            Assert.False(number.mWildCard);
            Assert.Equal(10f, number.mLength);
            Assert.Equal(SchemaListingArchive.Column.ColumnType.Date, archive.getColumn("Orders", "Created").mType);
            // Date columns have length 0 and Boolean columns length 1.
            Assert.Equal(0f, archive.getColumn("Orders", "Created").mLength);
            Assert.Equal(SchemaListingArchive.Column.ColumnType.Boolean, archive.getColumn("Orders", "Paid").mType);
            Assert.Equal(1f, archive.getColumn("Orders", "Paid").mLength);
            Assert.Equal(SchemaListingArchive.Column.ColumnType.List, archive.getColumn("Parts", "Kind").mType);
            Assert.Equal(SchemaListingArchive.Column.ColumnType.Treeview, archive.getColumn("Parts", "Group").mType);
            // The Warning element's attributes come back as key/value pairs, Level then Text.
            Assert.Equal(new[] { "Level=high", "Text=Late orders" },
                archive.getattribute("Orders", "Warning", null).Select(p => p.Key + "=" + p.Value));
            // An empty module name gives an empty result rather than an exception.
            Assert.Empty(archive.getattribute("", "Column", null));
        }

        [Fact]
        public void InitFromArchiveDirectoryThenSave()
        {
            // A fixed temp folder: the copy overwrites, so the test can run again.
            string directory = Path.Combine(Path.GetTempPath(), "schema-listing-test");
            Directory.CreateDirectory(directory);
            // ArchiveName "Filters" names the file inside the directory, so the copy is saved as
            // Filters.xml.
            File.Copy(XmlTests.Data("SchemaListingArchive.xml"), Path.Combine(directory, "Filters.xml"), true);
            var archive = new SchemaListingArchive { ArchiveDirectory = directory, ArchiveName = "Filters" };
            archive.init();
            AssertOrders(archive);
            // An empty alias resolves to Parts.
            Assert.Equal("Parts", archive.getModuleFromAlias("").mName);

            archive.SchemaDocument.DocumentElement.SetAttribute("Saved", "yes");
            archive.save();
            // The trailing "/" shows that init finds the same file with or without it, so the
            // saved attribute is read back.
            var saved = new SchemaListingArchive { ArchiveDirectory = directory + "/", ArchiveName = "Filters" };
            saved.init();
            Assert.Equal("yes", saved.SchemaDocument.DocumentElement.GetAttribute("Saved"));
        }

        [Fact]
        public void InitFromAFileOrADocument()
        {
            var fromFile = new SchemaListingArchive();
            fromFile.init(XmlTests.Data("SchemaListingArchive.xml"));
            AssertOrders(fromFile);
            // The path given to init is kept as FilterSchemaNameLocation.
            Assert.Equal(XmlTests.Data("SchemaListingArchive.xml"), fromFile.FilterSchemaNameLocation);

            string copy = Path.Combine(Path.GetTempPath(), "schema-listing-file.xml");
            File.Copy(XmlTests.Data("SchemaListingArchive.xml"), copy, true);
            var toSave = new SchemaListingArchive();
            toSave.init(copy);
            toSave.SchemaDocument.DocumentElement.SetAttribute("Saved", "yes");
            toSave.save();
            // save writes back to the path that init was given.
            Assert.Contains("Saved=\"yes\"", File.ReadAllText(copy));

            // A Length with a dot, read under a culture whose decimal mark is a comma.
            var doc = new XmlDocument();
            doc.Load(XmlTests.Data("SchemaListingArchive.xml"));
            ((XmlElement)doc.SelectSingleNode("//Column[@Name='CUSTOMER']")).SetAttribute("Length", "2.5");
            var fromDocument = new SchemaListingArchive();
            CultureInfo culture = Thread.CurrentThread.CurrentCulture;
            Thread.CurrentThread.CurrentCulture = new CultureInfo("de-DE");
            // init parses Length under de-DE, whose decimal mark is a comma. AssertOrders still
            // expects 2.5, so the parse must not follow the culture.
            try { fromDocument.init(doc); }
            finally { Thread.CurrentThread.CurrentCulture = culture; }
            AssertOrders(fromDocument);
            // The document passed in is kept as the same object.
            Assert.Same(doc, fromDocument.SchemaDocument);
        }

        [Fact]
        public void Errors()
        {
            var archive = new SchemaListingArchive();
            // init() without ArchiveDirectory throws; "" as a path and a null document each have
            // their own message.
            Assert.Equal("Archive directory not set on the SchemaListingArchive object", Assert.Throws<Exception>(() => archive.init()).Message);
            Assert.Equal("filterSchemaNameLocation parameter is empty", Assert.Throws<Exception>(() => archive.init("")).Message);
            Assert.StartsWith("The filter schema file", Assert.Throws<Exception>(() => archive.init(XmlTests.Data("none.xml"))).Message);
            Assert.Equal("The filter schema was not loaded.", Assert.Throws<Exception>(() => archive.init((XmlDocument)null)).Message);
            // After the failed calls, the same instance still loads.
            archive.init(XmlTests.Data("SchemaListingArchive.xml"));
            // Lookups of unknown modules, aliases or columns throw with the missing name in the
            // message.
            Assert.Equal("Failed to find module: Stock", Assert.Throws<Exception>(() => archive.getModule("Stock")).Message);
            Assert.Equal("Failed to find module with alias: st", Assert.Throws<Exception>(() => archive.getModuleFromAlias("st")).Message);
            Assert.Equal("Column Price for module Orders was not found", Assert.Throws<Exception>(() => archive.getColumn("Orders", "Price")).Message);
        }
    }
}

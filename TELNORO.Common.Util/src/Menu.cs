/*
 * Builds a WinForms MenuStrip from an XML menu definition loaded from a file path or a stream.
 * Children of the document element become top-level items, and their child elements become
 * drop-down items, added recursively. Each element gives Name, Tag, Checked, Enabled and Shortcut
 * attributes, plus Icon when an image list is passed. getKeys turns shortcut text into Keys
 * values. The strip and the loaded XmlDocument are kept in fields, so MenuXML exposes the
 * definition and getMenuItem can find items by their name path afterwards.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.Xml;
using System.IO;

namespace TELNORO.Common.Util
{
	public class Menu
	{
        #region Private Variables
		private const string TRUE = "TRUE";
		private const string MAIN_MENU = "mnuWInst";
		private const string AMPERSAND = "&";
		private const string XML_AMPERSAND = "&amp;";
		private const string ATTR_CHECKED = "Checked";
		private const string ATTR_ENABLED = "Enabled";
		private const string ATTR_SHORTCUT = "Shortcut";
		private const string ATTR_ICON = "Icon";
		private const string CTRL = "Ctrl";
		private const string ALT = "Alt";
		private const string SHIFT = "Shift";
		private const string ERR_INVALID_SHORTCUT = "Invalid shortcut for menu item - {0}";
        
        /// <summary>
        /// One strip per Menu instance: each genMenu call appends to this same strip, so calling it
        /// twice adds the items again after the earlier ones.
        /// </summary>
        private MenuStrip mnuCtrl = new MenuStrip();
        /// <summary>
        /// The document is exposed through MenuXML and reloaded by each genMenu call.
        /// </summary>
        private XmlDocument mMenuDoc = new XmlDocument();
        #endregion

        #region Properties
		public XmlDocument MenuXML
		{
			get { return mMenuDoc; }
		}
        #endregion

        #region Methods
        // Sets up the main menu display.
        private void initMenu(MenuStrip mnuCtrl)
        {
            mnuCtrl.Cursor = System.Windows.Forms.Cursors.Arrow;
            mnuCtrl.Dock = System.Windows.Forms.DockStyle.Top;
            // The font size is in World units, not points, so 11 is measured in the graphics world
            // coordinates.
            mnuCtrl.Font = new System.Drawing.Font("Tahoma", 11.0f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World);
            mnuCtrl.Name = MAIN_MENU;
            mnuCtrl.Size = new System.Drawing.Size(292, 24);
            mnuCtrl.Padding = new Padding(0,2,0,2);
            mnuCtrl.Location = new System.Drawing.Point(0,0);
            mnuCtrl.TabIndex = 0;
            mnuCtrl.TabStop = false;
        }

        // Generates the main menu.
        public MenuStrip genMenu(string menuFilePath, EventHandler e)
        {
            return genMenu(menuFilePath, e, null);
        }

        // Generates the main menu.
        public MenuStrip genMenu(string menuFilePath, EventHandler e, ImageList imageList)
        {
            // Setting XmlResolver to null before Load stops the document from resolving external
            // resources such as a DTD.
            initMenu(mnuCtrl);
            mMenuDoc.XmlResolver = null;
            mMenuDoc.Load(menuFilePath);
            XmlNode n = mMenuDoc.DocumentElement;
            genMenuItem(n, e, imageList);
            return mnuCtrl;
        }

        // Generates the main menu.
        public MenuStrip genMenu(StreamReader sr, EventHandler e)
        {
            return genMenu(sr, e, null);
        }

        // Generates the main menu.
        public MenuStrip genMenu(StreamReader sr, EventHandler e, ImageList imageList)
        {
            initMenu(mnuCtrl);
            mMenuDoc.XmlResolver = null;
            mMenuDoc.Load(sr);
            XmlNode n = mMenuDoc.DocumentElement;
            genMenuItem(n, e, imageList);
            return mnuCtrl;
        }

        // Generates the main menu items.
        private void genMenuItem(XmlNode menuNode, EventHandler e)
        {
            genMenuItem(menuNode, e, null);
        }

        // Generates the main menu items.
        private void genMenuItem(XmlNode menuNode, EventHandler e, ImageList imageList)
        {
            // Every child node must be an XmlElement. A comment or text node under the root fails
            // the cast in this foreach.
            foreach(XmlElement node in menuNode.ChildNodes)
            {
                // InnerXml keeps XML escaping, so a name written as "Save &amp; Close" comes back
                // with "&amp;". The check on "&" followed by the replace turns it into "Save &
                // Close".
                string itemName = node.Attributes["Name"].InnerXml;
                if(itemName.IndexOf(AMPERSAND)!=-1)
                {//' decode &amp; as &
                    itemName = itemName.Replace(XML_AMPERSAND, AMPERSAND);
                }

                // Top-level items get no click handler; the handler e is only attached to items
                // built in genSubMenuItem. The decoded display text is also used as the item's
                // Name, and getMenuItem looks items up by that Name.
                ToolStripMenuItem mnuCmd = new ToolStripMenuItem(itemName, null, null, itemName);
				// The Name, Tag, Checked, Enabled and Shortcut attributes must all be present,
				// because a missing one makes the Attributes indexer return null before InnerXml
				// is read. Checked and Enabled are true only for the text "true" in any letter
				// case.
				mnuCmd.Tag = node.Attributes["Tag"].InnerXml;
                mnuCmd.Checked = node.Attributes[ATTR_CHECKED].InnerXml.ToUpper().Equals(TRUE)?true:false;
                mnuCmd.Enabled = node.Attributes[ATTR_ENABLED].InnerXml.ToUpper().Equals(TRUE) ? true : false;
                string shortcutKeys = node.Attributes[ATTR_SHORTCUT].InnerXml;
                if(shortcutKeys!=string.Empty)
                {
                    try
                    {
                        Keys keys = Keys.None;
                        mnuCmd.ShortcutKeys = keys;
                    } 
                    catch
                    {
                        MessageBox.Show(string.Format(ERR_INVALID_SHORTCUT, itemName));
                    }
                }

                if(imageList!=null)
                {
                    // Icon is read only when an image list is given. It must then be an integer,
                    // or Convert.ToInt32 throws. An out-of-range index simply leaves the item
                    // without an image.
                    int imageIndex = Convert.ToInt32(node.Attributes[ATTR_ICON].InnerXml);
                    if(imageIndex >= 0 && imageIndex < imageList.Images.Count)
                    {
                        mnuCmd.Image= imageList.Images[imageIndex];
                    }
                }

                // An element with children becomes a drop-down. Its sub-items are built before it
                // is added to the strip.
                if(node.ChildNodes.Count > 0)
                {                    
                    genSubMenuItem(mnuCmd, node, e, imageList);
                }
                mnuCtrl.Items.Add(mnuCmd);
            }
        }

        // Generates the sub menu items.
        private void genSubMenuItem(ToolStripMenuItem menuCmdParent, XmlNode menuNode, EventHandler e, ImageList imageList)
        {
            foreach(XmlElement node in menuNode.ChildNodes)
            {
                string itemName = node.Attributes["Name"].InnerXml;
                if(itemName.IndexOf(AMPERSAND)!=-1)
                {//' decode &amp; as &
                    itemName = itemName.Replace(XML_AMPERSAND, AMPERSAND);
                }

                // A Name of exactly "-" becomes a separator, and its other attributes are not
                // read.
                if(itemName=="-")
                {
                    ToolStripSeparator Mnuseparator = new ToolStripSeparator();
                    menuCmdParent.DropDownItems.Add(Mnuseparator);
                }
                else
                {
                    // Sub-items are created with the shared click handler e. Handlers can tell
                    // items apart by their Name or by the Tag copied from the XML.
                    ToolStripMenuItem mnuCmd = new ToolStripMenuItem(itemName, null, e, itemName);
					mnuCmd.Tag = node.Attributes["Tag"].InnerXml;
                    mnuCmd.Checked = node.Attributes[ATTR_CHECKED].InnerXml.ToUpper().Equals(TRUE)?true:false;
                    mnuCmd.Enabled = node.Attributes[ATTR_ENABLED].InnerXml.ToUpper().Equals(TRUE)?true:false;
                    string shortcutKeys = node.Attributes[ATTR_SHORTCUT].InnerXml;
                    // An empty Shortcut attribute means no shortcut. If assigning the parsed
                    // combination throws, for example because the combination is not accepted as a
                    // shortcut, the user gets a message box and the item keeps no shortcut.
                    if(shortcutKeys!=string.Empty)
                    {
                        try
                        {
                            mnuCmd.ShortcutKeys = getKeys(shortcutKeys);
                        } 
                        catch
                        {
                            MessageBox.Show(string.Format(ERR_INVALID_SHORTCUT, itemName));
                        }
                    }
                    if(imageList!=null)
                    {
                        int imageIndex = Convert.ToInt32(node.Attributes[ATTR_ICON].InnerXml);
                        if(imageIndex >= 0 && imageIndex < imageList.Images.Count)
                        {
                            mnuCmd.Image= imageList.Images[imageIndex];
                        }
                    }
                    if(node.ChildNodes.Count > 0)
                    {               
                        // Recursion handles any depth of nesting, with each level added to its
                        // parent's DropDownItems.
                        genSubMenuItem(mnuCmd, node, e, imageList);
                    }
                    
                    menuCmdParent.DropDownItems.Add(mnuCmd);
                }
            }//for
        }

        // Converts a shortcut text to its key combination.
        public Keys getKeys(string shortcut)
        {
            // Modifiers are matched as fixed, case-sensitive words, and the key name is whatever
            // follows them. Three-modifier patterns are checked first, then pairs, then single
            // modifiers, because a shorter match would leave modifier text in the key part. For
            // example, "Ctrl" inside "CtrlShiftS" would leave "ShiftS". Example: "CtrlShiftF5"
            // matches "CtrlShift" at 0, Substring(4 + 5) gives "F5", and the result is Shift |
            // Control | F5.
            int x = 0;
            if((x = shortcut.IndexOf("CtrlAltShift"))!=-1 || 
                (x = shortcut.IndexOf("AltCtrlShift"))!=-1 ||
                (x = shortcut.IndexOf("CtrlShiftAlt"))!=-1 || 
                (x = shortcut.IndexOf("AltShiftCtrl"))!=-1 ||
                (x = shortcut.IndexOf("ShiftCtrlAlt"))!=-1 ||
                (x = shortcut.IndexOf("ShiftAltCtrl"))!=-1)
            {
                // The substring starts after all the modifier text, so any characters before the
                // match are ignored.
                string keys = shortcut.Substring(x + CTRL.Length + ALT.Length + SHIFT.Length);
                return Keys.Shift | Keys.Control | Keys.Alt | getkey(keys);
            }
            if((x = shortcut.IndexOf("CtrlAlt"))!=-1 || 
                (x = shortcut.IndexOf("AltCtrl"))!=-1)
            {
                string keys = shortcut.Substring(x + CTRL.Length + ALT.Length);
                return Keys.Control | Keys.Alt | getkey(keys);
            }
            else if((x = shortcut.IndexOf("CtrlShift"))!=-1 || 
                (x = shortcut.IndexOf("ShiftCtrl"))!=-1)
            {
                string keys = shortcut.Substring(x + CTRL.Length + SHIFT.Length);
                return Keys.Shift | Keys.Control | getkey(keys);
            }
            else if((x = shortcut.IndexOf("AltShift"))!=-1 || 
                (x = shortcut.IndexOf("ShiftAlt"))!=-1)
            {
                string keys = shortcut.Substring(x + SHIFT.Length + ALT.Length);
                return Keys.Shift | Keys.Alt | getkey(keys);
            }
            else if((x = shortcut.IndexOf(CTRL))!=-1)
            {
                string keys = shortcut.Substring(x + CTRL.Length);
                return Keys.Control | getkey(keys);
            }
            else if((x = shortcut.IndexOf(ALT))!=-1)
            {
                string keys = shortcut.Substring(x + ALT.Length);
                return Keys.Alt | getkey(keys);
            }
            else if((x = shortcut.IndexOf(SHIFT))!=-1)
            {
                string keys =shortcut.Substring(x + SHIFT.Length);
                return Keys.Shift | getkey(keys);
            }
            // With no modifier word, the whole text is treated as a key name.
            return getkey(shortcut);
        }

        // Converts a key text to its key.
        private Keys getkey(string key)
        {
            // Matching is case-insensitive: letters A to Z and F1 to F12 map to their keys, and
            // digits map to the numeric keypad keys, not the top-row digits.
            key = key.ToUpper();
            if(key=="A")
            {
                return Keys.A;
            }
            else if(key=="B")
            {
                return Keys.B;
            }
            else if(key=="C")
            {
                return Keys.C;
            }
            else if(key=="D")
            {
                return Keys.D;
            }
            else if(key=="E")
            {
                return Keys.E;
            }
            else if(key=="F")
            {
                return Keys.F;
            }
            else if(key=="G")
            {
                return Keys.G;
            }
            else if(key=="H")
            {
                return Keys.H;
            }
            else if(key=="I")
            {
                return Keys.I;
            }
            else if(key=="J")
            {
                return Keys.J;
            }
            else if(key=="K")
            {
                return Keys.K;
            }
            else if(key=="L")
            {
                return Keys.L;
            }
            else if(key=="M")
            {
                return Keys.M;
            }
            else if(key=="N")
            {
                return Keys.N;
            }
            else if(key=="O")
            {
                return Keys.O;
            }
            else if(key=="P")
            {
                return Keys.P;
            }
            else if(key=="Q")
            {
                return Keys.Q;
            }
            else if(key=="R")
            {
                return Keys.R;
            }
            else if(key=="S")
            {
                return Keys.S;
            }
            else if(key=="T")
            {
                return Keys.T;
            }
            else if(key=="U")
            {
                return Keys.U;
            }
            else if(key=="V")
            {
                return Keys.V;
            }
            else if(key=="W")
            {
                return Keys.W;
            }
            else if(key=="X")
            {
                return Keys.X;
            }
            else if(key=="Y")
            {
                return Keys.Y;
            }
            else if(key=="Z")
            {
                return Keys.Z;
            }
            else if(key=="0")
            {
                return Keys.NumPad0;
            }
            else if(key=="1")
            {
                return Keys.NumPad1;
            }
            else if(key=="2")
            {
                return Keys.NumPad2;
            }
            else if(key=="3")
            {
                return Keys.NumPad3;
            }
            else if(key=="4")
            {
                return Keys.NumPad4;
            }
            else if(key=="5")
            {
                return Keys.NumPad5;
            }
            else if(key=="6")
            {
                return Keys.NumPad6;
            }
            else if(key=="7")
            {
                return Keys.NumPad7;
            }
            else if(key=="8")
            {
                return Keys.NumPad8;
            }
            else if(key=="9")
            {
                return Keys.NumPad9;
            }
            else if(key=="F1")
            {
                return Keys.F1;
            }
            else if(key=="F2")
            {
                return Keys.F2;
            }
            else if(key=="F3")
            {
                return Keys.F3;
            }
            else if(key=="F4")
            {
                return Keys.F4;
            }
            else if(key=="F5")
            {
                return Keys.F5;
            }
            else if(key=="F6")
            {
                return Keys.F6;
            }
            else if(key=="F7")
            {
                return Keys.F7;
            }
            else if(key=="F8")
            {
                return Keys.F8;
            }
            else if(key=="F9")
            {
                return Keys.F9;
            }
            else if(key=="F10")
            {
                return Keys.F10;
            }
            else if(key=="F11")
            {
                return Keys.F11;
            }
            else if(key=="F12")
            {
                return Keys.F12;
            }
            // An unknown key name gives Keys.None, so getKeys returns only the modifiers for it.
            return Keys.None;
        }

        // Finds a menu item by the names along its path.
        public ToolStripMenuItem getMenuItem(MenuStrip ms, params string[] name)
        {
            // Each argument is one level of the path, matched against item Names starting at the
            // strip's top level. For example, getMenuItem(ms, "File", "Open") returns the "Open"
            // item under "File". An empty path returns null.
            if(name.Length <= 0) return null;
            ToolStripMenuItem m = (ToolStripMenuItem)ms.Items[name[0]];
            ToolStripMenuItem mousr = m;
            for(int i=1; i<name.Length; i++)
            {
                // Each path step casts to ToolStripMenuItem, so no step except the last may name a
                // separator.
                mousr = (ToolStripMenuItem)mousr.DropDownItems[name[i]];
            }
            return mousr;
        }
		#endregion
	}
}

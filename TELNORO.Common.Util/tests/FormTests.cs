/*
 * Tests for WinForms helpers run against real controls: a Menu builder that turns an XML file into
 * a MenuStrip, FormControlManager's read-only, clearing and dialog placement routines, and binary
 * serialization of FieldSetting. UI bodies run through Ui.Run, and controls go onto the form that
 * Ui.Show returns, which a using block disposes. Each test creates fresh controls, so no state
 * passes between tests. The asserts read control properties back after each helper call, so they
 * pin down both what a helper changes and what it must leave alone.
 */
using System;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Runtime.Serialization.Formatters.Binary;
using System.Windows.Forms;
using Janus.Windows.CalendarCombo;
using Janus.Windows.GridEX;
using Janus.Windows.UI.Tab;
using TELNORO.Common.Controls;
using Xunit;

namespace TELNORO.Common.Util.Tests
{
    public class MenuTests
    {
        /// <summary>
        /// The collection's string indexer looks items up by Name, so these lookups rely on genMenu
        /// giving each item a Name equal to its text, such as "&amp;File"; calling this on a
        /// separator would fail the cast.
        /// </summary>
        static ToolStripMenuItem Item(ToolStripItemCollection items, string name) { return (ToolStripMenuItem)items[name]; }

        [Fact]
        public void MenuFromAFileWithImagesAndClickHandler()
        {
            Ui.Run(() =>
            {
                // The two bitmaps form the image list handed to genMenu; the asserts expect File
                // and Open to get an image and Recent to get none.
                var images = new ImageList();
                images.Images.Add(new Bitmap(16, 16));
                images.Images.Add(new Bitmap(16, 16));
                // The handler stores its sender, so the test can tell which item raised a click.
                object clicked = null;
                var menu = new Menu();
                MenuStrip strip = menu.genMenu(XmlTests.Data("menu.xml"), (s, e) => clicked = s, images);

                Assert.Equal("mnuWInst", strip.Name);
                // The top-level items appear in order, and the & mnemonic stays in the text.
                Assert.Equal(new[] { "&File", "Help" }, strip.Items.Cast<ToolStripItem>().Select(i => i.Text));
                ToolStripMenuItem file = Item(strip.Items, "&File");
                Assert.Equal("file", file.Tag);
                Assert.Equal(Keys.None, file.ShortcutKeys);
                Assert.NotNull(file.Image);
                Assert.True(Item(strip.Items, "Help").Checked);
                Assert.Equal(3, file.DropDownItems.Count);
                Assert.IsType<ToolStripSeparator>(file.DropDownItems[1]);

                ToolStripMenuItem open = Item(file.DropDownItems, "&Open");
                Assert.Equal(Keys.Control | Keys.O, open.ShortcutKeys);
                Assert.NotNull(open.Image);
                ToolStripMenuItem recent = Item(file.DropDownItems, "Recent");
                Assert.False(recent.Enabled);
                Assert.Null(recent.Image);
                // getMenuItem follows one name per level starting from the strip, here File, then
                // Recent, then Last, so it reaches nested items; an unknown first name, or no
                // names at all, gives null.
                ToolStripMenuItem last = menu.getMenuItem(strip, "&File", "Recent", "Last");
                Assert.True(last.Checked);
                Assert.Equal(Keys.Control | Keys.Shift | Keys.F12, last.ShortcutKeys);
                Assert.Equal(Keys.Alt | Keys.Shift | Keys.NumPad1, menu.getMenuItem(strip, "Help", "About").ShortcutKeys);
                Assert.Null(menu.getMenuItem(strip, "Edit"));
                Assert.Null(menu.getMenuItem(strip));

                // Clicking a leaf item calls the handler with that item as sender; clicking File,
                // which has drop-down items, is expected not to call it.
                open.PerformClick();
                Assert.Same(open, clicked);
                clicked = null;
                file.PerformClick();
                Assert.Null(clicked);
                // After genMenu, the loaded XML stays available through MenuXML, with "Menu" as
                // its root element.
                Assert.Equal("Menu", menu.MenuXML.DocumentElement.Name);
            });
        }

        [Fact]
        public void MenuFromAReaderWithoutImages()
        {
            Ui.Run(() =>
            {
                using (var reader = new StreamReader(XmlTests.Data("menu.xml")))
                {
                    // The same file read through a StreamReader, with only two arguments and no
                    // image list, still gives the two top items, now without images.
                    MenuStrip strip = new Menu().genMenu(reader, null);
                    Assert.Equal(2, strip.Items.Count);
                    Assert.Null(((ToolStripMenuItem)strip.Items[0]).Image);
                }
            });
        }

        /// <summary>
        /// getKeys reads the modifiers Shift, Alt and Ctrl and then a final key name. A digit maps
        /// to its NumPad key (Shift9 gives Shift plus NumPad9), "f5" shows that case doesn't
        /// matter, and "Plus" adds no key code, leaving only Control.
        /// </summary>
        [Theory]
        [InlineData("ShiftAltCtrlA", Keys.Shift | Keys.Alt | Keys.Control | Keys.A)]
        [InlineData("AltCtrlZ", Keys.Alt | Keys.Control | Keys.Z)]
        [InlineData("ShiftCtrl0", Keys.Shift | Keys.Control | Keys.NumPad0)]
        [InlineData("ShiftAltF1", Keys.Shift | Keys.Alt | Keys.F1)]
        [InlineData("CtrlF10", Keys.Control | Keys.F10)]
        [InlineData("AltM", Keys.Alt | Keys.M)]
        [InlineData("Shift9", Keys.Shift | Keys.NumPad9)]
        [InlineData("f5", Keys.F5)]
        [InlineData("CtrlPlus", Keys.Control)]
        public void ShortcutTexts(string text, Keys keys)
        {
            Assert.Equal(keys, new Menu().getKeys(text));
        }
    }

    public class FormControlManagerTests
    {
        [Fact]
        public void ReadOnlyLocksEditableControlsInEveryContainer()
        {
            Ui.Run(() =>
            {
                var text = new TextBox();
                var check = new CheckBox();
                var combo = new ComboBox();
                var button = new Button();
                var radio = new RadioButton();
                var list = new ListBox();
                var date = new DatePicker();
                var grid = new GridEX();
                var calendar = new CalendarCombo();
                var masked = new MaskedTextBox();
                var advance = new AdvanceCombo();
                var label = new Label();
                var panel = new Panel();
                panel.Controls.Add(text);
                var group = new GroupBox();
                group.Controls.Add(check);
                var split = new SplitContainer();
                split.Panel1.Controls.Add(combo);
                split.Panel2.Controls.AddRange(new Control[] { button, radio });
                // The page with TabVisible false checks that setReadOnly also reaches the controls
                // on tab pages that aren't shown.
                var tab = new UITab();
                var first = new UITabPage();
                var hidden = new UITabPage { TabVisible = false };
                first.Controls.Add(list);
                hidden.Controls.AddRange(new Control[] { date, grid });
                tab.TabPages.AddRange(new[] { first, hidden });
                using (Form form = Ui.Show(panel, group, split, tab, calendar, masked, advance, label))
                {
                    // The expected effect depends on the kind of control. A TextBox becomes
                    // ReadOnly but stays Enabled. The grid stays Enabled but loses AllowEdit and
                    // AllowAddNew. The Label is left as it was. Everything else is disabled,
                    // whether it sits in a Panel, a GroupBox, a SplitContainer panel or a UITab
                    // page.
                    FormControlManager.setReadOnly(form.Controls, true);
                    Assert.True(text.ReadOnly);
                    Assert.True(text.Enabled);
                    foreach (Control locked in new Control[] { check, combo, button, radio, list, date, calendar, masked, advance })
                        Assert.False(locked.Enabled, locked.GetType().Name);
                    Assert.Equal(InheritableBoolean.False, grid.AllowEdit);
                    Assert.Equal(InheritableBoolean.False, grid.AllowAddNew);
                    Assert.True(grid.Enabled);
                    Assert.True(label.Enabled);

                    // Passing false reverses each change, and the grid flags come back as
                    // InheritableBoolean.True.
                    FormControlManager.setReadOnly(form.Controls, false);
                    Assert.False(text.ReadOnly);
                    foreach (Control open in new Control[] { check, combo, button, radio, list, date, calendar, masked, advance })
                        Assert.True(open.Enabled, open.GetType().Name);
                    Assert.Equal(InheritableBoolean.True, grid.AllowEdit);
                    Assert.Equal(InheritableBoolean.True, grid.AllowAddNew);
                    // A null collection must be accepted without an exception.
                    FormControlManager.setReadOnly(null, true);
                }
            });
        }

        [Fact]
        public void ClearEmptiesDirectChildrenAndGroupBoxes()
        {
            Ui.Run(() =>
            {
                var text = new TextBox { Text = "a" };
                var check = new CheckBox { Checked = true };
                var combo = new ComboBox();
                combo.Items.AddRange(new object[] { "one", "two" });
                combo.SelectedIndex = 1;
                var empty = new ComboBox();
                var inGroup = new TextBox { Text = "b" };
                var group = new GroupBox();
                group.Controls.Add(inGroup);
                var inPanel = new TextBox { Text = "c" };
                var panel = new Panel();
                panel.Controls.Add(inPanel);
                using (Form form = Ui.Show(text, check, combo, empty, group, panel))
                {
                    // clearCtrls reaches direct children and the contents of a GroupBox, but the
                    // TextBox inside the Panel keeps "c". A ComboBox with items goes to index 0,
                    // while an empty one stays at -1.
                    FormControlManager.clearCtrls(form.Controls);
                    Assert.Equal("", text.Text);
                    Assert.False(check.Checked);
                    Assert.Equal(0, combo.SelectedIndex);
                    Assert.Equal(-1, empty.SelectedIndex);
                    Assert.Equal("", inGroup.Text);
                    Assert.Equal("c", inPanel.Text);
                }
            });
        }

        [Fact]
        public void ModelessDialogsComeBackOnTopBesideTheMainForm()
        {
            Ui.Run(() =>
            {
                // The primary screen's width is used below to push the main form past the right
                // edge.
                int screen = Screen.PrimaryScreen.Bounds.Width;
                using (var main = new Form { StartPosition = FormStartPosition.Manual, Bounds = new Rectangle(0, 0, 400, 300) })
                using (var dialog = new Form { StartPosition = FormStartPosition.Manual, Size = new Size(400, 200) })
                {
                    main.Show();
                    // The first call shows the hidden dialog and the second restores the minimized
                    // one to Normal; afterwards TopMost is false.
                    FormControlManager.showModelessOnTop(dialog);
                    Assert.True(dialog.Visible);
                    dialog.WindowState = FormWindowState.Minimized;
                    FormControlManager.showModelessOnTop(dialog);
                    Assert.Equal(FormWindowState.Normal, dialog.WindowState);
                    Assert.False(dialog.TopMost);
                    FormControlManager.showModelessOnTop(null);

                    // The main form spans 0 to 400, so the dialog's Left is 400 - 100 = 300. Its
                    // Top is main.Top plus the main form's title bar and border, taken as Height
                    // minus ClientRectangle.Height.
                    FormControlManager.setScreenDisplay(dialog, main);
                    Assert.Equal(main.Right - 100, dialog.Left);
                    Assert.Equal(main.Top + main.Height - main.ClientRectangle.Height, dialog.Top);
                    // main.Right becomes screen + 50, and Right - 100 would put the 400-wide
                    // dialog at screen - 50, past the edge; instead the expected Left is screen -
                    // 400, with the dialog's right edge on the screen edge.
                    main.Left = screen - 350;
                    FormControlManager.setScreenDisplay(dialog, main);
                    Assert.Equal(screen - 400, dialog.Left);
                    // A null dialog must be accepted without an exception.
                    FormControlManager.setScreenDisplay(null, main);
                }
            });
        }
    }

    public class FieldSettingTests
    {
        [Fact]
        public void SettingsSurviveTheBinarySerializer()
        {
            var setting = new FieldSetting("Price") { Visible = false, Width = 120, Font = new Font(FontFamily.GenericSerif, 10) };
            var stream = new MemoryStream();
            // BinaryFormatter only handles types marked serializable, so this round trip shows
            // that FieldSetting, its Font included, survives; the fonts are compared by value.
            new BinaryFormatter().Serialize(stream, setting);
            stream.Position = 0;
            var back = (FieldSetting)new BinaryFormatter().Deserialize(stream);
            Assert.Equal("Price", back.Name);
            Assert.False(back.Visible);
            Assert.Equal(120, back.Width);
            Assert.Equal(setting.Font, back.Font);
        }
    }
}

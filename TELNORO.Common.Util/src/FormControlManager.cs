/*
 * Static helpers for Windows Forms screens. setReadOnly walks a control tree and hands each leaf
 * to disableControls, which locks or unlocks it in a way that suits its type. clearCtrls resets
 * entry controls to blank or default values. The two window helpers bring a modeless dialog to the
 * front and place a dialog beside the main form. No state is kept between calls; every method
 * works only on the controls passed in.
 */
using System.Windows.Forms;
using Janus.Windows.GridEX;

using Janus.Windows.UI.Tab;
using Janus.Windows.CalendarCombo;

using TELNORO.Common.Controls;
using Janus.Windows.UI.Dock;


namespace TELNORO.Common.Util
{
	public class FormControlManager
	{
        #region "Methods"

        // Sets the read-only state of all controls in the collection, recursing into containers.
        public static void setReadOnly(Control.ControlCollection ctrls, bool readOnly)
        {
            if (ctrls == null || ctrls.Count == 0) return;
            foreach (Control ctrl in ctrls)
            {
                if (ctrl is Panel)
                {
                    Panel p = (Panel)ctrl;
                    setReadOnly(p.Controls, readOnly);
                }
                else if (ctrl is GroupBox)
                {
                    GroupBox gb = (GroupBox)ctrl;
                    setReadOnly(gb.Controls, readOnly);
                }
                else if (ctrl is SplitContainer)
                {
                    SplitContainer sc = (SplitContainer)ctrl;
                    setReadOnly(sc.Controls, readOnly);
                }
                else if (ctrl is SplitterPanel)
                {
                    SplitterPanel sp = (SplitterPanel)ctrl;
                    setReadOnly(sp.Controls, readOnly);
                }
                else if (ctrl is UITab)
                {
                    // The method recurses into each tab page's Controls, so controls on hidden
                    // pages are changed too, not only those on the selected page.
                    UITab tab = (UITab)ctrl;
                    UITabPageCollection tabpages = tab.TabPages;

                    for (int i = 0; i < tabpages.Count; i++)
                    {
                        setReadOnly(tab.TabPages[i].Controls, readOnly);
                    }
                }
                else
                {
                    disableControls(ctrl, readOnly);
                }
            }//for
        }

        /// <summary>
        /// Ends at the first matching type. A TextBox is set ReadOnly, so its text can still be
        /// selected and copied. A GridEX has editing and adding new rows switched off or on. Every
        /// other listed type is disabled through Enabled. Types not listed are left unchanged.
        /// </summary>
        private static void disableControls(Control con, bool readOnly)
        {
            if (con is TextBox)
            {
                TextBox t = (TextBox)con;
                t.ReadOnly = readOnly;
                return;
            }
            else if (con is CheckBox)
            {
                CheckBox chk = (CheckBox)con;
                chk.Enabled = !readOnly;
                return;
            }
            else if (con is ComboBox)
            {
                ComboBox cboCombo = (ComboBox)con;
                cboCombo.Enabled = !readOnly;
                return;
            }
            else if (con is Button)
            {
                Button btnctrl = (Button)con;
                btnctrl.Enabled = !readOnly;
                return;
            }
            else if (con is RadioButton)
            {
                RadioButton rbtn = (RadioButton)con;
                rbtn.Enabled = !readOnly;
                return;
            }
            else if (con is ListBox)
            {
                ListBox lstbox = (ListBox)con;
                lstbox.Enabled = !readOnly;
                return;
            }
            else if (con is DatePicker)
            {
                DatePicker dp = (DatePicker)con;
                dp.Enabled = !readOnly;
                return;
            }
            else if (con is GridEX)
            {
                GridEX ex = (GridEX)con;

                // Only AllowEdit and AllowAddNew are switched, so row deletion on the grid keeps
                // whatever setting it already had.
                if (readOnly)
                {
                    ex.AllowEdit = InheritableBoolean.False;
                    ex.AllowAddNew = InheritableBoolean.False;
                }
                else
                {
                    ex.AllowEdit = InheritableBoolean.True;
                    ex.AllowAddNew = InheritableBoolean.True;
                }
                return;
            }
            else if (con is CalendarCombo)
            {
                CalendarCombo cc = (CalendarCombo)con;
                cc.Enabled = !readOnly;
                return;
            }
            else if (con is MaskedTextBox)
            {
                MaskedTextBox mtb = (MaskedTextBox)con;
                mtb.Enabled = !readOnly;
                return;
            }
            else if (con is AdvanceCombo)
            {
                AdvanceCombo ac = (AdvanceCombo)con;
                ac.Enabled = !readOnly;
                return;
            }
        }

        // Clears the values of the controls in the specified collection.
        public static void clearCtrls(Control.ControlCollection ctrls)
        {
            // The method only descends into GroupBox children. Controls inside Panels, tabs or
            // split containers keep their values, and types not listed here, such as
            // MaskedTextBox, are not cleared.
            if (ctrls == null || ctrls.Count == 0) return;

            foreach (Control con in ctrls)
            {
                if (con is TextBox)
                {
                    con.Text = "";
                }
                else if (con is CheckBox)
                {
                    CheckBox chk = (CheckBox)con;
                    chk.Checked = false;
                }
                else if (con is GroupBox)
                {
                    GroupBox gb = (GroupBox)con;
                    clearCtrls(gb.Controls);
                }
                else if (con is ComboBox)
                {
                    ComboBox cboCombo = (ComboBox)con;
                    // A combo box is reset to its first item rather than to no selection. An empty
                    // combo box is skipped, because setting index 0 on it would be out of range.
                    if (cboCombo.Items.Count > 0)
                        cboCombo.SelectedIndex = 0;
                }

            }//for
        }

        /// <summary>
        /// Shows the dialog if it is hidden and restores it if minimized. Setting TopMost to true
        /// and then straight back to false raises the window above the others without leaving it
        /// pinned on top.
        /// </summary>
        public static void showModelessOnTop(Form dlg)
        {
            if (dlg == null) return;
            if (!dlg.Visible) dlg.Show();
            if (dlg.WindowState == FormWindowState.Minimized) dlg.WindowState = FormWindowState.Normal;
            dlg.TopMost = true;
            dlg.TopMost = false;
        }

        // Positions the dialog beside the main form, within the screen bounds.
        public static void setScreenDisplay(Form dlg, Form mainForm)
        {
            // The method returns early only when dlg is null, so mainForm must not be null. Only
            // the primary screen's bounds are used, even if the main form is on another monitor.
            if (dlg == null) return;
            int SCREEN_WIDTH;
            int SCREEN_HEIGHT = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height;
            SCREEN_WIDTH = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width;
            // The dialog normally overlaps the main form's right edge by a quarter of its own
            // width. Example: with a 1920 px screen, mainForm.Right at 1500 and a 600 px dialog,
            // 1500 + 600 - 150 = 1950 is more than 1920, so Left becomes 1920 - 600 = 1320 and the
            // dialog stays on screen.
            if (mainForm.Right + dlg.Width - (dlg.Width / 4) > SCREEN_WIDTH)
            {
                dlg.Left = (SCREEN_WIDTH - dlg.Width);
            }
            else
            {
                dlg.Left = mainForm.Right - (dlg.Width / 4);
            }
            // The outer height minus the client height is the height of the title bar and borders.
            // Adding it to mainForm.Top lines the dialog's top up with the top of the main form's
            // client area.
            dlg.Top = mainForm.Top + (mainForm.Height - mainForm.ClientRectangle.Height);
        }
        #endregion
    }
}

/*
 * Prints a Janus GridEX through a print preview dialog. The constructor creates the print
 * document, the preview dialog and a PageSettings object once. That PageSettings object becomes
 * the document's default page settings, and Portrait and Landscape later change it. A grid is
 * attached with gridEX or by the first Printselectedrecord call. The header setters and Print then
 * act on the same document, so settings made by one call remain for later previews.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using System.Drawing.Printing;
using Janus.Windows.GridEX;

namespace TELNORO.Common.Util
{
	public class PrintGrid
	{
		private GridEXPrintDocument mGridExPrintDoc;
		private PrintPreviewDialog mPrintPrevDialog;
        private PageSettings mPageSetting;
        #region "Constructor"
        public PrintGrid()
		{
			Initialize();
		}
        #endregion
        #region "Methods"

        // Initializes the print document and preview dialog.
        private void Initialize()
		{
			mGridExPrintDoc = new GridEXPrintDocument();
			mPrintPrevDialog = new PrintPreviewDialog();
            mPageSetting = new PageSettings();
            // Pages start in portrait orientation; Landscape() changes this same object.
            mPageSetting.Landscape = false;
			mGridExPrintDoc.DefaultPageSettings = mPageSetting;
			mPrintPrevDialog.AutoScrollMargin = new Size(0, 0);
			mPrintPrevDialog.AutoScrollMinSize = new Size(0, 0);
			mPrintPrevDialog.ClientSize = new Size(400, 300);
			// The preview dialog is bound to the shared print document, so any document settings
			// changed before ShowDialog appear in the preview.
			mPrintPrevDialog.Document = mGridExPrintDoc;
			mPrintPrevDialog.Enabled = true;
			mPrintPrevDialog.Name = "mPrintPrevDialog";
			mPrintPrevDialog.Visible = false;
		}

        // Assigns the grid to print.
        public void gridEX(GridEX gridobj)
		{
			// A null grid is ignored, which keeps the grid attached earlier.
			if(gridobj != null)
			{
				mGridExPrintDoc.GridEX = gridobj;
			}
		}

        // Applies the print settings and shows the preview of the selection.
        public void Printselectedrecord(GridEX printgrid, String title)
		{
            // printgrid is used only when no grid has been attached yet. Otherwise the previously
            // attached grid is printed and this argument is ignored.
            if (mGridExPrintDoc.GridEX == null)
                mGridExPrintDoc.GridEX = printgrid;

			// AutoSizeColumns resizes the columns of the on-screen grid itself, not only the
			// printed copy.
			mGridExPrintDoc.GridEX.AutoSizeColumns();
			mGridExPrintDoc.PageHeaderCenter = title;
			// Only the grid's selected rows are printed, and the title replaces any centre header
			// set before.
			mGridExPrintDoc.PrinterSettings.PrintRange = PrintRange.Selection;
            mGridExPrintDoc.FitColumns = FitColumnsMode.SizingColumns;
			mGridExPrintDoc.ExpandFarColumn = true;
			mGridExPrintDoc.CardColumnsPerPage = 1;
			mPrintPrevDialog.SetBounds(20, 20, 350, 200);
			mPrintPrevDialog.UseAntiAlias = true;
			// The preview is shown modally, so this call returns only after the dialog is closed.
			mPrintPrevDialog.ShowDialog();
		}

        // Shows the print preview.
        public void Print()
		{
            // Nothing is shown until a grid has been attached through gridEX or
            // Printselectedrecord.
            if (mGridExPrintDoc.GridEX != null)
            {
                mPrintPrevDialog.ShowDialog();
            }
		}

        // Sets the page orientation to portrait.
        public void Portrait()
		{
			if(mPageSetting != null)
			{
				mPageSetting.Landscape = false;
			}
		}

        // Sets the page orientation to landscape.
        public void Landscape()
		{
			if(mPageSetting != null)
			{
				mPageSetting.Landscape = true;
			}
		}

        // Sets the centered page header.
        public void PageHeaderCenter(string title)
		{
			if(mGridExPrintDoc != null)
			{
				mGridExPrintDoc.PageHeaderCenter = title;
			}
		}

        // Sets the left page header.
        public void PageHeaderLeft(string title)
		{
			if(mGridExPrintDoc != null)
			{
				mGridExPrintDoc.PageHeaderLeft = title;
			}
		}

        // Sets the right page header.
        public void PageHeaderRight(string title)
		{
			if(mGridExPrintDoc != null)
			{
				mGridExPrintDoc.PageHeaderRight = title;
			}
		}
        #endregion
    }
}

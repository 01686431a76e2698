/*
 * Holds one field's display settings: its name, width, font and visibility. The font defaults to
 * the generic sans-serif family at size 8, visibility defaults to true, and the name comes from
 * the constructor.
 */
using System;
using System.Drawing;

namespace TELNORO.Common.Util
{
	[Serializable]
	public class FieldSetting
	{

		private int mWidth;

		public FieldSetting(string name)
		{
			mName = name;
		}

		public Font Font
		{
			get
			{
				return mMyFont;
			}
			set
			{
				mMyFont = value;
			}
		}

		public bool Visible
		{
			get
			{
				return mVisible;
			}
			set
			{
				mVisible = value;
			}
		}

		public string Name
		{
			get {return mName;}
			set {mName = value;}
		}

		public int Width
		{
			get {return mWidth;}
			set {mWidth = value;}
		}
		
		private Font mMyFont = new Font(FontFamily.GenericSansSerif,8);
		private bool mVisible = true;
		private string mName = String.Empty;
	}
}

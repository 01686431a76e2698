/*
 * Converts values that may be null or database NULL into plain .NET types, returning a fixed
 * fallback for those cases instead of throwing. The reader methods check IsDBNull at a column
 * position before reading it. The object methods treat null, DBNull.Value and, for most targets, a
 * zero-length string as missing, then hand anything else to Convert, which can still throw on
 * input it cannot convert.
 */
using System;
using System.Data;

namespace TELNORO.Common.Util
{
	public class SafeConvert
	{
		/// <summary>
		/// Strings that safeToBoolean treats as true after upper-casing; every other non-empty
		/// string counts as false.
		/// </summary>
		const string STRING_TRUE = "TRUE";
		const string STRING_T = "T";
		const string STRING_1 = "1";

		public static string safeString(IDataReader reader, int pos, string alternative)
		{
			if (!reader.IsDBNull(pos))
			{
				return reader.GetString(pos);
			}
			else
			{
				return alternative;
			}
		}

		public static decimal safeDecimal(IDataReader reader, int pos, decimal alternative)
		{
			if (!reader.IsDBNull(pos))
			{
				return reader.GetDecimal(pos);
			}
			else
			{
				return alternative;
			}
		}

		/// <summary>
		/// Returns DateTime.MinValue for a database NULL because a DateTime cannot be null;
		/// safeToDateTime uses the same sentinel.
		/// </summary>
		public static DateTime safeDateTime(IDataReader reader, int pos)
		{
			if (!reader.IsDBNull(pos))
			{
				return reader.GetDateTime(pos);
			}
			else
			{
				return DateTime.MinValue;
			}
		}

		public static string safeToString(object obj)
		{
			if (obj == null)
			{
				return System.String.Empty;
			}
			else if (obj == DBNull.Value)
			{
				return System.String.Empty;
			}
			else
			{
				return Convert.ToString(obj);
			}
		}

		public static Int16 safeToInt16(object obj)
		{
			if (obj == null)
			{
				return (Int16) 0;
			}
			else if (obj == DBNull.Value)
			{
				return (Int16) 0;
			}
			else if ((obj.GetType() == typeof(string)) && (Convert.ToString(obj).Length == 0))
			{
				return(Convert.ToInt16(0));
			}
			else
			{
				return Convert.ToInt16(obj);
			}
		}

		public static int safeToInt(object obj)
		{
			return safeToInt(obj, 0); 
		}

		/// <summary>
		/// The default replaces only null, DBNull.Value and an empty string. Input that is present
		/// but cannot be converted, such as "abc", still throws from Convert.ToInt32, and a double
		/// 3.7 is rounded to 4.
		/// </summary>
		public static int safeToInt(object obj, int defaultFailReturnValue)
		{
			if (obj == null)
			{
				return defaultFailReturnValue;
			}
			else if (obj == DBNull.Value)
			{
				return defaultFailReturnValue;
			}
			else if ((obj.GetType() == typeof(string)) && (Convert.ToString(obj).Length == 0))
			{
				return defaultFailReturnValue;
			}
			else
			{
				return Convert.ToInt32(obj);
			}
		}

		public static Int64 safeToInt64(object obj)
		{
			
			if (obj == null)
			{
				return (Int64) 0;
			}
			else if (obj == DBNull.Value)
			{
				return (Int64) 0;
			}
			else if ((obj.GetType() == typeof(string)) && (Convert.ToString(obj).Length == 0))
			{
				return(Convert.ToInt64(0));
			}
			else
			{
				return Convert.ToInt64(obj);
			}
		}

		public static double safeToDouble(object obj)
		{
			if (obj == null)
			{
				return 0;
			}
			else if (obj == DBNull.Value)
			{
				return 0;
			}
			else if ((obj.GetType() == typeof(string)) && (Convert.ToString(obj).Length == 0))
			{
				return 0;
			}
			else
			{
				return Convert.ToDouble(obj);
			}

		}

		/// <summary>
		/// Behaves the same as safeToInt64, returning 0 for missing input.
		/// </summary>
		public static Int64 safeToLong(object obj)
		{
			if (obj == null)
			{
				return 0;
			}
			else if (obj == DBNull.Value)
			{
				return 0;
			}
			else if ((obj.GetType() == typeof(string)) && (Convert.ToString(obj).Length == 0))
			{
				return 0;
			}
			else
			{
				return Convert.ToInt64(obj);
			}

		}
		
		public static Decimal safeToDecimal(object obj)
		{
			if (obj == null)
			{
				return 0;
			}
			else if (obj == DBNull.Value)
			{
				return 0;
			}
			else if ((obj.GetType() == typeof(string)) && (Convert.ToString(obj).Length == 0))
			{
				return 0;
			}
			else
			{
				return Convert.ToDecimal(obj);
			}
		}

		public static float safeToFloat(object obj)
		{
			return safeToFloat(obj, 0);
		}

		/// <summary>
		/// As with safeToInt, the default covers only missing or empty input, not a failed
		/// conversion.
		/// </summary>
		public static float safeToFloat(object obj, float defaultFailReturnValue)
		{
			if (obj == null)
			{
				return defaultFailReturnValue;
			}
			else if (obj == DBNull.Value)
			{
				return defaultFailReturnValue;
			}
			else if ((obj.GetType() == typeof(string)) && (Convert.ToString(obj).Length == 0))
			{
				return defaultFailReturnValue;
			}
			else
			{
				return Convert.ToSingle(obj);
			}
		}
		
		public static DateTime safeToDateTime(object obj)
		{
			if (obj == null)
			{
				return DateTime.MinValue;
			}
			else if (obj == DBNull.Value)
			{
				return DateTime.MinValue;
			}
			else
			{
                DateTime result = System.DateTime.MinValue;
                // TryParse works on the text form of any value; a string it cannot read, such as
                // "tomorrow", returns the MinValue that TryParse leaves in result rather than
                // throwing.
                if (!DateTime.TryParse(obj.ToString(), out result))
                {
                    return result;
                }
                else
                {
                    return Convert.ToDateTime(obj);
                }
			}
		}

		public static Boolean safeToBoolean(object obj)
		{
			if (obj == null)
			{
				return false;
			}
			else if (obj == DBNull.Value)
			{
				return false;
			}
			else if (obj.GetType() == typeof(string))
			{
				if (Convert.ToString(obj).Length == 0)
				{
					return false;
				}
				else
				{
					if ((obj.ToString().ToUpper().Equals(STRING_TRUE)) ||
						(obj.ToString().ToUpper().Equals(STRING_T)) ||
						(obj.ToString().ToUpper().Equals(STRING_1)))
					{
						return true;
					}
					else
					{
						return false;
					}
				}
			}
			else
			{
				// Other types go to Convert.ToBoolean, where a number is true when it is non-zero:
				// 2 gives true and 0 gives false.
				return Convert.ToBoolean(obj);
			}
		}
	}
}

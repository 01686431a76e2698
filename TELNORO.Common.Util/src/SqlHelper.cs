using System;
using System.Text;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;

namespace TELNORO.Common.Util
{
	/// <summary>
	/// SqlHelper utility class.
	/// It is always the SQL Server TELNORO DATE_FORMAT that is used whendoing
	/// the date conversion because this always works with both Sql Server and Oracle
	/// </summary>
	public class SQLHelper
	{
        
		#region Properties
		public static MyDBType DBType
		{
			get{ return _myDBType;}
			
			set{ _myDBType = value;}
		}
		public static DateTimeFormat DateTimeFormat
		{
			get{ return _DateTimeFormat;}
			
			set{ _DateTimeFormat = value;}
		}
		#endregion
		
		
		#region constant
		private const string SQL_CHAR_LIKE_EXPRESSION = "UPPER({0}) LIKE '%{1}%'";
		private const string SQL_OR = " OR ";
		private const string SQL_EQUAL = " = ";
		private const string SQL_NOT_EQUAL = " <> ";
		private const string SQL_IN = " IN ";
		private const string SQL_NOT_IN = " NOT IN ";
		private const string SQL_CHAR_VALUE_EXPRESSION = "'{0}'";
		private const string SQL_NULL = "NULL";
		private const string LEFT_PARANTHESIS = "(";
		private const string RIGHT_PARANTHESIS = ")";
		private const char EMPTY_SPACE = ' ';
		private const string SQL_QUOTE = "\'";
		private const string SQL_QUOTE_X2 = "\'\'";
		private const string SINGLE_SPACE = " ";

		#endregion
		
		#region fields
		/// <summary>
		/// Numbers are written with en-US formatting so the decimal mark is always ".", whatever
		/// the user's culture.
		/// </summary>
		private static CultureInfo mTelnoroCultureInfo = new CultureInfo("en-US");
		
		/// <summary>
		/// Oracle by default; the public setter changes the dialect for every caller, since the
		/// field is static.
		/// </summary>
		private static MyDBType _myDBType = MyDBType.Oracle;	// the DB that SQL should handle
		private static DateTimeFormat _DateTimeFormat = DateTimeFormat.LongDateTime;
		
		const string TELNORO_DATE_FORMAT_LONG = "yyyy-MM-dd HH:mm:ss";
		const string TELNORO_DATE_FORMAT_SHORT = "yyyy-MM-dd";
		const string TELNORO_TIME_FORMAT = "HH:mm:ss";
		
		const string MSSQL_DATE_FORMAT = "CONVERT(DATETIME, '{0}', 120)";
		const string ORACLE_DATE_FORMAT = "TO_DATE('{0}', 'YYYY-MM-DD HH24:MI:SS')";
		const string ORACLE_TIME_FORMAT = "TO_DATE('{0}', 'HH24:MI:SS')";
		const string DBSQL_CULTURE_NAME = "en-US";

		#endregion
		
		
		/// <summary>
		/// build string to get the TelnoRo_SQL_Operation
		/// </summary>
		private static string getSqlOperation(SqlOperation operationType)
		{
			return getSqlOperation(operationType, false);
		}
		/// <summary>
		/// build string to the TelnoRo_SQL_Operation
		/// </summary>
		private static string getSqlOperation(SqlOperation operationType, bool hasMultiValue)
		{
			switch (operationType)
			{
			case SqlOperation.Equal :
				return (!hasMultiValue) ? SQL_EQUAL : SQL_IN;
			case SqlOperation.LessThan :
				return " < ";
			case SqlOperation.LessThanEqual :
				return " <= ";
			case SqlOperation.MoreThan :
				return " > ";
			case SqlOperation.MoreThanEqual :
				return " >= ";
			case SqlOperation.NotEqual :
				return (!hasMultiValue) ? SQL_NOT_EQUAL : SQL_NOT_IN;
			default :
				return string.Empty;
			}
		}
		
		#region build methods

		/// <summary>
		/// build string of SQL to get the appropriate cmp
		/// </summary>
		/// <param name="fieldName">the field that want to find ,string as empty</param>
		/// <param name="stringItems">the value of the field</param>
		public static string buildLikeStmt(string fieldName, string stringItems)
		{
			if (string.IsNullOrEmpty(fieldName))
			{
				throw new System.NullReferenceException("parameter fieldName is null or empty in\r\n" +
					"buildLikeStmt(string fieldName, string stringItems)");
			}
			if (string.IsNullOrEmpty(stringItems))
			{
				throw new System.NullReferenceException("parameter stringItems is null or empty in\r\n" +
					"buildLikeStmt(string fieldName, string stringItems)");
			}

			bool hasOrRelation = false;
			StringBuilder strBuilder = new StringBuilder();
			
			strBuilder.Append(LEFT_PARANTHESIS);
			foreach (string value in stringItems.Split(EMPTY_SPACE))
			{
				if (!string.IsNullOrEmpty(value))
				{
					if (hasOrRelation)
					{
						strBuilder.Append(SQL_OR);
					}
					// Each space-separated word gives its own OR term; "ab  cd" gives "(UPPER(f)
					// LIKE '%AB%' OR UPPER(f) LIKE '%CD%')". Quotes are doubled, but % and _ are
					// not escaped and act as wildcards.
					strBuilder.AppendFormat(SQL_CHAR_LIKE_EXPRESSION, fieldName, value.ToUpper().Replace(SQL_QUOTE, SQL_QUOTE_X2));
					hasOrRelation = true;
				}
			}
			strBuilder.Append(RIGHT_PARANTHESIS);
			
			return strBuilder.ToString();
		}
		/// <summary>
		/// build string of SQL to get the appropriate cmp
		/// </summary>
		/// <param name="fieldName">the field that want to find ,string as empty</param>
		/// <param name="stringItems">the value list of the field</param>
		public static string buildLikeStmt(string fieldName, List<string> stringItems)
		{
			if (string.IsNullOrEmpty(fieldName))
			{
				throw new System.NullReferenceException("parameter fieldName is null or empty in\r\n" +
					"buildLikeStmt(string fieldName, List<string> stringItems)");
			}
			// A null list throws from Count before this check; null and blank entries are skipped.
			if (stringItems.Count <= 0)
			{
				throw new System.NullReferenceException("parameter stringItems is null or empty in\r\n" +
					"buildLikeStmt(string fieldName, List<string> stringItems)");
			}
			
			bool hasOrRelation = false;
			StringBuilder strBuilder = new StringBuilder();
			
			strBuilder.Append(LEFT_PARANTHESIS);
			foreach (string value in stringItems)
			{
				if (string.IsNullOrWhiteSpace(value)) continue;
				if (hasOrRelation)
				{
					strBuilder.Append(SQL_OR);
				}
					strBuilder.AppendFormat(SQL_CHAR_LIKE_EXPRESSION, fieldName, value.Trim().ToUpper().Replace(SQL_QUOTE, SQL_QUOTE_X2));
					hasOrRelation = true;
			}
			strBuilder.Append(RIGHT_PARANTHESIS);
			
			return strBuilder.ToString();
		}
		/// <summary>
		/// build string of SQL to get the appropriate cmp
		/// </summary>
		/// <param name="fieldName">the field that want to find ,string as empty</param>
		/// <param name="operationType">SqlOperation</param>
		/// <param name="value">the value of the field</param>
		public static string buildCriteria(string fieldName, SqlOperation operationType, object value)
		{
			if (string.IsNullOrEmpty(fieldName))
			{
				throw new System.NullReferenceException("parameter fieldName is null or empty in\r\n" +
					"buildCriteria(string fieldName, SqlOperation operationType, object value)");
			}
			if (value == null)
			{
				throw new System.NullReferenceException("parameter value is null or empty in\r\n" +
					"buildCriteria(string fieldName, SqlOperation operationType, object value)");
			}
			
			StringBuilder strBuilder = new StringBuilder();
			
			strBuilder.Append(fieldName);
			strBuilder.Append(getSqlOperation(operationType, false));
			strBuilder.Append(toSQLValue(value));
			
			return strBuilder.ToString();
		}
		/// <summary>
		/// build string to get the TelnoRo_SQL_Operation
		/// </summary>
		/// <param name="fieldName">the field that want to find ,string as empty</param>
		/// <param name="operationType">SqlOperation</param>
		/// <param name="valueList">the values of the field</param>
		public static string buildCriteria(string fieldName, SqlOperation operationType, IList valueList)
		{
			if (string.IsNullOrEmpty(fieldName))
			{
				throw new System.NullReferenceException("parameter fieldName is null or empty in\r\n" +
					"buildCriteria(string fieldName, SqlOperation operationType, IList valueList)");
			}
			// One value gives "=" or "<>" and more than one gives IN or NOT IN; for example {1,2}
			// with Equal gives "f IN (1,2)".
			if (valueList == null || valueList.Count <= 0)
			{
				throw new System.NullReferenceException("parameter objectList is null or empty in\r\n" +
					"buildCriteria(string fieldName, SqlOperation operationType, IList valueList)");
			}

			bool hasMultiValue = valueList.Count > 1;
			StringBuilder strBuilder = new StringBuilder();
			
			strBuilder.Append(fieldName);
			strBuilder.Append(getSqlOperation(operationType, hasMultiValue));
			if (hasMultiValue)
			{
				strBuilder.Append(LEFT_PARANTHESIS);
				foreach (object value in valueList)
				{
					strBuilder.Append(toSQLValue(value));
					strBuilder.Append(",");
				}
				// Drops the trailing comma left after the last value.
				strBuilder.Remove(strBuilder.Length - 1, 1);
				strBuilder.Append(RIGHT_PARANTHESIS);
			}
			else
			{
				strBuilder.Append(toSQLValue(valueList[0]));
			}

			return strBuilder.ToString();
		}
		/// <summary>
		/// build string of SQL to get the appropriate cmp
		/// </summary>
		/// <param name="fieldName">the field that want to find ,string as empty</param>
		/// <param name="operationType">SqlOperation</param>
		/// <param name="value">value is timestamp</param>
		public static string buildCriteriaDateTime(string fieldName, SqlOperation operationType, DateTime value)
		{

			return buildCriteriaDateTime(fieldName, operationType, value, SQLHelper._DateTimeFormat, 
                                        SQLHelper._myDBType);
		}
		/// <summary>
		/// build string of SQL to get the appropriate cmp
		/// </summary>
		/// <param name="fieldName">the field that want to find ,string as empty</param>
		/// <param name="operationType">SqlOperation</param>
		/// <param name="value">value is timestamp</param>
		/// <param name="dbType">DB</param>
		public static string buildCriteriaDateTime(string fieldName, SqlOperation operationType, DateTime value, MyDBType dbType)
		{

			return buildCriteriaDateTime(fieldName, operationType, value, SQLHelper._DateTimeFormat, dbType);
		}
		/// <summary>
		/// build string of SQL to get the appropriate cmp
		/// </summary>
		/// <param name="fieldName">the field that want to find ,string as empty</param>
		/// <param name="operationType">SqlOperation</param>
		/// <param name="value">value is timestamp</param>
		/// <param name="format">DateTimeFormat</param>
		public static string buildCriteriaDateTime(string fieldName, SqlOperation operationType, DateTime value, DateTimeFormat format)
		{
			return buildCriteriaDateTime(fieldName, operationType, value, format, SQLHelper._myDBType);
		}
		/// <summary>
		/// build string of SQL to get the appropriate cmp
		/// </summary>
		/// <param name="fieldName">the field that want to find ,string as empty</param>
		/// <param name="operationType">SqlOperation</param>
		/// <param name="value">value is timestamp</param>
		/// <param name="format">DateTimeFormat</param>
		/// <param name="dbType">DB</param>
		public static string buildCriteriaDateTime(string fieldName, SqlOperation operationType, DateTime value, DateTimeFormat format, MyDBType dbType)
		{
			if (string.IsNullOrEmpty(fieldName))
			{
				throw new System.NullReferenceException("parameter fieldName is null or empty in\r\n" +
					"buildCriteria(string fieldName, SqlOperation operationType, object value)");
			}
			
			StringBuilder strBuilder = new StringBuilder();
			
			strBuilder.Append(fieldName);
			strBuilder.Append(getSqlOperation(operationType, false));
			
			// The database is handed to toSQLValue, so the shared DBType is left as it is.
			// A format outside these three cases appends no value, leaving only the field and the
			// operator.
			switch (format)
			{
				case DateTimeFormat.LongDateTime :
					strBuilder.Append(toSQLValue(value, TELNORO_DATE_FORMAT_LONG,dbType));
					break;
				case DateTimeFormat.ShortDateTime :
					strBuilder.Append(toSQLValue(value, TELNORO_DATE_FORMAT_SHORT,dbType));
					break;
				case DateTimeFormat.Time :
					strBuilder.Append(toSQLValue(value, TELNORO_TIME_FORMAT,dbType));
					break;
			}
			
			return strBuilder.ToString();
		}
		#endregion
		
		#region toSQLValue methods
		public static string toSQLValue(object input)
		{
			string formatString = string.Empty;
			// Input must not be null, since GetType is called on it.
			if (input.GetType() == typeof (DateTime))
			{
				formatString = TELNORO_DATE_FORMAT_LONG;
			}
			return toSQLValue(input, formatString);
		}
		public static string toSQLValue(object input, MyDBType dbType)
		{
			string formatString = string.Empty;
			if (input.GetType() == typeof (DateTime))
			{
				formatString = TELNORO_DATE_FORMAT_LONG;
			}
			return toSQLValue(input, formatString, dbType);
		}
		public static string toSQLValue(object input, string customFormat)
		{
			return toSQLValue(input, customFormat, _myDBType);
		}
		public static string toSQLValue(object input, string customFormat, MyDBType dbType)
		{
			TypeCode valueTypeCode = Type.GetTypeCode(input.GetType());
			bool hasFormat = !string.IsNullOrEmpty(customFormat);
			
			switch (valueTypeCode)
			{
				case TypeCode.String :
					string temp = Convert.ToString(input);
					if (string.IsNullOrEmpty(temp))
					{
						return SQL_NULL;
					}
					// Quotes are doubled, so O'Brien becomes 'O''Brien'; an empty string becomes
					// NULL, not ''.
					return string.Format(SQL_CHAR_VALUE_EXPRESSION, temp.Replace(SQL_QUOTE, SQL_QUOTE_X2));
				case TypeCode.Byte :
				case TypeCode.Int16 :
					Int16 int16Value = Convert.ToInt16(input);
					if (hasFormat)
					{
						// A custom format is written in en-US too.
						return int16Value.ToString(customFormat, mTelnoroCultureInfo);
					}
					return int16Value.ToString(mTelnoroCultureInfo.NumberFormat);
				case TypeCode.Boolean :
				case TypeCode.Int32 :
					Int32 int32Value = Convert.ToInt32(input);
					if (hasFormat)
					{
						return int32Value.ToString(customFormat, mTelnoroCultureInfo);
					}
					return int32Value.ToString(mTelnoroCultureInfo.NumberFormat);
				case TypeCode.Int64 :
					Int64 int64Value = Convert.ToInt64(input);
					if (hasFormat)
					{
						return int64Value.ToString(customFormat, mTelnoroCultureInfo);
					}
					return int64Value.ToString(mTelnoroCultureInfo.NumberFormat);
				case TypeCode.Double :
					Double doubleValue = Convert.ToDouble(input);
					if (hasFormat)
					{
						return doubleValue.ToString(customFormat, mTelnoroCultureInfo);
					}
					return doubleValue.ToString(mTelnoroCultureInfo.NumberFormat);
				case TypeCode.Single :
				case TypeCode.Decimal :
					Decimal decimalValue = Convert.ToDecimal(input);
					if (hasFormat)
					{
						return decimalValue.ToString(customFormat, mTelnoroCultureInfo);
					}
					return decimalValue.ToString(mTelnoroCultureInfo.NumberFormat);
				case TypeCode.DateTime :
					DateTime datetimeValue = Convert.ToDateTime(input);
					// MinValue means no date, matching what SafeConvert returns for missing dates.
					if (datetimeValue == DateTime.MinValue)
					{
						return SQL_NULL;
					}
					switch (dbType)
					{
						case MyDBType.Oracle:
							// The same text goes to both databases; a short format still fits the
							// Oracle date mask or style 120, and a time-only one takes a time mask.
							return string.Format(customFormat == TELNORO_TIME_FORMAT ? ORACLE_TIME_FORMAT : ORACLE_DATE_FORMAT, datetimeValue.ToString(customFormat, mTelnoroCultureInfo));
						default:
							return string.Format(MSSQL_DATE_FORMAT, datetimeValue.ToString(customFormat, mTelnoroCultureInfo));
					}
				// Types not listed, such as char or unsigned integers, become NULL instead of
				// raising an error; a bool is written as 1 or 0.
				default :
					return SQL_NULL;
			}
		}
		#endregion
	}
}

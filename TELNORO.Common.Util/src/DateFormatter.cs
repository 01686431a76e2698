/*
 * Converts between DateTime values and fixed, zero-padded text layouts ("YYYY-MM-DD HH:MM:SS" and
 * "YYYY-MM-DD"), tick counts and database values that may be null. The now* methods read local
 * time and format it the same way as makeDateTime and makeDate. As a result, their output parses
 * back through dateFromString or passes isValidDateString. Parsing splits on the delimiter
 * constants and checks length and piece counts instead of using a format parser.
 */
using System;
using System.Text.RegularExpressions;

namespace TELNORO.Common.Util
{
    public class DateFormatter
    {
        const string DATE_VAL_DELIM = "-";
        const string TIME_VAL_DELIM = ":";
        const string DATE_TIME_SEPARATOR = " ";
        /// <summary>
        /// YYYY-MM-DD HH:MM:SS has 19 characters, and YYYY-MM-DD has 10.
        /// </summary>
        const int EXPECTED_DATETIME_FORMAT_LENGTH = 19;
        const int EXPECTED_DATE_FORMAT_LENGTH = 10;

        public static DateTime toDateTime(object o)
        {
            // Database nulls map to DateTime.MinValue instead of throwing, so callers detect a
            // missing value by comparing with MinValue.
            if (o == null || o == DBNull.Value)
            {
                return DateTime.MinValue;
            }
            else
            {
                return Convert.ToDateTime(o);
            }
        }

        public static string nowDateTime()
        {
            DateTime now = DateTime.Now;
            string nowStr = String.Format("{0:D4}-{1:D2}-{2:D2} {3:D2}:{4:D2}:{5:D2}", 
                                            now.Year, now.Month, now.Day, now.Hour, now.Minute, now.Second);
            return nowStr;
        }

        public static string nowDate()
        {
            DateTime now = DateTime.Now;
            string nowStr = String.Format("{0:D4}-{1:D2}-{2:D2}",
                                            now.Year, now.Month, now.Day);
            return nowStr;
        }

        public static string nowDateTimeDense()
        {
            DateTime now = DateTime.Now;
            string nowStr = String.Format("{0:D4}{1:D2}{2:D2} {3:D2}{4:D2}{5:D2}", 
                                            now.Year, now.Month, now.Day, now.Hour, now.Minute, now.Second);
            return nowStr;
        }

        public static DateTime dateFromString(string s)
        {
            // A null s throws NullReferenceException at the Length check.
            if (s == String.Empty ||
                s.Length == 0 ||
                s.Length != EXPECTED_DATETIME_FORMAT_LENGTH)
            {   // return invalid
                throw new Exception("Invalid input to dateFromString. Should be on format YYYY-MM-DD HH:MM:SS");
            }

            // A 19-character string without a space leaves str with one element, so str[1] throws
            // IndexOutOfRangeException rather than the format exception.
            string[] str = Regex.Split(s, DATE_TIME_SEPARATOR);
            string[] strdate = Regex.Split(str[0], DATE_VAL_DELIM);
            string[] strtime = Regex.Split(str[1], TIME_VAL_DELIM);

            if (strdate.Length == 3 &&
                strtime.Length == 3)
            {
                // Out-of-range pieces such as month 13 make the constructor throw
                // ArgumentOutOfRangeException, and non-numeric pieces make Convert.ToInt32 throw
                // FormatException.
                DateTime ret = new DateTime(Convert.ToInt32(strdate[0]), Convert.ToInt32(strdate[1]), Convert.ToInt32(strdate[2]),
                                            Convert.ToInt32(strtime[0]), Convert.ToInt32(strtime[1]), Convert.ToInt32(strtime[2]));
                return ret;
            }
            throw new Exception("Failed to parse " + s + " properly in dateFromString. Should be on format YYYY-MM-DD HH:MM:SS");
        }

        public static string makeDateTime(DateTime date)
        {
            String s = String.Format("{0:D4}-{1:D2}-{2:D2} {3:D2}:{4:D2}:{5:D2}",
                                            date.Year, date.Month, date.Day, date.Hour, date.Minute, date.Second);
            return s;
        }

        public static string makeDate(DateTime date)
        {
            String s = String.Format("{0:D4}-{1:D2}-{2:D2}",
                                            date.Year, date.Month, date.Day);
            return s;
        }

        public static bool isValidDateString(string dateString)
        {
            // The pattern is unanchored, but with exactly 10 characters it must cover the whole
            // string. Day 30 of month 02 passes it and is rejected by the constructor below.
            if (dateString.Length != EXPECTED_DATE_FORMAT_LENGTH ||
                !Regex.IsMatch(dateString, @"\d{4}\-\d{2}\-\d{2}"))
            {   // return invalid
                return false;
            }

            string[] strdate = Regex.Split(dateString, DATE_VAL_DELIM);

            if (strdate.Length != 3)
            {
                return false;
            }

            try
            {
                // Building the DateTime checks calendar ranges, leap years included, and the value
                // itself is discarded.
                DateTime ret = new DateTime(Convert.ToInt32(strdate[0]), Convert.ToInt32(strdate[1]), Convert.ToInt32(strdate[2]));
            }
            catch(Exception)
            {
                return false;
            }

            return true;
        }

        public static DateTime dateFromTicks(string stringTicks)
        {
            if (string.IsNullOrEmpty(stringTicks))
            {
                throw new Exception("No valid date ticks provided to convert to a DateTime");
            }

            long ticks = 0;
            if (!long.TryParse(stringTicks, out ticks))
            {
                throw new Exception("Not a valid date-time Ticks value. Cannot convert to a DateTime");
            }

            // MinValue has zero ticks, so this equals new DateTime(ticks). Negative or too-large
            // ticks make Add throw ArgumentOutOfRangeException.
            DateTime ret = DateTime.MinValue;
            return ret.Add(new TimeSpan(ticks));
        }
    }
}

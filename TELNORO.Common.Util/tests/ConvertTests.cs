/*
 * Tests for the SafeConvert, DateFormatter, Base64Wrapper and VersionIncrementer helpers call them
 * with fixed inputs and compare the results or exception messages. Each fact builds its own
 * inputs. Only the reader test carries state from one group of asserts to the next: a data reader
 * whose position moves forward between them. The cases cover missing values (null, DBNull and the
 * empty string), round trips between dates and strings or ticks, date format checks, and the carry
 * rules of version numbering.
 */
using System;
using System.Data;
using Xunit;

namespace TELNORO.Common.Util.Tests
{
    public class SafeConvertTests
    {
        [Fact]
        public void ValuesConvertAndNullDbNullAndEmptyGiveTheDefault()
        {
            // Only null and DBNull are checked here for safeToString and safeToDateTime; the empty
            // string is tried only with the numeric and boolean converters below.
            foreach (object missing in new object[] { null, DBNull.Value })
            {
                Assert.Equal("", SafeConvert.safeToString(missing));
                Assert.Equal(DateTime.MinValue, SafeConvert.safeToDateTime(missing));
            }
            // For every numeric and boolean converter the empty string counts as missing, just as
            // null and DBNull do, and gives zero or false.
            foreach (object missing in new object[] { null, DBNull.Value, "" })
            {
                Assert.Equal(0, SafeConvert.safeToInt16(missing));
                Assert.Equal(0, SafeConvert.safeToInt(missing));
                // An optional second argument replaces the default zero, so a missing value gives
                // -1 here and 2.5f for safeToFloat.
                Assert.Equal(-1, SafeConvert.safeToInt(missing, -1));
                Assert.Equal(0L, SafeConvert.safeToInt64(missing));
                Assert.Equal(0.0, SafeConvert.safeToDouble(missing));
                Assert.Equal(0L, SafeConvert.safeToLong(missing));
                Assert.Equal(0m, SafeConvert.safeToDecimal(missing));
                Assert.Equal(0f, SafeConvert.safeToFloat(missing));
                Assert.Equal(2.5f, SafeConvert.safeToFloat(missing, 2.5f));
                Assert.False(SafeConvert.safeToBoolean(missing));
            }
            // Present values pass through, across types too: 1.5m to the double 1.5, 1.25 to the
            // decimal 1.25, and 9000000000, which is beyond Int32 range, to a long.
            Assert.Equal("12", SafeConvert.safeToString(12));
            Assert.Equal(12, SafeConvert.safeToInt16("12"));
            Assert.Equal(12, SafeConvert.safeToInt("12", -1));
            Assert.Equal(9000000000L, SafeConvert.safeToInt64("9000000000"));
            Assert.Equal(9000000000L, SafeConvert.safeToLong(9000000000L));
            Assert.Equal(1.5, SafeConvert.safeToDouble(1.5m));
            Assert.Equal(1.25m, SafeConvert.safeToDecimal(1.25));
            Assert.Equal(1.5f, SafeConvert.safeToFloat(1.5));
            Assert.Equal(new DateTime(2024, 1, 31), SafeConvert.safeToDateTime(new DateTime(2024, 1, 31)));
            // Unparsable text behaves differently by target: safeToDateTime falls back to
            // DateTime.MinValue, while safeToInt lets a FormatException escape.
            Assert.Equal(DateTime.MinValue, SafeConvert.safeToDateTime("not a date"));
            Assert.Throws<FormatException>(() => SafeConvert.safeToInt("x"));
        }

        [Fact]
        public void BooleansFromTextAndNumbers()
        {
            // The strings "true", "t" and "1" read as true and "yes" reads as false; for numbers,
            // a nonzero value such as 2 is true and 0 is false.
            Assert.True(SafeConvert.safeToBoolean("true"));
            Assert.True(SafeConvert.safeToBoolean("t"));
            Assert.True(SafeConvert.safeToBoolean("1"));
            Assert.False(SafeConvert.safeToBoolean("yes"));
            Assert.True(SafeConvert.safeToBoolean(2));
            Assert.False(SafeConvert.safeToBoolean(0));
        }

        [Fact]
        public void ReaderColumnsGiveTheirValueOrTheAlternative()
        {
            // The table has two rows, one holding values and one holding DBNull in every column;
            // the helpers address columns by ordinal.
            var table = new DataTable();
            table.Columns.Add("S", typeof(string));
            table.Columns.Add("D", typeof(decimal));
            table.Columns.Add("T", typeof(DateTime));
            table.Rows.Add("x", 1.5m, new DateTime(2024, 1, 31));
            table.Rows.Add(DBNull.Value, DBNull.Value, DBNull.Value);
            using (IDataReader reader = table.CreateDataReader())
            {
                // A reader starts before the first row, so each group needs its own Read; the
                // second Read moves to the all-DBNull row.
                reader.Read();
                Assert.Equal("x", SafeConvert.safeString(reader, 0, "none"));
                Assert.Equal(1.5m, SafeConvert.safeDecimal(reader, 1, -1m));
                Assert.Equal(new DateTime(2024, 1, 31), SafeConvert.safeDateTime(reader, 2));
                reader.Read();
                // On DBNull, safeString and safeDecimal return the alternative passed in;
                // safeDateTime takes no alternative and gives DateTime.MinValue.
                Assert.Equal("none", SafeConvert.safeString(reader, 0, "none"));
                Assert.Equal(-1m, SafeConvert.safeDecimal(reader, 1, -1m));
                Assert.Equal(DateTime.MinValue, SafeConvert.safeDateTime(reader, 2));
            }
        }
    }

    public class DateFormatterTests
    {
        [Fact]
        public void NowStringsHaveTheirFormats()
        {
            // nowDateTime has the shape yyyy-MM-dd HH:mm:ss, and nowDateTimeDense packs the date
            // into 8 digits and the time into 6, separated by one space.
            Assert.Matches(@"^\d{4}-\d{2}-\d{2} \d{2}:\d{2}:\d{2}$", DateFormatter.nowDateTime());
            Assert.Equal(DateTime.Now.ToString("yyyy-MM-dd"), DateFormatter.nowDate());
            Assert.Matches(@"^\d{8} \d{6}$", DateFormatter.nowDateTimeDense());
        }

        [Fact]
        public void DatesToStringsAndBack()
        {
            // Every part below ten checks the zero padding: month 1, day 5, hour 3, minute 4 and
            // second 9 become 2024-01-05 03:04:09.
            var when = new DateTime(2024, 1, 5, 3, 4, 9);
            Assert.Equal("2024-01-05 03:04:09", DateFormatter.makeDateTime(when));
            Assert.Equal("2024-01-05", DateFormatter.makeDate(when));
            Assert.Equal(when, DateFormatter.dateFromString("2024-01-05 03:04:09"));
            // dateFromTicks takes the ticks as a decimal string and gives back the exact DateTime;
            // toDateTime accepts an object, and both null and DBNull give MinValue.
            Assert.Equal(when, DateFormatter.dateFromTicks(when.Ticks.ToString()));
            Assert.Equal(when, DateFormatter.toDateTime("2024-01-05 03:04:09"));
            Assert.Equal(DateTime.MinValue, DateFormatter.toDateTime(DBNull.Value));
            Assert.Equal(DateTime.MinValue, DateFormatter.toDateTime(null));
        }

        [Fact]
        public void DateStringChecksAndErrors()
        {
            // The check covers the calendar as well as the shape: 2024 is a leap year, so February
            // 29 passes, but 2023 fails; slashes and a one-digit month also fail.
            Assert.True(DateFormatter.isValidDateString("2024-02-29"));
            Assert.False(DateFormatter.isValidDateString("2023-02-29"));
            Assert.False(DateFormatter.isValidDateString("2024/02/29"));
            Assert.False(DateFormatter.isValidDateString("2024-2-29"));
            // dateFromString needs both date and time: a date alone fails with a message naming
            // the expected pattern, while wrong time separators fail with a "Failed to parse"
            // message.
            Assert.Contains("YYYY-MM-DD HH:MM:SS", Assert.Throws<Exception>(() => DateFormatter.dateFromString("2024-01-05")).Message);
            Assert.StartsWith("Failed to parse", Assert.Throws<Exception>(() => DateFormatter.dateFromString("2024-01-05 03-04-09")).Message);
            // An empty ticks string and a non-numeric one are told apart by their messages.
            Assert.Equal("No valid date ticks provided to convert to a DateTime", Assert.Throws<Exception>(() => DateFormatter.dateFromTicks("")).Message);
            Assert.StartsWith("Not a valid date-time Ticks value", Assert.Throws<Exception>(() => DateFormatter.dateFromTicks("12x")).Message);
        }
    }

    public class TextTests
    {
        [Fact]
        public void Base64EncodesAndDecodes()
        {
            // A fixed string and its encoding must round-trip in both directions.
            Assert.Equal("SGVsbG8sIFdvcmxkIQ==", Base64Wrapper.encode("Hello, World!"));
            Assert.Equal("Hello, World!", Base64Wrapper.decode("SGVsbG8sIFdvcmxkIQ=="));
        }

        [Fact]
        public void VersionsIncrement()
        {
            var incrementer = new VersionIncrementer();
            // With the flag true, an element that passes 9 carries into the one before it: 1.9.9
            // becomes 2.0.0, 9.9 becomes 10.0, and the first element may pass 9, as v12.9 becoming
            // v13.0 shows. With false, the last element just grows (1.9.9 to 1.9.10), and text
            // such as "v" and "-beta" is kept.
            Assert.Equal("1.2.4", incrementer.incrementVersionNumber("1.2.3", true));
            Assert.Equal("2.0.0", incrementer.incrementVersionNumber("1.9.9", true));
            Assert.Equal("10.0", incrementer.incrementVersionNumber("9.9", true));
            Assert.Equal("1.9.10", incrementer.incrementVersionNumber("1.9.9", false));
            Assert.Equal("v1.13-beta", incrementer.incrementVersionNumber("v1.12-beta", false));
            Assert.Equal("v10.0", incrementer.incrementVersionNumber("v9.9", true));
            Assert.Equal("v13.0", incrementer.incrementVersionNumber("v12.9", true));
        }

        [Fact]
        public void VersionErrors()
        {
            var incrementer = new VersionIncrementer();
            // Empty input is rejected. When carrying, a trailing element already above 9, as in
            // 1.12, raises an error instead of being carried.
            Assert.Equal("Input version number empty", Assert.Throws<Exception>(() => incrementer.incrementVersionNumber("", true)).Message);
            Assert.StartsWith("Trailing version number elements", Assert.Throws<Exception>(() => incrementer.incrementVersionNumber("1.12", true)).Message);
        }
    }
}

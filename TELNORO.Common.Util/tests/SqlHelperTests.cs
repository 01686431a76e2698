/*
 * Checks the SQL text that SQLHelper builds: LIKE clauses, comparisons and IN lists, date-time
 * literals for Oracle and SQL Server, and single values of each type. SQLHelper keeps static
 * defaults, DBType and DateTimeFormat, that every test here shares. Most assertions expect them at
 * Oracle and LongDateTime. The one test that changes them puts those values back in finally. The
 * assembly turns off parallel test runs, so no other test sees the changed defaults while that
 * test runs.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Threading;
using Xunit;

namespace TELNORO.Common.Util.Tests
{
    public class SqlHelperTests
    {
        /// <summary>
        /// A fixed moment whose month, minute and second are below ten, so the expected text shows
        /// the zero padding: '2024-01-31 13:05:09'.
        /// </summary>
        static readonly DateTime When = new DateTime(2024, 1, 31, 13, 5, 9);

        [Fact]
        public void LikeStatementOrsEachWordOrItemUpperCasedWithQuotesDoubled()
        {
            // The text splits on spaces into "ab" and "o'c", and the double space adds no empty
            // term. Each word is upper-cased, wrapped in %, has its quote doubled, and is ORed
            // inside one pair of parentheses.
            Assert.Equal("(UPPER(NAME) LIKE '%AB%' OR UPPER(NAME) LIKE '%O''C%')", SQLHelper.buildLikeStmt("NAME", "ab  o'c"));
            // List items are trimmed at both ends but keep inner spaces, so " x y " becomes '%X
            // Y%'.
            Assert.Equal("(UPPER(NAME) LIKE '%X Y%' OR UPPER(NAME) LIKE '%Z%')", SQLHelper.buildLikeStmt("NAME", new List<string> { " x y ", "z" }));
        }

        [Theory]
        [InlineData(SqlOperation.Equal, "F = 5")]
        [InlineData(SqlOperation.NotEqual, "F <> 5")]
        [InlineData(SqlOperation.LessThan, "F < 5")]
        [InlineData(SqlOperation.LessThanEqual, "F <= 5")]
        [InlineData(SqlOperation.MoreThan, "F > 5")]
        [InlineData(SqlOperation.MoreThanEqual, "F >= 5")]
        public void CriteriaOnOneValueUsesTheOperator(SqlOperation operation, string expected)
        {
            // The int 5 is written bare; only the operator symbol changes across the cases.
            Assert.Equal(expected, SQLHelper.buildCriteria("F", operation, 5));
        }

        [Fact]
        public void CriteriaOnAListUsesInOrNotInForSeveralValues()
        {
            // Several values become IN or NOT IN, joined by commas without spaces; strings are
            // quoted and numbers are not.
            Assert.Equal("F IN (1,2)", SQLHelper.buildCriteria("F", SqlOperation.Equal, new List<int> { 1, 2 }));
            Assert.Equal("F NOT IN ('a','b')", SQLHelper.buildCriteria("F", SqlOperation.NotEqual, new List<string> { "a", "b" }));
            // A one-item list falls back to the plain operator form instead of NOT IN.
            Assert.Equal("F <> 'a'", SQLHelper.buildCriteria("F", SqlOperation.NotEqual, new List<string> { "a" }));
        }

        [Fact]
        public void DateTimeCriteriaFollowDatabaseAndFormat()
        {
            // For Oracle the literal goes through TO_DATE with the full mask.
            Assert.Equal("D >= TO_DATE('2024-01-31 13:05:09', 'YYYY-MM-DD HH24:MI:SS')",
                SQLHelper.buildCriteriaDateTime("D", SqlOperation.MoreThanEqual, When, DateTimeFormat.LongDateTime, MyDBType.Oracle));
            // ShortDateTime trims the literal to the date, yet the mask stays the full one.
            Assert.Equal("D = TO_DATE('2024-01-31', 'YYYY-MM-DD HH24:MI:SS')",
                SQLHelper.buildCriteriaDateTime("D", SqlOperation.Equal, When, DateTimeFormat.ShortDateTime, MyDBType.Oracle));
            // For SQL Server, style 120 is kept even when only the time is written.
            Assert.Equal("D < CONVERT(DATETIME, '13:05:09', 120)",
                SQLHelper.buildCriteriaDateTime("D", SqlOperation.LessThan, When, DateTimeFormat.Time, MyDBType.SQLServer));
            Assert.Equal("D = CONVERT(DATETIME, '2024-01-31 13:05:09', 120)",
                SQLHelper.buildCriteriaDateTime("D", SqlOperation.Equal, When, MyDBType.SQLServer));
            // For Oracle, Time also narrows the mask to 'HH24:MI:SS'.
            Assert.Equal("D = TO_DATE('13:05:09', 'HH24:MI:SS')",
                SQLHelper.buildCriteriaDateTime("D", SqlOperation.Equal, When, DateTimeFormat.Time, MyDBType.Oracle));

            // Under a culture with another calendar the text keeps the Gregorian year.
            CultureInfo culture = Thread.CurrentThread.CurrentCulture;
            // The default calendar of th-TH counts years differently, so an expected 2024 shows
            // the date is written with the Gregorian calendar whatever the thread's culture.
            Thread.CurrentThread.CurrentCulture = new CultureInfo("th-TH");
            try { Assert.Equal("CONVERT(DATETIME, '2024-01-31 13:05:09', 120)", SQLHelper.toSQLValue(When, MyDBType.SQLServer)); }
            finally { Thread.CurrentThread.CurrentCulture = culture; }

            // The database given for one call does not stay, nor reach calls on other threads.
            var other = new Thread(() => { for (int i = 0; i < 20000; i++) SQLHelper.buildCriteriaDateTime("D", SqlOperation.Equal, When, MyDBType.SQLServer); });
            // The other thread keeps passing SQLServer per call, while this thread calls the
            // overload without a database and must always get Oracle's TO_DATE. A per-call
            // database that leaked into shared state would show up here as a CONVERT.
            other.Start();
            while (other.IsAlive) Assert.StartsWith("TO_DATE", SQLHelper.toSQLValue(When));
            // Once the other thread is done, the static default is still Oracle.
            Assert.Equal(MyDBType.Oracle, SQLHelper.DBType);
        }

        [Fact]
        public void DateTimeCriteriaTakeTheDefaultDatabaseAndFormat()
        {
            // Changes the shared defaults. The finally block below must put them back, or later
            // tests that expect Oracle and LongDateTime would fail.
            SQLHelper.DBType = MyDBType.SQLServer;
            SQLHelper.DateTimeFormat = DateTimeFormat.ShortDateTime;
            try
            {
                // With no database and no format given, both defaults apply: SQL Server style with
                // the date only.
                Assert.Equal("D = CONVERT(DATETIME, '2024-01-31', 120)", SQLHelper.buildCriteriaDateTime("D", SqlOperation.Equal, When));
                // A database given per call overrides only the database; the format still comes
                // from the ShortDateTime default.
                Assert.Equal("D = TO_DATE('2024-01-31', 'YYYY-MM-DD HH24:MI:SS')",
                    SQLHelper.buildCriteriaDateTime("D", SqlOperation.Equal, When, MyDBType.Oracle));
                // A format given per call overrides only the format; the database still comes from
                // the SQLServer default.
                Assert.Equal("D = CONVERT(DATETIME, '13:05:09', 120)",
                    SQLHelper.buildCriteriaDateTime("D", SqlOperation.Equal, When, DateTimeFormat.Time));
            }
            finally
            {
                SQLHelper.DBType = MyDBType.Oracle;
                SQLHelper.DateTimeFormat = DateTimeFormat.LongDateTime;
            }
        }

        [Fact]
        public void SqlValuesOfEachType()
        {
            Assert.Equal("'O''Brien'", SQLHelper.toSQLValue("O'Brien"));
            // An empty string becomes NULL, not ''.
            Assert.Equal("NULL", SQLHelper.toSQLValue(""));
            Assert.Equal("7", SQLHelper.toSQLValue((short)7));
            Assert.Equal("-70000", SQLHelper.toSQLValue(-70000));
            Assert.Equal("9000000000", SQLHelper.toSQLValue(9000000000L));
            Assert.Equal("1.5", SQLHelper.toSQLValue(1.5));
            Assert.Equal("2.25", SQLHelper.toSQLValue(2.25m));
            // The format string is applied to the number, padding 7 to three digits.
            Assert.Equal("007", SQLHelper.toSQLValue(7, "000"));
            // true is written as 1.
            Assert.Equal("1", SQLHelper.toSQLValue(true));
            Assert.Equal("2.5", SQLHelper.toSQLValue(2.5f));
            Assert.Equal("7", SQLHelper.toSQLValue((byte)7));
            // DateTime.MinValue becomes NULL, as an empty string does.
            Assert.Equal("NULL", SQLHelper.toSQLValue(DateTime.MinValue));
            // With no database given, the Oracle default applies.
            Assert.Equal("TO_DATE('2024-01-31 13:05:09', 'YYYY-MM-DD HH24:MI:SS')", SQLHelper.toSQLValue(When));
            Assert.Equal("CONVERT(DATETIME, '2024-01-31 13:05:09', 120)", SQLHelper.toSQLValue(When, MyDBType.SQLServer));
        }

        [Fact]
        public void EmptyFieldNamesAndValuesAreRefused()
        {
            // Empty or null field names, empty value strings and empty lists each raise
            // NullReferenceException. An empty LIKE text is refused even though toSQLValue turns
            // "" into NULL.
            Assert.Throws<NullReferenceException>(() => SQLHelper.buildLikeStmt("", "a"));
            Assert.Throws<NullReferenceException>(() => SQLHelper.buildLikeStmt("F", ""));
            Assert.Throws<NullReferenceException>(() => SQLHelper.buildLikeStmt(null, new List<string> { "a" }));
            Assert.Throws<NullReferenceException>(() => SQLHelper.buildLikeStmt("F", new List<string>()));
            Assert.Throws<NullReferenceException>(() => SQLHelper.buildCriteria("", SqlOperation.Equal, 1));
            Assert.Throws<NullReferenceException>(() => SQLHelper.buildCriteria("F", SqlOperation.Equal, (object)null));
            Assert.Throws<NullReferenceException>(() => SQLHelper.buildCriteria("", SqlOperation.Equal, new List<int> { 1 }));
            Assert.Throws<NullReferenceException>(() => SQLHelper.buildCriteria("F", SqlOperation.Equal, new List<int>()));
            Assert.Throws<NullReferenceException>(() => SQLHelper.buildCriteriaDateTime("", SqlOperation.Equal, When));
        }
    }
}

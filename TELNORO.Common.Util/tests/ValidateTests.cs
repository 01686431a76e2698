/*
 * Checks the Validate string checks for text, numbers, keyboard input and clock times. xUnit
 * builds a new instance for each test, so the constructor sets en-US, with "," as the group
 * separator and "." as the decimal mark, before every test. Dispose puts the first culture back.
 * The last test then switches to de-DE to show that number parsing and formatting follow the
 * current culture.
 */
using System;
using System.Globalization;
using System.Threading;
using Xunit;

namespace TELNORO.Common.Util.Tests
{
    public class ValidateTests : IDisposable
    {
        /// <summary>
        /// Field initializers run before the constructor body, so this holds the culture from
        /// before en-US is set.
        /// </summary>
        readonly CultureInfo culture = Thread.CurrentThread.CurrentCulture;

        public ValidateTests() { Thread.CurrentThread.CurrentCulture = new CultureInfo("en-US"); }
        public void Dispose() { Thread.CurrentThread.CurrentCulture = culture; }

        [Fact]
        public void TextChecks()
        {
            // Mixed text passes, while letters only or digits only fail.
            Assert.True(Validate.isAlphaNumeric("ab12"));
            Assert.False(Validate.isAlphaNumeric("abcd"));
            Assert.False(Validate.isAlphaNumeric("1234"));
            Assert.False(Validate.isAlphaNumeric(""));
            Assert.True(Validate.isDigit("0123"));
            Assert.False(Validate.isDigit("12a"));
            Assert.False(Validate.isDigit(""));
            Assert.True(Validate.isValidCode("Ab12"));
            Assert.False(Validate.isValidCode("Ab-12"));
            // With "[ ]" given, the hyphen is accepted and the space is refused.
            Assert.True(Validate.isValidCode("Ab-12", "[ ]"));
            Assert.False(Validate.isValidCode("Ab 12", "[ ]"));
            Assert.True(Validate.isEmailFormat("jane.doe@mail.example.com"));
            // A dot just before the @ fails, and so does a domain without a dot.
            Assert.False(Validate.isEmailFormat("jane.@example.com"));
            Assert.False(Validate.isEmailFormat("jane@example"));
        }

        [Fact]
        public void NumberChecks()
        {
            Assert.True(Validate.isNumeric("-1,234.5"));
            Assert.False(Validate.isNumeric("12a"));
            // The group separator is accepted and four digits fit a limit of 4; "1000" has four
            // digits against a limit of 3, and "1.5" is not a whole number.
            Assert.True(Validate.isRealNumber("1,234", 4));
            Assert.False(Validate.isRealNumber("1000", 3));
            Assert.False(Validate.isRealNumber("1.5", 3));
            Assert.False(Validate.isRealNumber("x", 3));
            // The arguments are integer digits then fraction digits: 123.45 fits 3 and 2, while a
            // third fraction digit fails. A minus sign fails unless the last argument is true.
            Assert.True(Validate.isDecimal("123.45", 3, 2));
            Assert.False(Validate.isDecimal("123.456", 3, 2));
            Assert.False(Validate.isDecimal("-1.5", 3, 2));
            Assert.True(Validate.isDecimal("-123.45", 3, 2, true));
            Assert.True(Validate.isDecimal("-123", 3, 0, true));
            Assert.False(Validate.isDecimal("-123", 3, 0));
            Assert.True(Validate.isDecimal("123", 3, 0));
            Assert.False(Validate.isDecimal("1.5", 3, 0));
            // The decimal argument is a bound: 99.5 is within 100 and 100.5 is not. "1234" fails
            // on its four integer digits even though it is within 10000.
            Assert.True(Validate.isDecimal("99.5", 3, 1, 100m));
            Assert.False(Validate.isDecimal("100.5", 3, 1, 100m));
            Assert.False(Validate.isDecimal("1234", 3, 1, 10000m));
            Assert.True(Validate.isDecimal("-100.5", 3, 1, 100m, true));
        }

        [Fact]
        public void InputAndTimeChecks()
        {
            // Only a single digit or the decimal mark passes; "77" is two characters.
            Assert.True(Validate.isFloatInput("7"));
            Assert.True(Validate.isFloatInput("."));
            Assert.False(Validate.isFloatInput("77"));
            Assert.False(Validate.isFloatInput("a"));
            Assert.True(Validate.isIntegerInput("a1"));
            Assert.False(Validate.isIntegerInput("ab"));
            Assert.Equal("1,234.5", Validate.convertLocaleDouble("1,234.5"));
            // Only HH:MM in 24-hour form passes: 24 hours, 60 minutes and text without a colon all
            // fail.
            Assert.True(Validate.isValidTime("23:59"));
            Assert.False(Validate.isValidTime("24:00"));
            Assert.False(Validate.isValidTime("12:60"));
            Assert.False(Validate.isValidTime("1200"));
            Assert.False(Validate.isValidTime("ab:cd"));
        }

        [Fact]
        public void LocaleDoublesFollowTheCulture()
        {
            // Only this instance's thread culture changes; Dispose restores it after the test.
            Thread.CurrentThread.CurrentCulture = new CultureInfo("de-DE");
            // Invariant-style text is rewritten with de-DE marks, swapping "," and ".".
            Assert.Equal("1.234,5", Validate.convertLocaleDouble("1,234.5"));
            Assert.True(Validate.isDecimal("123,45", 3, 2));
            Assert.True(Validate.isFloatInput(","));
        }
    }
}

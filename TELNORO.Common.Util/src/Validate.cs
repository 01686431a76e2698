using System;
using System.Text.RegularExpressions;
using System.Globalization;



namespace TELNORO.Common.Util
{
    public class Validate
    {
        
		/// <summary>
		/// Chcek string is a alphpa numeric value.
		/// </summary>
		/// <param name="expression">express is the validated string</param>
		/// <returns>return true if validated stirng is an alpha numeric value</returns>
		public static bool isAlphaNumeric(String expression){
			
			 if (expression.Length==0)
			{
				return false; 
			}
			// Needs at least one digit and one ASCII letter, all word characters; "ab12" passes,
			// "abcd" and "1234" fail. An empty string is rejected before reaching the pattern.
			return Regex.IsMatch(expression.ToString(),"^\\w*(?=\\w*\\d)(?=\\w*[a-zA-Z])\\w*$"); 
		
		}
		/// <summary>
		/// Check whether a valiated string is a nummber.
		/// </summary>
		/// <param name="expression">Validated string</param>
		/// <returns>True if the validated string is a number.</returns>
		public static bool isNumeric(object expression){
			double retNum;
			// NumberStyles.Any with the current culture accepts signs, currency symbols,
			// exponents, group separators and surrounding spaces, so callers narrow the result
			// further with their own patterns.
			bool isNum=Double.TryParse(expression.ToString(),NumberStyles.Any,NumberFormatInfo.CurrentInfo,out retNum);
			return isNum;
		}
		

		/// <summary>
		/// check whether the input string contain only 0-9 digit
		/// </summary>
		/// <param name="expression">expession is the input string</param>
		/// <returns>true if the input string contain only 0-9 digit</returns>
		public static bool isDigit(String expression){
			if (expression.Length==0)
			{
				return false; 
			}
			// Passes only when no character outside 0-9 occurs; the empty case is handled above
			// because the pattern alone would accept it.
			return !Regex.IsMatch(expression.ToString(),"[^0-9]");
		}


		/// <summary>
		/// Validate a real number
		/// </summary>
		/// <param name="expression">expression is the validated string</param>
		/// <param name="maxLength">maxLength is the maximum length</param>
		/// <returns>true if the validated string is a real number </returns>
		public static bool isRealNumber(String expression, int maxLength){
			if (!isNumeric(expression)){
				return false;}
			// Group separators are removed before the length check, so "1,234" counts as four
			// digits under a culture that groups with a comma.
			string expressionTemp = expression.Replace(NumberFormatInfo.CurrentInfo.NumberGroupSeparator.ToString(),"");
			// A sign or decimal part fails here even though isNumeric accepted it; with maxLength
			// 3, "999" passes and "1000" fails.
			return Regex.IsMatch(expressionTemp,"^\\d{0," +maxLength+"}$");
		}

		/// <summary>
		/// Validate a decimal number
		/// </summary>
		/// <param name="expression">is the input expression</param>
		/// <param name="maxLength">is the maximum length </param>
		/// <param name="decimalPoint">is the decimal point</param>
		/// <returns></returns>
		public static bool isDecimal(String expression, int maxLength, int decimalPoint){
			return isDecimal(expression,maxLength,decimalPoint,false);
		}

		public static bool isDecimal(String expression, int maxLength, int decimalPoint, bool negative)
		{
			if (!isNumeric(expression))
			{
				return false;
			}
			string expressionTemp = expression;
			expressionTemp = expressionTemp.Replace(NumberFormatInfo.CurrentInfo.NumberGroupSeparator.ToString(),"");
			// The local decimal separator is turned into "." so one pattern serves every culture.
			expressionTemp = expressionTemp.Replace(NumberFormatInfo.CurrentInfo.NumberDecimalSeparator.ToString(),".");

			if (decimalPoint == 0)
			{
				if (negative)
				{
					// Zero decimal places with negatives allowed: an optional leading minus, then
					// at most maxLength digits.
					return Regex.IsMatch(expressionTemp, "^[-]?\\d{0," + maxLength + "}$");
				}
			}
			if ((decimalPoint == 0) && (negative == false))
			{
				return Regex.IsMatch(expressionTemp, "^\\d{0," + maxLength + "}$");
			}
			if (negative)
			{
				// maxLength counts the whole part only; with maxLength 3 and decimalPoint 2,
				// "-123.45" passes and "123.456" fails.
				return Regex.IsMatch(expressionTemp, "^[-]?\\d{0," + maxLength + "}(\\.\\d{1," + decimalPoint + "})?$");
			}
			return Regex.IsMatch(expressionTemp, "^\\d{0," + maxLength + "}(\\.\\d{1," + decimalPoint + "})?$");
		}


		/// <summary>
		/// Validate a decimal number
		/// </summary>
		/// <param name="expression">expression is the validated string</param>
		/// <param name="maxLength">maximum length</param>
		/// <param name="decimalPoint">decimal point</param>
		/// <param name="maxValue">Maximum value</param>
		/// <returns></returns>
		public static bool isDecimal(String expression, int maxLength, int decimalPoint, decimal maxValue, bool negative)
		{
			bool isDec = isDecimal(expression,maxLength,decimalPoint,negative);
			if (isDec)
			{
				// Convert.ToDecimal parses with the current culture, matching the separators that
				// the format check above used.
				if (Convert.ToDecimal(expression)>maxValue)
				{
					return false;
				}
				else
				{
					return isDec;
				}
			}
			else
				return isDec;
		}


		public static bool isDecimal(String expression, int maxLength, int decimalPoint, decimal maxValue)
		{
			return isDecimal(expression,maxLength,decimalPoint,maxValue,false);
		}
		/// <summary>
		/// Check whether the expression is a single digit or the decimal separator character.
		/// </summary>
		/// <param name="expression">is the validated string</param>
		/// <returns>return true if the validated string is a digit or the decimal separator</returns>
		public static bool isFloatInput(String expression){
			// The separator is escaped inside the character class; exactly one character is
			// accepted, such as a single key press.
			return Regex.IsMatch(expression.ToString(), @"^[\d\" + NumberFormatInfo.CurrentInfo.NumberDecimalSeparator.ToString() + "]$");
		}

		/// <summary>
		/// Check whether the validated string contains a digit
		/// </summary>
		/// <param name="expression">is the validated string</param>
		/// <returns></returns>
		public static bool isIntegerInput(String expression){
			// Not anchored: passes when any digit appears anywhere, so "a1" is accepted.
			return Regex.IsMatch(expression.ToString(),"\\d");
		}
		
		/// <summary>
		/// Validate a string
		/// </summary>
		/// <param name="expression">is the validated string</param>
		/// <returns></returns>
		public static bool isValidCode(String expression)
		{
			return Regex.IsMatch(expression.ToString(),"^[a-zA-Z0-9]+$");
		}

		public static bool isValidCode(String expression, String regexp)
		{
			// regexp describes forbidden content; the code is valid when the pattern finds no
			// match.
			return !Regex.IsMatch(expression.ToString(),regexp);
		}

		public static bool isEmailFormat(String expression) {
			// The local part and each domain label must start and end with a letter or digit, and
			// the final label has 2 to 9 letters.
			return Regex.IsMatch(expression.ToString(), @"^([0-9a-zA-Z]([-.\w]*[0-9a-zA-Z])*@([0-9a-zA-Z][-\w]*[0-9a-zA-Z]\.)+[a-zA-Z]{2,9})$");
		}
		/// <summary>
		/// Convert every comma (,) to the current group separator and every dot (.)
		/// to the current decimal separator.
		/// </summary>
		/// <param name="input">Input is the converting strg</param>
		/// <returns></returns>
		public static string convertLocaleDouble(String input){
			// Commas are held aside while dots are replaced, so under a culture whose group
			// separator is a dot they are not turned a second time.
			input = input.Replace(",","\0").Replace(".",NumberFormatInfo.CurrentInfo.NumberDecimalSeparator);
			return  input.Replace("\0",NumberFormatInfo.CurrentInfo.NumberGroupSeparator);
		}
		/// <summary>
		/// Validate the input time 
		/// </summary>
		/// <param name="expression">input string (ex:12:00)</param>
		/// <returns></returns>
		public static bool isValidTime(String expression)
		{
			try
			{
				string[] time = expression.Split(':');
				// Values are parsed as decimals, so "12.5:30" can pass; any extra part after the
				// second colon is ignored.
				if ((Convert.ToDecimal(time[0]) < 0) || (Convert.ToDecimal(time[0]) > 23))
				{
					return false;
				}
				if ((Convert.ToDecimal(time[1]) < 0) || (Convert.ToDecimal(time[1]) > 59))
				{
					return false;
				}
				return true;
			}
			catch (Exception)
			{
				// A missing colon, where time[1] is out of range, or non-numeric text lands here
				// and is reported as invalid.
				return false;
			}
		}

        
    }
}

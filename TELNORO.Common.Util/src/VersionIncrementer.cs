/*
 * Increments a version string such as "1.2.9" by adding one to its rightmost number, carrying
 * leftwards in single-digit mode, and keeps every non-digit character in place.
 * incrementVersionNumber walks the digit runs from right to left and pushes each finished piece
 * onto the shared mNewVersion stack through numberIncrement and addOne. buildNewNumber then pops
 * the stack to rebuild the string in its first order. The stack and the incremented flag are reset
 * at the start of each call, and the singleDigitsOnly argument overwrites the SingleDigitsOnly
 * property.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.Text.RegularExpressions;

namespace TELNORO.Common.Util
{
    public class VersionIncrementer
    {
        private const string ZERO_START = "0";
        private const int MAX_SINGLE_DIGIT = 9;
        private const int FIRST_ELEMENT_INDEX = 0;
        private const string ANY_DIGIT = @"\d*";

        public bool SingleDigitsOnly
        {
            get { return mSingleDigitsOnly; }
            set { mSingleDigitsOnly = value; }
        }

        public string incrementVersionNumber(string input, bool singleDigitsOnly)
        {
            if (string.IsNullOrEmpty(input))
            {
                throw new Exception("Input version number empty");
            }

            mSingleDigitsOnly = singleDigitsOnly;
            mNumberIncremented = false;
            mNewVersion.Clear();
            // The pattern also yields an empty match at each non-digit character and one more at
            // the end of the input; the loop uses those empty matches to copy the separators.
            MatchCollection matches = Regex.Matches(input, ANY_DIGIT);
             
            if (matches.Count == 0)
            {
                throw new Exception("Version number does not contain digits");
            }

            for (int i = matches.Count - 1; i >= 0; i--)
            {
                Match m = matches[i];
                string val = m.Value;
                if (string.IsNullOrEmpty(val))
                {
                    // The final empty match sits at input.Length, so it pushes nothing.
                    if (m.Index < input.Length)
                    {
                        string val2 = input[m.Index].ToString();
                        mNewVersion.Push(val2);
                    }
                    continue;
                }

                // Once one number has been raised, every number to its left is copied unchanged.
                if (mNumberIncremented)
                {
                    mNewVersion.Push(val);
                    continue;
                }
                // The element index counts the numbers before this one, not the matches.
                numberIncrement(val, Regex.Matches(input.Substring(0, m.Index), @"\d+").Count);
            }

            return buildNewNumber();
        }

        private string buildNewNumber()
        {
            StringBuilder builder = new StringBuilder();
            while (mNewVersion.Count > 0)
            {
                builder.Append(mNewVersion.Pop());
            }
            return builder.ToString();
        }

        /// <summary>
        /// In single-digit mode, a 9 in any element but the first becomes 0 and leaves the flag
        /// unset, so the next number to the left is tried: "1.2.9" gives "1.3.0", and "9.9" gives
        /// "10.0" because the first element may pass 9. Without the mode, "1.2.9" gives "1.2.10".
        /// </summary>
        private void numberIncrement(string val, int matchIndex)
        {
            int intVal = 0;
            // A digit run too large for int is kept as it is, and the increment moves on to the
            // next number to the left.
            if (!int.TryParse(val, out intVal))
            {
                mNewVersion.Push(val);   // Not a number
                return;
            }

            if (mSingleDigitsOnly && (intVal > MAX_SINGLE_DIGIT) && (matchIndex > FIRST_ELEMENT_INDEX))
            {
                throw new Exception("Trailing version number elements specified as single-digits, but digit greater than 9 detected");
            }

            if (mSingleDigitsOnly)
            {
                if (intVal == MAX_SINGLE_DIGIT)
                {
                    if (matchIndex > FIRST_ELEMENT_INDEX)
                    {
                        mNewVersion.Push(ZERO_START);
                    }
                    else
                    {
                        // Max of first element reached
                        addOne(intVal);
                    }
                }
                else
                {
                    // Single digit, less than 9
                    addOne(intVal);
                }
            }
            else
            {
                addOne(intVal);
            }
        }

        private void addOne(int val)
        {
            val++;
            mNewVersion.Push(val.ToString());
            mNumberIncremented = true;
        }

        private Stack<string> mNewVersion = new Stack<string>();
        private bool mSingleDigitsOnly = true;
        private bool mNumberIncremented = false;
    }
}

using System;
using System.Collections.Generic;
using TELNORO.Common.Util;

namespace TELNORO.Common.Util.Example
{
    /// <summary>
    /// Builds a WHERE clause for a search, and the next version number after the one given.
    /// </summary>
    class Program
    {
        static void Main(string[] args)
        {
            string version = args.Length > 0 ? args[0] : "1.9.9";
            SQLHelper.DBType = MyDBType.SQLServer;
            Console.WriteLine("WHERE " + SQLHelper.buildLikeStmt("NAME", "o'brien smith")
                + " AND " + SQLHelper.buildCriteria("STATUS", SqlOperation.Equal, new List<object> { 1, 2 })
                + " AND " + SQLHelper.buildCriteriaDateTime("CREATED", SqlOperation.MoreThanEqual, new DateTime(2024, 1, 31), DateTimeFormat.ShortDateTime));
            Console.WriteLine("Next version after " + version + ": " + new VersionIncrementer().incrementVersionNumber(version, true));
        }
    }
}

/*
 * Checks the SQL text that SqlAgent builds, with no database involved. It covers select lists and
 * the bracketing of keyword columns, the formatting and escaping of conditions, paging,
 * statistics, and insert, update and delete with their values written inline. Each test configures
 * an agent through its add methods and property setters, then compares the output of a create
 * method after N has collapsed the whitespace.
 */
using System;
using System.Text.RegularExpressions;
using Lorvinix.DBProxy;
using Xunit;

namespace Lorvinix.DBProxy.Tests
{
    // The T-SQL that the SQL Server agent builds, values inline as literals.
    public class SqlBuildTests
    {
        // the builders pad with spaces freely; compare with single spaces
        static string N(string pSql) { return Regex.Replace(pSql.Trim(), @"\s+", " "); }

        [Fact]
        public void SelectQuotesKeywordsAndFormatsConditions()
        {
            // Order and Key are T-SQL keywords and come out in brackets while other names stay
            // bare; the alias puts its field in parentheses.
            var a = new SqlAgent();
            a.addSelect("fName");
            a.addSelect("Order");
            a.addSelectAlias("fLevel", "lv");
            // The single quote in the value is doubled inside the literal.
            a.addCondition2("Key", CompareType.Equal, "a'b");
            // addConditionB2 joins its condition with OR. A DateTime value is written as CONVERT
            // with style 126, the ISO 8601 form.
            a.addConditionB2("fTime", CompareType.Big, new DateTime(2024, 1, 2, 3, 4, 5), LogicType.Or);
            a.addOrder("fTime", false);
            // A page size with no page number turns into TOP 10 in a plain select.
            a.pageSize = 10;
            var sql = a.createSelect("TestTank");
            Assert.Contains("top 10 fName,[Order],(fLevel) AS lv FROM TestTank", N(sql));
            Assert.Contains("WHERE [Key] = 'a''b' OR fTime > CONVERT(datetime,'2024-01-02T03:04:05',126)", N(sql));
            Assert.Contains("ORDER BY fTime desc", N(sql));
        }

        [Fact]
        public void PageSelectTakesTheRowsOfThePageInOrder()
        {
            var a = new SqlAgent();
            a.addSelect("fName");
            a.addOrder("fName", true);
            a.pageSize = 10;
            // Page numbers count from 0, so page 2 of size 10 takes TOP 30, that is (2+1)*10. The
            // last 10 of those are taken in reversed order and then sorted ascending again, which
            // gives rows 21 to 30.
            a.pageNow = 2;
            var sql = a.createPageSelect("TestTank");
            Assert.Equal("SELECT * FROM (SELECT TOP 10 * FROM (SELECT TOP 30 fName FROM TestTank AS t0 ORDER BY fName asc ) AS t1 ORDER BY fName desc ) AS t2 ORDER BY fName asc", N(sql));
            // without an order or key field there is no page
            var b = new SqlAgent();
            b.addSelect("fName");
            b.pageSize = 10;
            // Paging needs an order or a key field to reverse on; without one it throws
            // DBProxyException.
            Assert.Throws<DBProxyException>(() => b.createPageSelect("TestTank"));
        }

        [Fact]
        public void LikeEscapesWildcardsOnlyForLike()
        {
            var a = new SqlAgent();
            // Only LIKE wraps %, _ and [ in brackets so they match literally, and a closing ] is
            // left as it is. Quotes are doubled for both operators, and with Equal the wildcards
            // stay as typed.
            a.addCondition2("fName", CompareType.Like, "5%_[x]'");
            a.addCondition2("fCode", CompareType.Equal, "T_1[A]%");
            var sql = a.createSelect("TestTank");
            Assert.Contains("fName LIKE '5[%][_][[]x]'''", N(sql));
            Assert.Contains("fCode = 'T_1[A]%'", N(sql));
        }

        [Fact]
        public void ConditionsAfterALogicOrANullValue()
        {
            var a = new SqlAgent();
            // A null value turns Equal into IS null.
            a.addCondition2("fName", CompareType.Equal, null);
            // addLogic sets OR for the next condition only, and the condition after that is joined
            // with AND again.
            a.addLogic(LogicType.Or);
            a.addNotBetweenCondition3("fLevel", 1, 2);
            a.addCondition2("fName", CompareType.Equal, "x");
            Assert.Equal("SELECT * FROM TestTank WHERE fName IS null OR (fLevel NOT BETWEEN 1 AND 2) AND fName = 'x'", N(a.createSelect("TestTank")));
        }

        [Fact]
        public void BitContainWholeDayAndStatisticsConditions()
        {
            var a = new SqlAgent();
            // BitContain becomes a bitwise AND that must be greater than zero.
            a.addCondition2("fState", CompareType.BitContain, 4);
            // dpDateWholeDay drops the times of day. The range starts at midnight of the first day
            // and stops before midnight after the last day, so the whole last day is included
            // through a strict less-than.
            a.addBetweenCondition2("fAlertTime", new DateTime(2024, 1, 2, 9, 0, 0), new DateTime(2024, 1, 3, 8, 0, 0), ConditionParameterType.dpDateWholeDay);
            var sql = a.createSelect("TestTank");
            Assert.Contains("(fState & 4)>0", N(sql));
            Assert.Contains("(fAlertTime >= CONVERT(datetime,'2024-01-02T00:00:00',126) AND fAlertTime < CONVERT(datetime,'2024-01-04T00:00:00',126))", N(sql));
            // AVG gives the aggregate, GROUP a grouping
            var b = new SqlAgent();
            // AVG keeps the field name as its alias. GROUP selects the field and also adds it to
            // GROUP BY.
            b.addSelectStatistics("fLevel", EMSelectStatistics.AVG);
            b.addSelectStatistics("fTankGID", EMSelectStatistics.GROUP);
            Assert.Equal("SELECT AVG(fLevel) AS fLevel,fTankGID FROM TestTank GROUP BY fTankGID", N(b.createSelect("TestTank")));
        }

        [Fact]
        public void InsertUpdateDeleteWriteValuesAsLiterals()
        {
            var g = new Guid("7d1fb710-1373-4302-bae4-9542774c464b");
            var a = new SqlAgent();
            a.addParameterString("fName", "O'Neil", 50, true, "");
            a.addParameterDateTime("fTime", new DateTime(2024, 1, 2), "");
            // Numbers are written bare, and the keyword column Order is bracketed in both the
            // column list and the SET list.
            a.addParameterNumber("Order", 3);
            a.addParameterObject("fGID", g, false);
            Assert.Equal("INSERT INTO TestTank(fName,fTime,[Order],fGID) VALUES('O''Neil', CONVERT(datetime,'2024-01-02T00:00:00',126), 3 ,'7d1fb710-1373-4302-bae4-9542774c464b')", N(a.createInsert("TestTank")));
            // The parameters added for the insert are reused as the SET list of the update. This
            // condition supplies the WHERE for both the update and the delete.
            a.addCondition2("fGID", CompareType.Equal, g);
            Assert.Equal("UPDATE TestTank SET fName='O''Neil',fTime= CONVERT(datetime,'2024-01-02T00:00:00',126),[Order]=3,fGID='7d1fb710-1373-4302-bae4-9542774c464b' WHERE fGID = '7d1fb710-1373-4302-bae4-9542774c464b'", N(a.createUpdate("TestTank")));
            Assert.Equal("DELETE FROM TestTank WHERE fGID = '7d1fb710-1373-4302-bae4-9542774c464b'", N(a.createDelete("TestTank")));
        }

        [Fact]
        public void TheCurrentDateIsTheFunctionOfTheDatabaseKind()
        {
            // The factory picks the agent by database kind; the same getDate function becomes
            // Now() for the access kind and getDate() for SQL Server.
            var a = DBAgentFactory.getDBAgent(SupportDb.access);
            a.addParameterDB("fTime", DatabaseFunction.getDate, "");
            Assert.Equal("INSERT INTO TestTank(fTime) VALUES( Now())", N(a.createInsert("TestTank")));
            var b = DBAgentFactory.getDBAgent(SupportDb.sqlServer);
            b.addParameterDB("fTime", DatabaseFunction.getDate, "");
            Assert.Equal("INSERT INTO TestTank(fTime) VALUES( getDate())", N(b.createInsert("TestTank")));
        }
    }
}

/*
 * Checks the SQL Server management helpers and the table script against the server that the shared
 * fixture starts. The helpers count and kill sessions on a database, list databases, create a
 * database through the older agent and swap one element of a connection string. The table script
 * is the CREATE TABLE text built from an entity's attributes. IClassFixture gives every test here
 * the same fixture instance, so all of them work on one server and on the DBProxyTest database
 * with its TestTank table.
 */
using System;
using System.Data.SqlClient;
using System.Text.RegularExpressions;
using Lorvinix.DBProxy.DBArmor;
using Lorvinix.DBProxy.DBManager;
using Xunit;

namespace Lorvinix.DBProxy.Tests
{
    /// <summary>
    /// A minimal entity for the script test, with a nullable int key and a decimal field declared
    /// with precision 10 and scale 2.
    /// </summary>
    [DBTable("PriceTank")]
    public class ETPriceTank
    {
        [DBField, DBKey]
        public int? fNo { get; set; }

        [DBField(10, 2)]
        public decimal fPrice { get; set; }
    }

    /// <summary>
    /// The database managers against the SQL Server stand-in (a server of their own), and the
    /// table script.
    /// </summary>
    public class DBManagerTests : IClassFixture<SqlServerFixture>
    {
        readonly SqlServerFixture _Db;
        public DBManagerTests(SqlServerFixture pDb) { _Db = pDb; }

        [Fact]
        public void KillDBProcessEndsALoneOtherSession()
        {
            var lManager = new SQLDBManager(_Db.mConnectionString);
            using (var lOther = new SqlConnection(_Db.mConnectionString))
            {
                lOther.Open();
                // The fixture turns pooling off, so the connection opened above is one live
                // session. A count of 1 shows that the manager's own counting query is not
                // counted, and after the kill the count must be 0.
                Assert.Equal(1, lManager.getDBProcess("DBProxyTest"));
                lManager.killDBProcess("DBProxyTest");
                Assert.Equal(0, lManager.getDBProcess("DBProxyTest"));
            }
#pragma warning disable 618
            using (var lOther = new SqlConnection(_Db.mConnectionString))
            {
                lOther.Open();
                SqlManager.getOne.killDBProcess(_Db.mConnectionString, "DBProxyTest");
                Assert.Equal(0, SqlManager.getOne.getDBProcess(_Db.mConnectionString, "DBProxyTest"));
            }
#pragma warning restore 618
        }

        [Fact]
        public void DatabaseListHasTheFirstUserDatabase()
        {
            // the stand-in gives the first user database dbid 5, as SQL Server does after its four
            // system databases
            Assert.Contains("DBProxyTest", new SQLDBManager(_Db.mConnectionString).getDatabaseList().ToArray());
        }

        [Fact]
        public void CreateDBMakesTheDatabaseOnAServerWithoutSpDboption()
        {
            // the stand-in, like SQL Server 2012 and later, has no sp_dboption
            string lMaster = _Db.mConnectionString.Replace("Initial Catalog=DBProxyTest", "Initial Catalog=master");
#pragma warning disable 618
            // CreateDB is given the master connection string, because the new database is made
            // from master rather than from the test database.
            var lAgent = new SqlMAgent();
#pragma warning restore 618
            Assert.True(lAgent.CreateDB("DBProxyMade", null, lMaster), lAgent.info);
            Assert.Contains("DBProxyMade", new SQLDBManager(_Db.mConnectionString).getDatabaseList().ToArray());
        }

        [Fact]
        public void ReplaceElementReplacesTheWholeDataSource()
        {
#pragma warning disable 618
            var lAgent = new SqlMAgent();
#pragma warning restore 618
            // The whole Data Source value is replaced, including the part after the backslash, not
            // only the host in front of it.
            Assert.Equal("Data Source=127.0.0.1,14330;Initial Catalog=DBProxyTest",
                lAgent.ReplaceElement(@"Data Source=srv.plant\SQLEXPRESS;Initial Catalog=DBProxyTest", "Data Source", "127.0.0.1,14330"));
        }

        [Fact]
        public void TableScriptTakesDecimalAndANullableKey()
        {
            var lTable = new TableClass(typeof(ETPriceTank), (DBTableAttribute)Attribute.GetCustomAttribute(typeof(ETPriceTank), typeof(DBTableAttribute)));
            // Runs of whitespace collapse to single spaces, so the asserts do not depend on how
            // the script is laid out.
            string lSql = Regex.Replace(new TableCreate(lTable).getCreateSql(true), @"\s+", " ");
            Assert.Contains("[fPrice] [decimal](10,2) NOT NULL", lSql);
            Assert.Contains("[fNo] [int] NOT NULL", lSql);
            // The nullable key still comes out NOT NULL, and the script adds a default constraint
            // of 0 for it.
            Assert.Contains("DEFAULT (0) FOR [fNo]", lSql);
        }
    }
}

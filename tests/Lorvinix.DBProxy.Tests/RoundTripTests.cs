/*
 * Starts a SQL Server-compatible server as a child dotnet process, creates a test database and
 * builds the TestTank table from ETTestTank's attributes. It then runs insert, select, update,
 * delete, stored-procedure and transaction round trips through DbArmorBase by way of DATestTank.
 * Each test class that asks for SqlServerFixture gets one instance shared by all its tests, so the
 * table keeps rows between tests. For that reason every row gets a fresh GUID key, and the asserts
 * look for specific keys instead of counting the table. Results are checked with read, which loads
 * one row by key through its own data-access object.
 */
using System;
using System.Data;
using System.Data.Common;
using System.Diagnostics;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Threading;
using Lorvinix.DBProxy;
using Lorvinix.DBProxy.DBArmor;
using Lorvinix.DBProxy.DBManager;
using Lorvinix.Contracts.Share;
using Xunit;

namespace Lorvinix.DBProxy.Tests
{
    /// <summary>
    /// Starts the SQL Server stand-in (out-stubs/SqlServer, built from stubs/SqlServer) on a free
    /// loopback port with a data folder of its own, and makes the test database.
    /// </summary>
    public sealed class SqlServerFixture : IDisposable
    {
        /// <summary>
        /// The server's child process, which Dispose kills.
        /// </summary>
        readonly Process _Server;
        readonly string _DataDir;
        public readonly string mConnectionString;

        public SqlServerFixture()
        {
            // The server dll is looked up relative to the test output folder. If it is missing,
            // set-up fails at once with the build command in the message.
            string lDll = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../out-stubs/SqlServer/SqlServer.dll"));
            if (!File.Exists(lDll)) throw new FileNotFoundException("Build the stand-in first: dotnet build stubs/SqlServer/SqlServer.csproj", lDll);
            // Binding to port 0 makes the OS pick a free loopback port; the port is read back and
            // the listener released, so the server can bind it.
            var lProbe = new TcpListener(IPAddress.Loopback, 0);
            lProbe.Start();
            int lPort = ((IPEndPoint)lProbe.LocalEndpoint).Port;
            lProbe.Stop();
            // A folder with a new GUID per fixture keeps the server's data files apart from other
            // runs, and Dispose deletes it.
            _DataDir = Path.Combine(Path.GetTempPath(), "dbproxy-tests-" + Guid.NewGuid().ToString("N"));
            // The arguments are the port, the data folder, the login and the password.
            // UseShellExecute must be false for the streams to be redirected.
            _Server = Process.Start(new ProcessStartInfo("dotnet", "\"" + lDll + "\" " + lPort + " \"" + _DataDir + "\" sa DBProxy.Test1")
            {
                UseShellExecute = false,
                RedirectStandardOutput = true,
                RedirectStandardError = true
            });
            try
            {
                // Standard error is read asynchronously into an empty handler and thrown away, so
                // the child never blocks on a full error pipe.
                _Server.ErrorDataReceived += (s, e) => { };
                _Server.BeginErrorReadLine();
                // This blocks until the server writes its first line, which must say it is
                // listening. A null line means the process ended before it started.
                string lLine = _Server.StandardOutput.ReadLine();
                if (lLine == null || !lLine.Contains("listening")) throw new InvalidOperationException("stand-in did not start: " + lLine);
                // After start-up a background thread keeps draining standard output for the same
                // reason; being a background thread, it does not keep the test run alive.
                new Thread(() => { while (_Server.StandardOutput.ReadLine() != null) { } }) { IsBackground = true }.Start();
                // Pooling=false makes closing a connection end its session, which the
                // session-count test in the manager tests relies on.
                string lMaster = "Data Source=127.0.0.1," + lPort + ";Initial Catalog=master;User ID=sa;Password=DBProxy.Test1;Pooling=false";
                using (var lAgent = new SqlAgent(lMaster))
                {
                    // The database has to be created from master before any connection string can
                    // name it as its catalog.
                    lAgent.executeNonQuery("CREATE DATABASE DBProxyTest");
                }
                // The replace depends on the exact text "Initial Catalog=master" in the string
                // built above.
                mConnectionString = lMaster.Replace("Initial Catalog=master", "Initial Catalog=DBProxyTest");
                var lTable = new TableClass(typeof(ETTestTank), (DBTableAttribute)Attribute.GetCustomAttribute(typeof(ETTestTank), typeof(DBTableAttribute)));
                using (var lAgent = new SqlAgent(mConnectionString))
                {
                    // the program's own table script from the entity's attributes
                    lAgent.executeNonQuery(new TableCreate(lTable).getCreateSql(true));
                }
            }
            catch
            {
                // a stand-in that started is stopped again when the set-up fails
                Dispose();
                // The original exception is rethrown after Dispose, so the test run reports the
                // real set-up failure.
                throw;
            }
        }

        public void Dispose()
        {
            // Each step swallows its own errors, so a process that has already exited does not
            // stop the folder from being deleted. The wait of up to five seconds lets the process
            // let go of its files before the delete.
            try { if (!_Server.HasExited) _Server.Kill(); _Server.WaitForExit(5000); } catch { }
            try { Directory.Delete(_DataDir, true); } catch { }
        }
    }

    /// <summary>
    /// Entity mapped to TestTank. The GUID key reads and writes the base class's mGID, fName
    /// carries a LIKE condition named byName, and fLevel carries a NOT BETWEEN condition named
    /// outOfLevel.
    /// </summary>
    [DBTable("TestTank")]
    public class ETTestTank : EntityBase
    {
        [DBField, DBKey]
        public Guid fGID { get { return mGID; } set { mGID = value; } }

        [DBField(50), DBCondition("byName", CompareType.Like)]
        public string fName { get; set; }

        [DBField, DBCondition("outOfLevel", CompareType.NotBetween)]
        public double fLevel { get; set; }

        [DBField]
        public DateTime fTime { get; set; }

        // a column named by a T-SQL keyword
        [DBField]
        public int Order { get; set; }
    }

    /// <summary>
    /// Binds the generic data-access base to SQL Server and to ETTestTank; getEmptyData supplies a
    /// new blank entity whenever the base asks for one.
    /// </summary>
    public class DATestTank : DbArmorBase<ETTestTank>
    {
        public DATestTank(string pConnectionString) : base(SupportDb.sqlServer, pConnectionString) { }

        public override ETTestTank getEmptyData(object pCreaterType = null) { return new ETTestTank(); }
    }

    /// <summary>
    /// Insert, select, update, delete and a transaction through the data-access base class against
    /// the SQL Server stand-in (Mono's SqlClient over TDS).
    /// </summary>
    public class RoundTripTests : IClassFixture<SqlServerFixture>
    {
        readonly SqlServerFixture _Db;
        public RoundTripTests(SqlServerFixture pDb) { _Db = pDb; }

        /// <summary>
        /// A new GUID on each call keeps rows from different tests from colliding in the shared
        /// table. The fixed time and Order values are there to check that they round-trip.
        /// </summary>
        static ETTestTank tank(string pName, double pLevel)
        {
            return new ETTestTank { fGID = Guid.NewGuid(), fName = pName, fLevel = pLevel, fTime = new DateTime(2024, 5, 6, 7, 8, 9), Order = 2 };
        }

        /// <summary>
        /// Uses a separate data-access object, so it sees only committed rows. It returns null when
        /// no row has the key, as the delete and rollback tests assert.
        /// </summary>
        ETTestTank read(Guid pGID)
        {
            using (var lDA = new DATestTank(_Db.mConnectionString))
            {
                lDA.mCondition.fGID = pGID;
                return lDA.mFunctions.getOneByKey();
            }
        }

        [Fact]
        public void InsertSelectUpdateDelete()
        {
            using (var lAgent = new SqlAgent(_Db.mConnectionString))
            {
                // tableExist answers with a yes or no result rather than a bool.
                Assert.Equal(EMYesNo.resultYes, lAgent.tableExist("TestTank").mResult);
                Assert.Equal(EMYesNo.resultNo, lAgent.tableExist("NoSuchTable").mResult);
            }
            // The name holds an underscore and single quotes, so quote doubling on insert and
            // wildcard escaping in the LIKE condition are both exercised.
            var lTank = tank("T_101 'A'", 12.5);
            using (var lDA = new DATestTank(_Db.mConnectionString))
            {
                Assert.Equal(EMSuccessFail.resultSuccess, lDA.insertAndSubmit(lTank).mResult);
            }
            var lRead = read(lTank.fGID);
            Assert.Equal("T_101 'A'", lRead.fName);
            Assert.Equal(12.5, lRead.fLevel);
            Assert.Equal(new DateTime(2024, 5, 6, 7, 8, 9), lRead.fTime);
            Assert.Equal(2, lRead.Order);

            using (var lDA = new DATestTank(_Db.mConnectionString))
            {
                lDA.mCondition.fName = "T_101 'A'";
                // The byName LIKE condition finds exactly this one row, even though the value
                // holds an underscore and quotes.
                Assert.Single(lDA.mFunctions.getDBListByConditionName("byName"));
                lRead.fLevel = 13.75;
                lRead.Order = 5;
                Assert.Equal(EMSuccessFail.resultSuccess, lDA.updateAndSubmit(lRead).mResult);
            }
            lRead = read(lTank.fGID);
            Assert.Equal(13.75, lRead.fLevel);
            Assert.Equal(5, lRead.Order);

            using (var lDA = new DATestTank(_Db.mConnectionString))
            {
                lDA.mCondition.fGID = lTank.fGID;
                // getOneByKeyWR reports success while the row exists and resultDoNothing once the
                // delete has removed it.
                Assert.Equal(EMSuccessFail.resultSuccess, lDA.mFunctions.getOneByKeyWR().mResult);
                Assert.Equal(EMSuccessFail.resultSuccess, lDA.deleteAndSubmit(lRead).mResult);
                Assert.Equal(EMSuccessFail.resultDoNothing, lDA.mFunctions.getOneByKeyWR().mResult);
            }
            Assert.Null(read(lTank.fGID));
        }

        [Fact]
        public void ANamedNotBetweenConditionFindsTheRowsOutsideTheRange()
        {
            var lLow = tank("outside 1", 1);
            var lInside = tank("inside", 5);
            var lHigh = tank("outside 2", 9);
            using (var lDA = new DATestTank(_Db.mConnectionString))
            {
                lDA.insertAndSubmit(lLow);
                lDA.insertAndSubmit(lInside);
                lDA.insertAndSubmit(lHigh);
                // mCondition holds the low bound and mConditionFellow the high bound of the pair.
                // Levels 1 and 9 lie outside 3 to 7 and are found; level 5 lies inside and is not.
                lDA.mCondition.fLevel = 3;
                lDA.mConditionFellow.fLevel = 7;
                var lFound = lDA.mFunctions.getDBListByConditionName("outOfLevel");
                Assert.Contains(lFound, p => p.fGID == lLow.fGID);
                Assert.Contains(lFound, p => p.fGID == lHigh.fGID);
                Assert.DoesNotContain(lFound, p => p.fGID == lInside.fGID);
            }
        }

        [Fact]
        public void AStoredProcedureGivesItsReturnValueWithOrWithoutParameters()
        {
            using (var lAgent = new SqlAgent(_Db.mConnectionString))
            {
                // The procedure is created once for the shared database. executeSP returns its
                // RETURN value whether the parameter array is null, empty, or holds a caller's own
                // ReturnValue parameter.
                lAgent.executeNonQuery("CREATE PROCEDURE spSeven AS RETURN 7");
                Assert.Equal(7, lAgent.executeSP("spSeven", null));
                Assert.Equal(7, lAgent.executeSP("spSeven", new System.Data.SqlClient.SqlParameter[0]));
                var lNamed = new System.Data.SqlClient.SqlParameter("@rc", SqlDbType.Int) { Direction = ParameterDirection.ReturnValue };
                Assert.Equal(7, lAgent.executeSP("spSeven", new[] { lNamed }));
            }
        }

        [Fact]
        public void UpdateWithOriginalValuesWritesAValueSetBack()
        {
            var lTank = tank("set back", 1);
            using (var lDA = new DATestTank(_Db.mConnectionString))
            {
                lDA.insertAndSubmit(lTank);
                // With original values switched on, an update compares against the values that
                // were read, and a saved update makes its values the new originals.
                lDA.mUseOriginalValue = true;
                lDA.mCondition.fGID = lTank.fGID;
                var lRead = lDA.mFunctions.getOneByKey();
                lRead.fLevel = 2;
                Assert.Equal(EMSuccessFail.resultSuccess, lDA.updateAndSubmit(lRead).mResult);
                // the saved values are the new originals, so going back to 1 is a change
                lRead.fLevel = 1;
                lDA.updateAndSubmit(lRead);
            }
            // The value set back to 1 really reached the database, so the second update was not
            // skipped as unchanged.
            Assert.Equal(1, read(lTank.fGID).fLevel);
        }

        [Fact]
        public void TransactionRollsBackAndCommits()
        {
            var lLost = tank("rolled back", 1);
            var lLostToo = new System.Collections.Generic.List<ETTestTank> { tank("batch 1", 3), tank("batch 2", 4) };
            var lKept = tank("committed", 2);
            using (var lDA = new DATestTank(_Db.mConnectionString))
            {
                lDA.beginTran();
                lDA.insertAndSubmit(lLost);
                // a batch inside the transaction stays in it
                Assert.Equal(EMSuccessFail.resultSuccess, lDA.insertAllAndSubmit(lLostToo).mResult);
                // mTran is set while the transaction begun by beginTran is open.
                Assert.NotNull(lDA.mTran);
                lDA.rollbackTran();
            }
            // None of the three rows inserted under the rolled-back transaction remain, the batch
            // rows included.
            Assert.Null(read(lLost.fGID));
            Assert.Null(read(lLostToo[0].fGID));
            Assert.Null(read(lLostToo[1].fGID));
            using (var lDA = new DATestTank(_Db.mConnectionString))
            {
                lDA.beginTran();
                lDA.insertAndSubmit(lKept);
                lDA.commitTran();
            }
            Assert.Equal("committed", read(lKept.fGID).fName);
        }

        [Fact]
        public void InsertAndCallLinkFailsOnAnExistingKey()
        {
            var lTank = tank("linked", 1);
            using (var lDA = new DATestTank(_Db.mConnectionString))
            {
                // The first insert succeeds. The second, reusing the same key, throws
                // DBProxyException and leaves the first row's name as it was.
                lDA.insertAndCallLink(lTank);
                var lAgain = tank("linked again", 2);
                lAgain.fGID = lTank.fGID;
                Assert.Throws<DBProxyException>(() => lDA.insertAndCallLink(lAgain));
            }
            Assert.Equal("linked", read(lTank.fGID).fName);
        }

        [Fact]
        public void DeleteAllRemovesEveryRowAfterAConditionQuery()
        {
            var lFirst = tank("delete all 1", 1);
            var lSecond = tank("delete all 2", 2);
            using (var lDA = new DATestTank(_Db.mConnectionString))
            {
                lDA.insertAndSubmit(lFirst);
                lDA.insertAndSubmit(lSecond);
                lDA.mCondition.fName = "delete all 1";
                Assert.Single(lDA.mFunctions.getDBListByConditionName("byName"));
                // deleteAll removes both rows, not just the one the earlier byName query matched.
                Assert.Equal(Lorvinix.ShareModule.EMHandleResult.handleOK, lDA.mFunctions.deleteAll().mResult);
            }
            Assert.Null(read(lFirst.fGID));
            Assert.Null(read(lSecond.fGID));
        }

        [Fact]
        public void ReadInsideATransactionLeavesItOpen()
        {
            var lKept = tank("read in transaction", 5);
            using (var lDA = new DATestTank(_Db.mConnectionString))
            {
                lDA.beginTran();
                lDA.insertAndSubmit(lKept);
                lDA.mCondition.fGID = lKept.fGID;
                // The read runs inside the open transaction, so it sees the insert before the
                // commit, and the commit that follows still succeeds.
                Assert.Equal("read in transaction", lDA.mFunctions.getOneByKey().fName);
                lDA.commitTran();
            }
            Assert.Equal("read in transaction", read(lKept.fGID).fName);
        }

        [Fact]
        public void OwnedConnectionStaysOpenUntilItsCloseAndClosesAtDispose()
        {
            DbConnection lConnection;
            using (var lAgent = new SqlAgent(_Db.mConnectionString))
            {
                // an explicit open holds the connection across statements until its own close
                lAgent.openConnection();
                lAgent.executeNonQuery("UPDATE TestTank SET fLevel = 0 WHERE fName = 'none'");
                Assert.True(lAgent.mConnectionManager.mConnectionIsOpen);
                lAgent.closeConnection();
                Assert.False(lAgent.mConnectionManager.mConnectionIsOpen);
                // Beginning a transaction opens the connection without an explicit open.
                lAgent.beginTransaction();
                lAgent.executeNonQuery("UPDATE TestTank SET fLevel = 0 WHERE fName = 'none'");
                lAgent.commitTransaction(false);
                // The connection is kept past the using block to check that the agent's Dispose
                // left it closed.
                lConnection = lAgent.connection;
            }
            Assert.Equal(ConnectionState.Closed, lConnection.State);
        }
    }
}

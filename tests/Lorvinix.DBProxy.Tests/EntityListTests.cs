/*
 * Exercises DBList's row-state and delete-queue bookkeeping, and the inner extension text of an
 * extensible entity, all in memory without a database.
 */
using System.Data;
using System.Linq;
using Lorvinix.DBProxy.DBArmor;
using Xunit;

namespace Lorvinix.DBProxy.Tests
{
    public class TankExtend
    {
        public string mNote { get; set; }
    }

    public class ETExtendedTank : EntityFixedNameExtendAbleBase<TankExtend>
    {
    }

    // The entity list's insert and delete bookkeeping and the inner extension text, without a database.
    public class EntityListTests
    {
        [Fact]
        public void ListTracksAddedRangeAndQueuesEachDeleteOnce()
        {
            var lList = new DBList<ETTestTank>();
            // a projection makes new entities on each pass
            lList.AddRange(Enumerable.Range(0, 2).Select(i => new ETTestTank { fName = "T" + i }));
            // Every entity that AddRange takes in is marked Added.
            Assert.All(lList, p => Assert.Equal(DataRowState.Added, p.mRowState));

            var lDeleted = lList[0];
            // The entity is marked unchanged first, so that setDelete takes it out of the list and
            // queues it for deletion.
            lDeleted.setUnchanged();
            lDeleted.setDelete();
            Assert.Single(lList);
            Assert.Equal(1, lList.deleteListCount);

            var lRemoved = lList[0];
            lList.Remove(lRemoved);
            // Removing the same entity a second time does not queue it again: the count goes from
            // 1 to 2, not to 3.
            lList.Remove(lRemoved);
            Assert.Empty(lList);
            Assert.Equal(2, lList.deleteListCount);
        }

        [Fact]
        public void UnreadableInnerExtensionTextIsKept()
        {
            var lTank = new ETExtendedTank { fInnerExtendString = "[1,2]" };
            // Text that does not read as the extension type still leaves an extension object in
            // place, and the string reads back exactly as it was set.
            Assert.NotNull(lTank.mInnerExtend);
            Assert.Equal("[1,2]", lTank.fInnerExtendString);
        }
    }
}

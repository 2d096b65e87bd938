using NUnit.Framework;
using PrireRel.Data;

namespace PrireRel.UnitTest
{
    /// <summary>
    /// The generic data manager check against the server: the whole list can be fetched, fetched
    /// again from an empty cache with the same count, and a single-key object is found by its key.
    /// </summary>
    public static class DataManagerTestHelper
    {
        public static void DataManagerTest(DataManager dataManager)
        {
            string name = dataManager.GetType().Name;
            dataManager.UnitTestClearCache();
            DataList list = dataManager.GetDataList();
            Assert.IsNotNull(list, "{0} gives no list", name);

            dataManager.UnitTestClearCache();
            Assert.AreEqual(list.Count, dataManager.GetDataList().Count, "{0} gives another count from an empty cache", name);

            if (list.Count > 0 && dataManager.GetNewDataObjectPublic().KeyTags.Length == 1)
            {
                DataObject first = list.First;
                DataObject found = dataManager.GetObjectByID(first.UniqueKey);
                Assert.IsNotNull(found, "{0} does not find {1} by its key", name, first.UniqueKey);
                Assert.AreEqual(first.UniqueKey, found.UniqueKey, "{0} finds another object by key {1}", name, first.UniqueKey);
            }
        }
    }
}

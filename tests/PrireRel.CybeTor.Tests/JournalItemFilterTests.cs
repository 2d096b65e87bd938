/*
 * Checks the journal item filters on InterventionItems built by Intervention. A class filter
 * decides by the item's SKS code, a status filter by the status in its history, and AND and OR
 * filters combine the child filters added to them. The tests also pin down what each filter does
 * when it is disabled or has no children.
 */
using NUnit.Framework;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Filters.JournalKlassFilters;
using PrireRel.CybeTor.Journal.BM.Filters.JournalStatusFilters;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Journal.BM.Model.Status;

namespace PrireRel.CybeTor.Tests
{
    /// <summary>
    /// The journal item filters: class codes, the current status, and their AND/OR combinations.
    /// </summary>
    [TestFixture]
    public class JournalItemFilterTests
    {
        /// <summary>
        /// Gives the item exactly one status in its history, so that status is the current one the
        /// status filters read.
        /// </summary>
        private static InterventionItem Intervention(string sksCode, string statusCode)
        {
            InterventionItem item = new InterventionItem();
            item.SKSCode = sksCode;
            InterventionStatusItem status = new InterventionStatusItem(item);
            status.SKScode = statusCode;
            item.statusHistory.Add(status);
            return item;
        }

        [Test]
        public void KlassFilterNotLeavesOutTheGivenCodesUntilDisabled()
        {
            KlassFilterNOT filter = new KlassFilterNOT("TMTAR04");

            Assert.IsFalse(filter.IsIncluded(Intervention("TMTAR04", "TMTABB03")));
            Assert.IsTrue(filter.IsIncluded(Intervention("KEBA00", "TMTABB03")));

            // Once disabled, the NOT filter lets every item through, the opposite of a disabled
            // status filter below.
            filter.Enabled = false;
            Assert.IsTrue(filter.IsIncluded(Intervention("TMTAR04", "TMTABB03")));
        }

        [Test]
        public void StatusFilterReadsTheCurrentStatusAndExcludesAllWhenDisabled()
        {
            InPlanningFilter filter = new InPlanningFilter();

            Assert.IsTrue(filter.IsIncluded(Intervention("KEBA00", "TMTABB03")));
            Assert.IsFalse(filter.IsIncluded(Intervention("KEBA00", "TMTABB10")));

            // Once disabled, the status filter includes nothing, not even the item it included a
            // moment before.
            filter.Enabled = false;
            Assert.IsFalse(filter.IsIncluded(Intervention("KEBA00", "TMTABB03")));
        }

        [Test]
        public void AndNeedsEveryChildAndOrNeedsOne()
        {
            // This item is in planning but carries the excluded code, so it passes one child
            // filter and fails the other.
            InterventionItem planned = Intervention("TMTAR04", "TMTABB03");

            IJournalItemFilter and = new JournalItemFilterAND();
            and.Add(new InPlanningFilter());
            and.Add(new KlassFilterNOT("TMTAR04"));
            IJournalItemFilter or = new JournalItemFilterOR();
            or.Add(new InPlanningFilter());
            or.Add(new KlassFilterNOT("TMTAR04"));

            Assert.IsFalse(and.IsIncluded(planned));
            Assert.IsTrue(or.IsIncluded(planned));
            // With no children, AND includes the item and OR excludes it, as an empty "all" is
            // true and an empty "any" is false.
            Assert.IsTrue(new JournalItemFilterAND().IsIncluded(planned));
            Assert.IsFalse(new JournalItemFilterOR().IsIncluded(planned));
        }
    }
}

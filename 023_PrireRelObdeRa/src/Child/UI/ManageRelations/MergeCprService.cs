using System.Linq;
using System.Windows.Forms;
using PrireRel.Data;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Parent.DL;

namespace PrireRel.ObdeRa.Child.UI.ManageRelations
{
    /// <summary>
    /// Transfers the CPR number of the open child to a related child that still has a temporary
    /// CPR number: that child takes the CPR number (its temporary one is kept as tempCpr) and the
    /// parents' relations, and the open child is deleted.
    /// </summary>
    public class MergeCprService
    {
        private readonly ManageRelationsUIP _owner;

        public MergeCprService(ManageRelationsUIP owner)
        {
            _owner = owner;
        }

        /// <summary>
        /// Asks first; true when the CPR number was transferred and the open child deleted.
        /// </summary>
        public bool MergeAndDeleteChildren(DataList relations, ChildObject child, ChildObject temporaryCprChild)
        {
            if (MessageBox.Show("CPR-nummer " + child.Cpr + " overføres til barnet med det midlertidige CPR-nummer " + temporaryCprChild.Cpr +
                ", og dette barn slettes. Fortsæt?", "Overfør CPR-nummer", MessageBoxButtons.YesNo, MessageBoxIcon.Question) != DialogResult.Yes)
            {
                return false;
            }

            foreach (ParentObject parent in relations.OfType<ParentObject>())
            {
                ParentChildRelationObject relation = parent.Children.FirstOrDefault(r => r.ChildId == child.ChildId);
                if (relation == null)
                {
                    continue;
                }
                parent.Children.Remove(relation);
                if (!parent.Children.Any(r => r.ChildId == temporaryCprChild.ChildId))
                {
                    relation.ChildId = temporaryCprChild.ChildId;
                    parent.Children.Add(relation);
                }
                DataManagerFactory.parentDataManager.Update(parent);
            }

            string cpr = child.Cpr;
            DataManagerFactory.childDataManager.Remove(child);
            temporaryCprChild.tempCpr = temporaryCprChild.Cpr;
            temporaryCprChild.Cpr = cpr;
            DataManagerFactory.childDataManager.Update(temporaryCprChild);
            return true;
        }
    }
}

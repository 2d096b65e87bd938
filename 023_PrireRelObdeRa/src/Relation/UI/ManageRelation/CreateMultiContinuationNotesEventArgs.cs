/*
 * Wraps a sequence of entity-relation objects in an EventArgs so that an event can pass them to
 * its handlers.
 */
using System.Collections.Generic;
using PrireRel.ObdeRa.Relation.DL;

namespace PrireRel.ObdeRa.Relation.UI.ManageRelation
{
    public class CreateMultiContinuationNotesEventArgs : System.EventArgs
    {
        public IEnumerable<EntityRelationObject> entityRelationObjects;
        
        public CreateMultiContinuationNotesEventArgs(IEnumerable<EntityRelationObject> entityRelationObjects)
        {
            // Keeps the caller's sequence itself, so a lazy query is evaluated only when handlers
            // enumerate it.
            this.entityRelationObjects = entityRelationObjects;
        }
    }
}

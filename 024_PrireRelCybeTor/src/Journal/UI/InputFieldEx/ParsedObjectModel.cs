/*
 * Holds the diagnosis, intervention and material lists that one parse produces. It exposes the
 * lists directly, with Has flags that report whether each list has entries.
 */
using System.Collections.Generic;
using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.UI.InputFieldEx
{
    public class ParsedObjectModel
    {
        List<DiagnoseItem> _arlDiagnoses;
        List<InterventionItem> _arlInterventions;
        List<MaterialItem> _arlMaterials;

        /// <summary>
        /// Starts all three lists empty, so the getters never return null for an instance built
        /// this way.
        /// </summary>
        public ParsedObjectModel()
        {
            _arlDiagnoses = new List<DiagnoseItem>();
            _arlInterventions = new List<InterventionItem>();
            _arlMaterials = new List<MaterialItem>();
        }

        /// <summary>
        /// Stores the given lists by reference without copying them, and a null argument leaves
        /// that field null.
        /// </summary>
        public ParsedObjectModel(List<DiagnoseItem> diagnoses, List<InterventionItem> interventions, List<MaterialItem> materials)
        {
            if (diagnoses != null)
            {
                _arlDiagnoses = diagnoses;
            }

            if (interventions != null)
            {
                _arlInterventions  = interventions;
            }

            if (materials != null)
            {
                _arlMaterials = materials;
            }
        }

        /// <summary>
        /// Returns the stored list itself, so callers can change the model's contents through it.
        /// </summary>
        public List<DiagnoseItem> Diagnoses { get { return _arlDiagnoses; } }
        public List<InterventionItem> Interventions { get { return _arlInterventions; } }
        public List<MaterialItem> Materials { get { return _arlMaterials; } }

        /// <summary>
        /// Returns false for both null and empty lists; for example, null diagnoses passed to the
        /// three-argument constructor give false here while Diagnoses returns null.
        /// </summary>
        public bool HasDiagnoses { get { return _arlDiagnoses != null ? _arlDiagnoses.Count > 0 : false; } }
        public bool HasInterventions { get { return _arlInterventions != null ? _arlInterventions.Count > 0 : false; } }
        public bool HasMaterials { get { return _arlMaterials != null ? _arlMaterials.Count > 0 : false; } }
    }
}

/*
 * Builds an eksternId node from a KlassId, a local numeric or string id and a KlassId domaene, all
 * stored as named children. The four-argument constructor requires at least one local id. The
 * three-argument forms set just one local id and leave the other unset. Generate fills the domaene
 * with a KlassId built from a fixed term string.
 */
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes;
using System;
using System.Xml;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.VaerdiTypes
{
    class EksternId : AbstractVaerdiType
    {
        private const string TAG = "eksternId";

        private const string NODE_EKSTERN_ID = "eksternId";

        private const string NODE_DOMAENE = "domaene";

        private const string NODE_LOKAL_NUM_ID = "lokalNumId";

        private const string NODE_LOKAL_STR_ID = "lokalStrId";

        /// <summary>
        /// The tag and the EksternID child share the name eksternId, so the node contains a child
        /// with its own name.
        /// </summary>
        public override string Tag => "eksternId";

        public KlassId EksternID
        {
            get { return (KlassId)GetNode("eksternId"); }
            set { SetNode("eksternId", value); }
        }

        public LongType LokalNumID
        {
            get { return (LongType)GetNode(NODE_LOKAL_NUM_ID); }
            set { SetNode(NODE_LOKAL_NUM_ID, value); }
        }

        public StringType LokalStrID
        {
            get { return (StringType)GetNode(NODE_LOKAL_STR_ID); }
            set { SetNode(NODE_LOKAL_STR_ID, value); }
        }

        public KlassId Domaene
        {
            get { return (KlassId)GetNode(NODE_DOMAENE); }
            set { SetNode(NODE_DOMAENE, value); }
        }

        public EksternId()
        {
        }

        /// <summary>
        /// Throws ArgumentException only when both local ids are null; if both are passed, both are
        /// kept.
        /// </summary>
        public EksternId(KlassId id, LongType lokalNumId, StringType lokalStrId, KlassId domaene)
        {
            if (lokalNumId == null && lokalStrId == null)
            {
                throw new ArgumentException("lokalNumId and lokalStrId must not both be null");
            }
            EksternID = id;
            LokalNumID = lokalNumId;
            LokalStrID = lokalStrId;
            Domaene = domaene;
        }

        /// <summary>
        /// There is no null check here, so a null lokalNumId is passed to SetNode unchanged.
        /// </summary>
        public EksternId(KlassId id, LongType lokalNumId, KlassId domaene)
        {
            EksternID = id;
            LokalNumID = lokalNumId;
            Domaene = domaene;
        }

        public EksternId(KlassId id, StringType lokalStrId, KlassId domaene)
        {
            EksternID = id;
            LokalStrID = lokalStrId;
            Domaene = domaene;
        }

        public EksternId(XmlElement root) : base(root)
        {
        }

        /// <summary>
        /// Passing an int selects the constructor that takes a LongType, so Generate(k, 12) stores
        /// lokalNumId 12 and sets no LokalStrID.
        /// </summary>
        public static EksternId Generate(KlassId eksternId, int lokalNumId)
        {
            return new EksternId(eksternId, new LongType(lokalNumId), new KlassId(StringType.Generate("PrireRel")));
        }

        public static EksternId Generate(KlassId eksternId, string lokalStrId)
        {
            return new EksternId(eksternId, new StringType(lokalStrId), new KlassId(StringType.Generate("PrireRel")));
        }

        /// <summary>
        /// Returns "EksternId" with a capital E, which differs from the lowercase tag.
        /// </summary>
        protected override string VaerdiTypeName
        {
            get
            {
                return "EksternId";
            }
        }
    }
}

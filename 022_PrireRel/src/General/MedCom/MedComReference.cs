/*
 * Describes one reference. Its kind is fixed at construction. The other fields are set afterwards
 * through plain properties: description, url, sup flag, binary file with its object code and
 * extension types, object identifier and size. ToString picks its text by kind, and ObjectSize
 * prefers the real length of a set file over the stored size.
 */
using System;
using PrireRel.General.MedCom.XML.ClinicalEmail;

namespace PrireRel.General.MedCom
{

    /// <summary>
    /// Represents a reference to either: url, bin, sup or somewhere in the journal, used when creating/sending KE messages
    /// </summary>
    public class MedComReference
    {

        public enum ReferenceType { URL, SUP, BIN, JOURNAL, FILE, CLINICAL, MEDCOM, FreeText, Url, Sup, SupEmail, BinFile };

        ReferenceType type;
        ObjectCodeType binType;
        string description;
        string url;
        bool sup;
        System.IO.FileInfo binFile;
        ObjectExtensionCodeType binExtension;
        Guid objectIdentifier;
        long objectSize;

        /// <summary>
        /// The only place the kind is set, since Type has no setter; the size starts at 0.
        /// </summary>
        public MedComReference(ReferenceType type)
        {
            this.type = type;
            objectSize = 0;
        }

        /// <summary>
        /// When BinFile is set, the file's Length is read on each get and the stored value is
        /// ignored; FileInfo.Length throws FileNotFoundException if the file does not exist.
        /// Without a file, a size of 5000 set earlier is returned as 5000, and an unset size gives
        /// 0.
        /// </summary>
        public long ObjectSize
        {
            get 
            {
                if (BinFile != null)
                {
                    return BinFile.Length;    
                }
                return objectSize;
            }
            set { objectSize = value; }
        }

        public Guid ObjectIdentifier
        {
            get
            {
                return objectIdentifier;
            }
            set
            {
                objectIdentifier = value;
            }
        }
        
        public string Description
        {
            get
            {
                return description;
            }
            set
            {
                description = value;
            }
        }

        public string Url
        {
            get
            {
                return url;
            }
            set
            {
                url = value;
            }
        }

        public bool Sup
        {
            get
            {
                return sup;
            }
            set
            {
                sup = value;
            }
        }

        public System.IO.FileInfo BinFile
        {
            get
            {
                return binFile;
            }
            set
            {
                binFile = value;
            }
        }

        /// <summary>
        /// Read-only; it reports the kind passed to the constructor.
        /// </summary>
        public ReferenceType Type
        {
            get
            {
                return type;
            }
        }

        public ObjectCodeType BinType
        {
            get
            {
                return binType;
            }
            set
            {
                binType = value;
            }
        }

        public ObjectExtensionCodeType BinExtension
        {
            get
            {
                return binExtension;
            }
            set
            {
                binExtension = value;
            }
        }

        /// <summary>
        /// Only URL, SUP, BIN and JOURNAL get special text; every other kind, including Url, Sup
        /// and BinFile, returns Description, which may be null. BIN reads BinFile.Name, so BinFile
        /// must be set. A JOURNAL with no description shows "JOURNAL".
        /// </summary>
        public override string ToString()
        {
            switch (Type)
            {
                case ReferenceType.URL:
                    return Url;
                case ReferenceType.SUP:
                    return "Sup";
                case ReferenceType.BIN:
                    return BinFile.Name;
                case ReferenceType.JOURNAL:
                    return Description != null ? Description : "JOURNAL";
                default:
                    return Description;
            }
        }

    }
}

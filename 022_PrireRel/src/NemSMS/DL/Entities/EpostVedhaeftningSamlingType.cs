/*
 * Wraps a list of e-mail attachment entries so that XmlSerializer writes each one as a repeated
 * EpostVedhaeftning element directly inside EpostVedhaeftningSamling, with no extra list wrapper.
 * The list lives in one field that the EpostVedhaeftningCollection property creates on first use.
 * Each list-style member of the class goes through that property, so none of them meets a null
 * list.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Xml.Schema;
using System.Xml.Serialization;

namespace PrireRel.NemSMS.DL.Entities
{
    [Serializable()]
    [XmlType(Namespace = "urn:oio:dkal:1.0.0", TypeName = "EpostVedhaeftningSamlingType")]
    [XmlRoot(Namespace = "urn:oio:dkal:1.0.0", IsNullable = false, ElementName = "EpostVedhaeftningSamling")]
    [EditorBrowsable(EditorBrowsableState.Advanced)]
#pragma warning disable CS0618
    public class EpostVedhaeftningSamlingType
    {
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlElement(Type = typeof(EpostVedhaeftningType), Form = XmlSchemaForm.Qualified, IsNullable = false, ElementName = "EpostVedhaeftning", Namespace = "urn:oio:dkal:1.0.0")]
        public EpostVedhaeftningCollection __EpostVedhaeftningCollection;

        /// <summary>
        /// DispId -4 is the COM enumerator dispatch id, which lets COM clients iterate the
        /// attachments with For Each.
        /// </summary>
        [DispId(-4)]
        public IEnumerator GetEnumerator()
        {
            return this.EpostVedhaeftningCollection.GetEnumerator();
        }

        public EpostVedhaeftningType Add(EpostVedhaeftningType obj)
        {
            return this.EpostVedhaeftningCollection.Add(obj);
        }

        [XmlIgnore()]
        public EpostVedhaeftningType this[int index]
        {
            get { return this.EpostVedhaeftningCollection[index]; }
        }

        [XmlIgnore()]
        public int Count
        {
            get { return this.EpostVedhaeftningCollection.Count; }
        }

        public void Clear()
        {
            this.EpostVedhaeftningCollection.Clear();
        }

        /// <summary>
        /// The item is looked up before it is removed, so an out-of-range index fails before the
        /// list changes; the removed item is returned to the caller.
        /// </summary>
        public EpostVedhaeftningType Remove(int index)
        {
            EpostVedhaeftningType obj = this.EpostVedhaeftningCollection[index];
            this.EpostVedhaeftningCollection.Remove(obj);
            return obj;
        }

        public void Remove(object obj)
        {
            ((ArrayList)this.EpostVedhaeftningCollection).Remove(obj);
        }

        [XmlIgnore()]
        public EpostVedhaeftningCollection EpostVedhaeftningCollection
        {
            // Creating the list here means a new instance reports Count 0 and enumerates nothing
            // instead of failing; an empty list adds no elements to the output.
            get
            {
                if (__EpostVedhaeftningCollection == null) __EpostVedhaeftningCollection = new EpostVedhaeftningCollection();
                return __EpostVedhaeftningCollection;
            }
            set { __EpostVedhaeftningCollection = value; }
        }

        public EpostVedhaeftningSamlingType()
        {
        }

    }
#pragma warning restore CS0618
}

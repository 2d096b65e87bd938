using log4net;
using System;
using System.Collections.Generic;
using System.Xml;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema {
    /**
    ** An AbstractNode is an abstract class that is subclassed by all the
    ** XMLWriter classes.  It provides the basic functionality needed
    ** by those classes.
    **/
    abstract internal class AbstractNode {
        /// <summary>
        /// Child nodes keyed by element name. Each key becomes an XML element name when written, so
        /// it must be a valid XML name.
        /// </summary>
        [System.Diagnostics.DebuggerBrowsable(System.Diagnostics.DebuggerBrowsableState.Never)]
        private Dictionary<string, AbstractNode> nodes = new Dictionary<string, AbstractNode>();

        public AbstractNode() {
        }

        abstract public string Tag {
            get;
        }

        /**
        ** Called to create a xml node of the element.
        **/
        public virtual XmlElement Write(
          XmlDocument doc,
          string name) {
            XmlElement xe = doc.CreateElement(name);

            // The full class name is stored so Read can rebuild the same type. Renaming or moving
            // a subclass stops existing files from reading back.
            Type t = this.GetType();
            XmlAttribute type = doc.CreateAttribute("type");
            type.Value = t.FullName;
            xe.Attributes.Append(type);

            Write(doc, xe);

            return xe;
        }

        /**
        ** Called to create a corresponding object of an XML element.
        **/
        public static AbstractNode Read(XmlElement root) {
            XmlNode node = root.Attributes.GetNamedItem("type");

            if (node == null) {
                throw new Exception("XML node missing \"type\" attribute");
            }

            string aName = node.Value;
            // Only types in this assembly resolve, and the name must match exactly. With
            // throwOnError false, an unknown name gives null here rather than throwing.
            Type nodeType = System.Reflection.Assembly.GetExecutingAssembly().GetType(aName, false);
            // Abstract types and types outside the AbstractNode hierarchy are rejected before any
            // instance is created.
            if (nodeType == null || nodeType.IsAbstract || !typeof(AbstractNode).IsAssignableFrom(nodeType)) {
                throw new Exception("XML node has unknown \"type\" attribute: " + aName);
            }
            // Needs a public parameterless constructor, or CreateInstance throws
            // MissingMethodException.
            AbstractNode an = (AbstractNode)System.Activator.CreateInstance(nodeType);
            an.Read(root.ChildNodes);
            return an;
        }

        /**
        ** Called from a subclass to get the value associated with a given element.
        **/
        protected AbstractNode GetNode(string key) {
            // An absent child yields null, so typed property getters return null for missing
            // elements.
            if (nodes.ContainsKey(key)) {
                return nodes[key];
            }
            return null;
        }

        /**
        **  Called from a subclass to set the value of an element.
        **/
        protected void SetNode(string key, AbstractNode node) {
            // Setting null keeps the key, but Write skips null entries, so no element is emitted.
            nodes[key] = node;
        }

        /**
        ** This method should look at the passed nodes, typecast each to an
        ** XmlElement, and call Read on each, and store the results in
        ** the local dictionary.
        **/
        protected virtual void Read(XmlNodeList nodes) {
            // Whitespace, comments and other non-element children are ignored.
            foreach (XmlNode node in nodes) {
                if (node is XmlElement) {
                    // Child element names must be unique; a repeated name makes Add throw
                    // ArgumentException.
                    this.nodes.Add(node.Name, Read((XmlElement)node));
                }
            }
        }

        /**
        ** Writes itself to an xml node.
        **/
        protected virtual void Write(
          XmlDocument doc,
          XmlElement root) {
            // Children are written in dictionary enumeration order, not a declared schema order.
            foreach (KeyValuePair<string, AbstractNode> node in nodes) {
                if (node.Value != null) {
                    Type t = node.Value.GetType();
                    XmlAttribute type = doc.CreateAttribute("type");
                    type.Value = t.FullName;

                    XmlElement childRoot = node.Value.Write(doc, node.Key);
                    // Append replaces an attribute with the same name, so the child keeps a single
                    // "type" attribute.
                    childRoot.Attributes.Append(type);
                    root.AppendChild(childRoot);
                }
            }
        }

        /// <summary>
        /// A null element writes nothing, which is how optional values are left out.
        /// </summary>
        protected static void WriteOptionalElement(
          XmlDocument doc,
          XmlElement root,
          string name,
          ComplexTypes.AbstractComplexType element) {
            if (element != null) {
                XmlElement xe = element.Write(doc, name);
                root.AppendChild(xe);
            }
        }

        protected static void WriteOptionalElement(
          XmlDocument doc,
          XmlElement root,
          string name,
          SimpleTypes.AbstractSimpleType element) {
            if (element != null) {
                XmlElement xe = element.Write(doc, name);
                root.AppendChild(xe);
            }
        }

        /**
        ** Returns an XmlAttribute with the proper formatting.
        **/
        protected static XmlAttribute CreateValueAttribute(
          XmlDocument doc,
          string prefix,
          string name,
          string namespaceURI,
          string value) {
            XmlAttribute attribute = doc.CreateAttribute(prefix, name, namespaceURI);
            attribute.Value = value;
            return attribute;
        }


    }
}

// The archive of the Acadre stand-in (Program): a folder per CPR number, whose files are that
// person's documents, and the register register.xml beside them, which numbers each document and
// holds its metadata and the archive's user, document status and document category lists. Answers
// the operations 023's Acadre class calls, shaped as 023's message contracts read them.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Xml.Linq;

namespace AcadreStandIn
{
    public class Archive
    {
        private static readonly XNamespace Case = "http://www.traen.com/2006/08/01/case";

        public string Folder { get; private set; }
        private readonly string registerFile;

        public Archive(string folder)
        {
            Folder = folder;
            Directory.CreateDirectory(folder);
            registerFile = Path.Combine(folder, "register.xml");
        }

        /// <summary>
        /// The reply's child elements for the operation of the service file (AcadreServiceV4, V6, V7)
        /// that the contracts place it in; they take the namespace of the request's element.
        /// </summary>
        public IEnumerable<XElement> Answer(string service, string operation, XElement request)
        {
            XNamespace ns = request.Name.Namespace;
            XElement register = Register();
            switch (service + "." + operation)
            {
                case "AcadreServiceV7.GetCasesForIdentity":
                    return new[] { new XElement(ns + "CasesForIdentity", CasesForIdentity(register, request, ns)) };
                case "AcadreServiceV7.GetUserList":
                    return new[] { List(register, "user", ns + "UserListResponse", ns + "UserType", "Id", "Initials", "Name") };
                case "AcadreServiceV7.GetDocumentStatusList":
                    return new[] { List(register, "documentStatus", ns + "DocumentStatusListResponse", ns + "DocumentStatusType", "Literal", "Description") };
                case "AcadreServiceV7.GetDocumentCategoryList":
                    return new[] { List(register, "documentCategory", ns + "DocumentCategoryListResponse", ns + "DocumentCategoryType", "Literal", "Description") };
                case "AcadreServiceV6.GetMainDocument":
                    return new[] { MainDocument(Document(register, (string)request.Element(ns + "DocumentIdentifier")), ns) };
                case "AcadreServiceV4.GetFileName":
                    return new[] { new XElement(ns + "FileName", (string)FileVersion(register, request, ns).Attribute("file")) };
                case "AcadreServiceV4.GetPhysicalDocument":
                    XElement document = FileVersion(register, request, ns);
                    return new[] { new XElement(ns + "XMLBinary", Convert.ToBase64String(File.ReadAllBytes(PathOf(document)))) };
                default:
                    throw new ArgumentException("No operation " + operation + " in " + service);
            }
        }

        /// <summary>
        /// The register, with an entry added for each file in a CPR folder that it does not hold yet:
        /// the next number, the file name as title (without extension) and description, the day it is
        /// registered and the file's own date; category, status and case-file manager stay empty
        /// until they are written into the register by hand.
        /// </summary>
        private XElement Register()
        {
            XElement register = File.Exists(registerFile) ? XElement.Load(registerFile) : new XElement("archive");
            int count = register.Elements().Count();
            foreach (string personFolder in Directory.GetDirectories(Folder).OrderBy(f => f))
            {
                foreach (string file in Directory.GetFiles(personFolder).OrderBy(f => f))
                {
                    string cpr = Path.GetFileName(personFolder), name = Path.GetFileName(file);
                    if (!register.Elements("document").Any(d => (string)d.Attribute("cpr") == cpr && (string)d.Attribute("file") == name))
                    {
                        int id = register.Elements("document").Select(d => (int)d.Attribute("id")).DefaultIfEmpty(0).Max() + 1;
                        register.Add(new XElement("document", new XAttribute("id", id), new XAttribute("cpr", cpr), new XAttribute("file", name),
                            new XAttribute("title", Path.GetFileNameWithoutExtension(name)), new XAttribute("description", name),
                            new XAttribute("category", ""), new XAttribute("status", ""), new XAttribute("casefilemanager", ""),
                            new XAttribute("registered", DateTime.Today.ToString("yyyy-MM-dd")),
                            new XAttribute("date", File.GetLastWriteTime(file).ToString("yyyy-MM-dd"))));
                    }
                }
            }
            if (register.Elements().Count() != count || !File.Exists(registerFile))
            {
                register.Save(registerFile);
            }
            return register;
        }

        /// <summary>
        /// One case per CPR folder whose name has the identity's digits, holding the documents of the
        /// register filed there whose file is still in the folder. The cases have no case type, so a
        /// restriction to case types finds none.
        /// </summary>
        private IEnumerable<XElement> CasesForIdentity(XElement register, XElement request, XNamespace ns)
        {
            string cpr = Digits((string)request.Element(ns + "IdentityNumber"));
            bool restricted = request.Element(ns + "RestrictToCaseTypes")?.HasElements == true;
            bool includeDocuments = (bool?)request.Element(ns + "IncludeDocuments") == true;
            return register.Elements("document")
                .Where(d => !restricted && cpr.Length > 0 && Digits((string)d.Attribute("cpr")) == cpr && File.Exists(PathOf(d)))
                .GroupBy(d => (string)d.Attribute("cpr"))
                .Select(c => new XElement(ns + "CaseContainerType",
                    new XElement(ns + "Case", new XElement(Case + "CaseFileIdentifier", c.Key)),
                    includeDocuments ? c.Select(d => new XElement(ns + "Documents",
                        new XElement(ns + "Document", new XElement(Case + "DocumentIdentifier", (string)d.Attribute("id"))))) : null));
        }

        /// <summary>
        /// A document's record (registration, dates, description, case-file manager), the document
        /// (title, category, status) and its one version, version 1, whose file reference is the
        /// document's number.
        /// </summary>
        private static XElement MainDocument(XElement d, XNamespace ns)
        {
            return new XElement(ns + "DocumentResponse",
                new XElement(ns + "Record",
                    new XElement(Case + "RecordIdentifier", (string)d.Attribute("id")),
                    new XElement(Case + "RegistrationDate", (string)d.Attribute("registered")),
                    new XElement(Case + "DocumentDate", (string)d.Attribute("date")),
                    new XElement(Case + "DescriptionText", (string)d.Attribute("description")),
                    new XElement(Case + "CaseFileManagerReference", (string)d.Attribute("casefilemanager"))),
                new XElement(ns + "Document",
                    new XElement(Case + "DocumentIdentifier", (string)d.Attribute("id")),
                    new XElement(Case + "DocumentTitleText", (string)d.Attribute("title")),
                    new XElement(Case + "DocumentCategoryCode", (string)d.Attribute("category")),
                    new XElement(Case + "DocumentStatusCode", (string)d.Attribute("status"))),
                new XElement(ns + "DocumentVersion",
                    new XElement(Case + "DocumentVersionIdentifier", "1"),
                    new XElement(Case + "DocumentFileReference", (string)d.Attribute("id"))));
        }

        /// <summary>
        /// The register's entries of one kind as a list of the given type, one element per field,
        /// each read from the entry's attribute of the field's name in lower case.
        /// </summary>
        private static XElement List(XElement register, string entry, XName list, XName type, params string[] fields)
        {
            return new XElement(list, register.Elements(entry).Select(e =>
                new XElement(type, fields.Select(f => new XElement(type.Namespace + f, (string)e.Attribute(f.ToLowerInvariant()) ?? "")))));
        }

        private XElement FileVersion(XElement register, XElement request, XNamespace ns)
        {
            XElement reference = request.Element(ns + "FileVersionReference");
            string version = (string)reference.Element(ns + "Version");
            if (version != "1")
            {
                throw new ArgumentException("No version " + version + " of file " + (string)reference.Element(ns + "FileReference"));
            }
            return Document(register, (string)reference.Element(ns + "FileReference"));
        }

        private XElement Document(XElement register, string id)
        {
            XElement document = register.Elements("document").FirstOrDefault(d => (string)d.Attribute("id") == id);
            if (document == null || !File.Exists(PathOf(document)))
            {
                throw new ArgumentException("No document " + id);
            }
            return document;
        }

        private string PathOf(XElement document)
        {
            return Path.Combine(Folder, (string)document.Attribute("cpr"), (string)document.Attribute("file"));
        }

        private static string Digits(string text)
        {
            return new string((text ?? "").Where(char.IsDigit).ToArray());
        }
    }
}

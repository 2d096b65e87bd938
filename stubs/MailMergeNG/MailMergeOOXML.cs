// Stand-in for the MailMergeNG library's OOXML merger, as 031's MailMergeUtil calls it: the merge
// data is ";"-separated text, one record a line, the first line naming the fields. Each record
// gives one copy of the Word template in the temp folder, with every «Field» in the document text
// replaced by the record's value.
using System;
using System.Collections.Generic;
using System.IO;
using System.IO.Compression;
using System.Security;

namespace MailMergeNG
{
    public class MailMergeOOXML
    {
        private readonly string templateFileName;

        public MailMergeOOXML(string templateFileName)
        {
            this.templateFileName = templateFileName;
        }

        /// <summary>
        /// Returns the paths of the merged documents, one a record.
        /// </summary>
        public List<string> MergeCSVData(string csvData)
        {
            List<string> targets = new List<string>();
            string[] lines = csvData.Split(new[] { "\r\n", "\n" }, StringSplitOptions.RemoveEmptyEntries);
            if (lines.Length < 2)
                return targets;
            string[] fields = lines[0].Split(';');
            string baseName = Path.GetFileNameWithoutExtension(templateFileName);
            for (int record = 1; record < lines.Length; record++)
            {
                string[] values = lines[record].Split(';');
                string target = Path.Combine(Path.GetTempPath(), baseName + "_" + record + ".docx");
                File.Copy(templateFileName, target, true);
                using (ZipArchive archive = ZipFile.Open(target, ZipArchiveMode.Update))
                {
                    ZipArchiveEntry entry = archive.GetEntry("word/document.xml");
                    if (entry != null)
                    {
                        string xml;
                        using (StreamReader reader = new StreamReader(entry.Open()))
                            xml = reader.ReadToEnd();
                        for (int i = 0; i < fields.Length; i++)
                            xml = xml.Replace("«" + fields[i] + "»", SecurityElement.Escape(i < values.Length ? values[i] : ""));
                        entry.Delete();
                        entry = archive.CreateEntry("word/document.xml");
                        using (StreamWriter writer = new StreamWriter(entry.Open()))
                            writer.Write(xml);
                    }
                }
                targets.Add(target);
            }
            return targets;
        }
    }
}

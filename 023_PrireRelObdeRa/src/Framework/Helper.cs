using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;

namespace PrireRel.ObdeRa.Framework
{
  class Helper
  {
    // Kopieret fra ListOfStringsToCommaSeparatedString klassen i Frontpage som ikke umiddelbart virkede at genbruge direkte.
    // Denne her er finpudsct og tilpasset. Konflikterende variabnavne tilpasset.
    // Rettelser i denne her bør overføres til Frontpage ListOfStringsToCommaSeparatedString eller omvendt for ikke at få 
    // nogle forskelle.
    public static String ListOfStringsToCommaSeparatedString(List<String> fields, bool uppercaseFirstLetter = true,
        bool appendPunctuation = true, bool separateLastTwoWithAnd = true)
    {
      // Null or an all-empty list gives an empty string, before any punctuation or capital is
      // added.
      if (fields == null)
      {
        return "";
      }

      // Ignorer tomme poster.
      List<String> newFields = new List<string>();
      foreach (String field in fields)
      {
        if (!String.IsNullOrEmpty(field))
        {
          newFields.Add(field);
        }
      }

      fields = newFields;

      if (fields.Count == 0)
      {
        return "";
      }

      StringBuilder fullstring = new StringBuilder();
      if (fields.Count == 1)
      {
        fullstring.Append(fields[0]);
      }
      else if (fields.Count == 2)
      {
        fullstring.Append(fields[0]);
        if (separateLastTwoWithAnd)
        {
          fullstring.Append(" og ");
        }
        else
        {
          fullstring.Append(", ");
        }
        fullstring.Append(fields[1]);
      }
      else
      {
        // With three or more items, all but the last are joined by ", " and the last is joined by
        // " og " or ", ". Example: a, b, c gives "A, b og c."
        for (int i = 0; i <= fields.Count - 2; i++)
        {
          if (fullstring.Length > 0)
          {
            fullstring.Append(", ");
          }
          fullstring.Append(fields[i]);
        }
        if (separateLastTwoWithAnd)
        {
          fullstring.Append(" og ");
        }
        else
        {
          fullstring.Append(", ");
        }
        fullstring.Append(fields[fields.Count - 1]);
      }

      if (appendPunctuation)
      {
        fullstring.Append(".");
      }

      if (uppercaseFirstLetter)
      {
        // Capitalises only the first character; the list is non-empty here, so index 0 exists.
        return fullstring.ToString(0, 1).ToUpper() + fullstring.ToString(1, fullstring.Length - 1);
      }
      return fullstring.ToString();
    }
  }
}

using System;
using System.Windows.Forms;

using static PrireRel.Framework.Statics;
using PrireRel.General;
using PrireRel.Journal;




namespace PrireRel.ObdeRa.Framework
{
  class SchemaUIHelper
  {
    /// <summary>
    /// Dene metode kigger på alle labels der findes på den givne control og replacer for eksempel "A¹" med det rigtige navn fra keyword manageren
    /// </summary>
    /// <param name="ctrl"></param>
    public static void ModifySchemaTexts(Control ctrl)
    {
      foreach (Control c in UIHelper.GetAllControls(ctrl.Controls))
      {
        if (typeof(Label).IsAssignableFrom(c.GetType()))
        {
          // A label is changed only when the keyword gives a text other than the placeholder
          // itself, so labels stay unchanged without a keyword.
          if (!SchemaTextA1.Equals(CONST_A1) && c.Text.Contains(CONST_A1))
          {
            c.Text = c.Text.Replace(CONST_A1, SchemaTextA1);
          }
          if (!SchemaTextB1.Equals(CONST_B1) && c.Text.Contains(CONST_B1))
          {
            c.Text = c.Text.Replace(CONST_B1, SchemaTextB1);
          }
          if (!SchemaTextC1.Equals(CONST_C1) && c.Text.Contains(CONST_C1))
          {
            c.Text = c.Text.Replace(CONST_C1, SchemaTextC1);
          }
          if (!SchemaTextD1.Equals(CONST_D1) && c.Text.Contains(CONST_D1))
          {
            c.Text = c.Text.Replace(CONST_D1, SchemaTextD1);
          }
        }
      }
    }

    private const String CONST_SCHEMA_NAME_REPLACE_KEYWORD_NAME = "InfantSchemaHeaders";
    private const String CONST_A1 = "A¹";
    private const String CONST_B1 = "B¹";
    private const String CONST_C1 = "C¹";
    private const String CONST_D1 = "D¹";

    /// <summary>
    /// Hent tekst værdien der er defineret på keywordet der svare til A1
    /// </summary>
    public static String SchemaTextA1
    {
      get { return GetKeywordValue(CONST_A1); }
    }
    /// <summary>
    /// Hent tekst værdien der er defineret på keywordet der svare til B1
    /// </summary>
    public static String SchemaTextB1
    {
      get { return GetKeywordValue(CONST_B1); }
    }

    /// <summary>
    /// Hent tekst værdien der er defineret på keywordet der svare til C1
    /// </summary>
    public static String SchemaTextC1
    {
      get { return GetKeywordValue(CONST_C1); }
    }

    /// <summary>
    /// Hent tekst værdien der er defineret på keywordet der svare til D1
    /// </summary>
    public static String SchemaTextD1
    {
      get { return GetKeywordValue(CONST_D1); }
    }

    /// <summary>
    /// Returns the first non-empty keyword item among four spellings: lower case, lower with "1"
    /// for "¹", upper case, upper with "1". Example: "A¹" tries "a¹", "a1", "A¹", "A1". Returns the
    /// input when nothing is found.
    /// </summary>
    private static String GetKeywordValue(String val)
    {
      // Robusthedstjek da man nogle gange kommer her i forbindelse med SchemaFlexEditorUIPN.StartFunction med ext. kald
      if (PrireRel.ObdeRa.Data.DataManagerFactory.keywordManager != null)
      {
        PrireRel.General.Keyword k = PrireRel.ObdeRa.Data.DataManagerFactory.keywordManager.GetKeyword(CONST_SCHEMA_NAME_REPLACE_KEYWORD_NAME);

        if (k != null)
        {
          if (!k.GetItemValue(val.ToLower()).Equals(""))
          {
            return k.GetItemValue(val.ToLower());
          }

          if (!k.GetItemValue(val.ToLower().Replace("¹", "1")).Equals(""))
          {
            return k.GetItemValue(val.ToLower().Replace("¹", "1"));
          }

          if (!k.GetItemValue(val.ToUpper()).Equals(""))
          {
            return k.GetItemValue(val.ToUpper());
          }

          if (!k.GetItemValue(val.ToUpper().Replace("¹", "1")).Equals(""))
          {
            return k.GetItemValue(val.ToUpper().Replace("¹", "1"));
          }
        }
      }
      return val;
    }
  }
}

/*
 * Holds the six statistic plugin instances and, for each name listed in
 * LORVAFENStatisticCollector.xml, whether it is enabled. The constructor and saveSetup both set
 * the product name, build a ConfigurationManager and call LoadConfiguration before they touch the
 * file in its ConfigFolder. The constructor reads the comma-separated load list and each plugin's
 * enable flag. saveSetup writes the current pluginEnabled values back for every name in
 * pluginList.
 */
using System;
using System.Collections.Generic;
using System.Xml;
using PrireRel.Configuration;
using PrireRel.Framework;

namespace PrireRel.CybeTor.StatisticCollector
{
/// <summary>
/// Holds the statistic plugins and, by name, whether each is enabled in LORVAFENStatisticCollector.xml.
/// </summary>
public class PluginManager
{
    public List<AbstractStatisticPlugin> plugins;
    public List<string> pluginList;
    public Dictionary<string, bool> pluginEnabled;

    public Dictionary<int, string> pluginListBoxIndex =
      new Dictionary<int, string>(5);

    public PluginManager()
	{
      InterventionStatistic intTmp = new InterventionStatistic();
      DiagnoseStatistic diaTmp = new DiagnoseStatistic();
      InterventionPatientDagsOptaelning intDailyStatis =
        new InterventionPatientDagsOptaelning();
      DiagnosePatientDagsOptaelning diaDailyStatis =
        new DiagnosePatientDagsOptaelning();
      ProduktionsStatistik prodStatis = new ProduktionsStatistik();
      Easyrec easy_records = new Easyrec();

      plugins = new List<AbstractStatisticPlugin>(5);
      pluginList = new List<string>(5);
      pluginEnabled = new Dictionary<string, bool>(5);
      pluginListBoxIndex = new Dictionary<int, string>(5);

      plugins.Add(intTmp);
      plugins.Add(intDailyStatis);
      plugins.Add(diaTmp);
      plugins.Add(diaDailyStatis);
      plugins.Add(prodStatis);
      plugins.Add(easy_records);

      Product.Name = Product.Names.LORVAFEN;

      ConfigurationManager confMgr =
        new ConfigurationManager(AppDomain.CurrentDomain.BaseDirectory,
                                 PrireRel.CybeTor.
                                 ConfigurationManager.ClientLanguage.da,
                                 "LORVAFEN - ", null);
      confMgr.LoadConfiguration();
      XmlDocument xdoc = new XmlDocument();
      try
      {
        // If the file is missing, a default document listing all six plugin names is created and
        // saved, so later runs find the file.
        xdoc.Load(confMgr.ConfigFolder + "\\LORVAFENStatisticCollector.xml");
      }
      catch (System.IO.FileNotFoundException)
      {
        string BomDocument = "<config><plugins><load>InterventionStatistic, InterventionPatientDagsOptaelning, DiagnoseStatistic, DiagnosePatientDagsOptaelning, ProduktionsStatistik, Easyrec</load></plugins></config>";
        xdoc.LoadXml(BomDocument);
        xdoc.Save(confMgr.ConfigFolder + "\\LORVAFENStatisticCollector.xml");
      }
      // The load value is split on commas and each name is trimmed, so "A, B" gives "A" and "B".
      // An empty value yields a single empty name.
      string[] pluginTmp = confMgr.GetString(xdoc, "plugins", "load", "")
        .Split(new char[] { ',' });
      foreach (string t in pluginTmp)
      {
        pluginList.Add(t.Trim());
        // Enable is read with a default of false, and the default document has no enable entries,
        // so every plugin in it starts disabled.
        bool goFish = confMgr.GetBoolean(xdoc, t.Trim(), "enable", false);
        // Dictionary.Add throws if the same name appears twice in the load list.
        pluginEnabled.Add(t.Trim(), goFish);
      }
    }

    public void disabled(string name)
    {
    }

    public void readSetup()
	{
	}

    public void saveSetup()
    {
      Product.Name = Product.Names.LORVAFEN;
      ConfigurationManager confMgr =
        new ConfigurationManager(AppDomain.CurrentDomain.BaseDirectory,
                                 PrireRel.CybeTor.
                                 ConfigurationManager.ClientLanguage.da,
                                 "LORVAFEN - ", null);
      confMgr.LoadConfiguration();
      XmlDocument xdoc = new XmlDocument();
      try
      {
        xdoc.Load(confMgr.ConfigFolder + "\\LORVAFENStatisticCollector.xml");
      }
      catch (System.IO.FileNotFoundException)
      {
        // Here the default document is only loaded, not saved; the single Save below writes it
        // together with the flags.
        string BomDocument = "<config><plugins><load>InterventionStatistic, InterventionPatientDagsOptaelning, DiagnoseStatistic, DiagnosePatientDagsOptaelning, ProduktionsStatistik, Easyrec</load></plugins></config>";
        xdoc.LoadXml(BomDocument);
      }

      // Every name in pluginList was added to pluginEnabled in the constructor, so the lookup
      // finds a key.
      foreach (string name in pluginList)
      {
        confMgr.SetBoolean(xdoc, name, "enable", pluginEnabled[name]);
      }

      xdoc.Save(confMgr.ConfigFolder + "\\LORVAFENStatisticCollector.xml");
    }
}
}

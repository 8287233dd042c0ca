/*
 * Keeps a list of address strings beside a parallel list of selection flags, where index i of one
 * always pairs with index i of the other, so every method that adds, removes or reorders changes
 * both together. The constructor can load pairs from a comma-separated file under g.appPath, and
 * save writes them back one "address,flag" line each.
 */
using System;
using System.Windows.Forms;
using System.IO;
using System.Collections.Generic;

namespace SLPCommon {
  public class ccIPList {
    ccGlobal g;
    public List<string> ips = new List<string>();
    public List<bool> selected = new List<bool>();
    private string fileName = "ips.pref";
    public string err = "";

    /// <summary>
    /// With pReadFromFile false, or no file present, both lists stay empty.
    /// </summary>
    public ccIPList(ref ccGlobal pG, bool pReadFromFile) {
      g = pG;
      clear();
      if (!pReadFromFile)
        return;
      
      fileName = g.appPath + fileName;
      if (!File.Exists(fileName))
        return;

      string[] lLines;
      string[] lParts;

      lLines = File.ReadAllLines(fileName);
      Array.Sort(lLines);

      foreach (string lLine in lLines) {
        lParts = lLine.Split(',');
        ips.Add(lParts[0]);
        try {
          // A line with no comma has no second part, so the address is added unselected.
          selected.Add(lParts[1] == g.bTrue);

        } catch{ selected.Add(false); }
      }
    }

    public int count {
      get { return(ips.Count); }
    }

    /// <summary>
    /// Counts true flags; flags true, false, true give 2.
    /// </summary>
    public int countSelected {
      get { 
        int lRet = 0;
        for (int i = 0; i < ips.Count; i++) {
          if (selected[i])
            lRet++;
        }
        return(lRet);
      }
    }

    public void clear() {
      ips = new List<string>();
      selected = new List<bool>();
    }

    public bool save() {
      string lLines = "";

      for (int i = 0; i < ips.Count; i++) {
        // The flag is written as bool text ("True"/"False"), followed by g.crlf.
        lLines = lLines + ips[i] + ',' + selected[i] + g.crlf;
      }
      try {
        File.WriteAllText(fileName, lLines);
        
      } catch (Exception e) {
        // A write failure is reported through err and a false return rather than thrown.
        err = e.Message;
        return(false);
      }

      return(true);
    }

    public void sort () {
      // Array.Sort(keys, items) moves each flag with its address, keeping the pairing.
      string[] lIps = ips.ToArray();
      bool[] lSelected = selected.ToArray();
      Array.Sort(lIps, lSelected);
      ips = new List<string>(lIps);
      selected = new List<bool>(lSelected);
    }

    /// <summary>
    /// An address already listed keeps its old flag; the new one is ignored.
    /// </summary>
    public void add(string pIP, bool pSelected) {

      // if IP not already listed then we add it
		if (ips.IndexOf(pIP) < 0) {
		  ips.Add(pIP);
		  selected.Add(pSelected);
		}
    }

    public void delSelected () {
      // Walks backwards so removals do not shift entries not yet checked.
      for (int i = ips.Count - 1; i >= 0; i--) {
        if (selected[i])
          del(ips[i]);
      }
    }

    /// <summary>
    /// Removes only the first match; an unknown address changes nothing.
    /// </summary>
    public void del(string pIP) {
      for (int i = 0; i < ips.Count; i++) {
        if (ips[i] == pIP) {
          ips.RemoveAt(i);
          selected.RemoveAt(i);
          return;
        }
      }
    }

    /// <summary>
    /// Removing then re-adding moves the address to the end with the new flag.
    /// </summary>
    public void set(string pIP, bool pSelected) {
      del(pIP);
      add(pIP, pSelected);
    }
  }
}

using System;
using System.Collections.Generic;
using System.Runtime.InteropServices; //for P/Invoke
using System.Security;
using System.Linq;
using System.Text;

namespace ProSteelTools
{
  //*************************************************  KLASSEN: START   ********************************************
  //classes
  public class dataParts : IComparable
  {
    //private variables
    private int dpIdentifier;
    private string dpName;
    private double dpWeight;
    private double dpPaintarea;
    private double dpSectionOrLength;
    private long dpCount;
    private string dpStyle;

    //constructor
    public dataParts()
    {
      dpIdentifier = 0;
      dpName = string.Empty;
      dpWeight = 0;
      dpPaintarea = 0;
      dpSectionOrLength = 0;
      dpCount = 0;
      dpStyle = string.Empty;

    }

    public int CompareTo(object objekt)
    {
      dataParts compDataPart = (dataParts)objekt;

      // Sorts by weight descending, heaviest first; NaN weights compare equal to everything.
      if (this.dpWeight > compDataPart.dpWeight) return -1;
      if (this.dpWeight < compDataPart.dpWeight) return 1;
      return 0;
    }

    /// <summary>
    /// Overwrites every field at once; the surface value is stored as the paint area.
    /// </summary>
    public void SaveDataPart(int pIdentifier, string pName, double pWeight, double pSurface, double pSectionOrLength, long pCount, string pStyle)
    {
      dpIdentifier = pIdentifier;
      dpName = pName;
      dpWeight = pWeight;
      dpPaintarea = pSurface;
      dpSectionOrLength = pSectionOrLength;
      dpCount = pCount;
      dpStyle = pStyle;
    }

    public void SaveDataPartName(string pName)
    {
      dpName = pName;
    }

    public int GetIdentifier()
    {
      return dpIdentifier;
    }

    public string GetName()
    {
      return dpName;
    }

    public double GetWeight()
    {
      return dpWeight;
    }

    public double GetPaintarea()
    {
      return dpPaintarea;
    }

    public double GetSectionOrLength()
    {
      return dpSectionOrLength;
    }

    public long GetCount()
    {
      return dpCount;
    }

    public string GetStyle()
    {
      return dpStyle;
    }

    //String logischer Vergleich
    [SuppressUnmanagedCodeSecurity]
    internal static class SafeNativeMethods
    {
      [DllImport("shlwapi.dll", CharSet = CharSet.Unicode)]
      public static extern int StrCmpLogicalW(string psz1, string psz2);
    }

    // Wrapper für den Aufruf
    public class nameComparer : System.Collections.IComparer
    {  // String comparison  using StrCmpLogicalW SHLWAPI.DLL method
      public int Compare(object x, object y) // string compare method
      {
        // Natural order compares digit runs as numbers, so "T2" sorts before "T10". The object
        // must be a dataParts, or the cast throws.
        string sx = ((dataParts)x).dpName;
        string sy = ((dataParts)y).dpName;
        //https://de.wikipedia.org/wiki/Natürliche_Sortierfolge
        return dataParts.SafeNativeMethods.StrCmpLogicalW(sx, sy);
      }
    }

    // Wrapper für den Aufruf
    public class IndexComparer : System.Collections.IComparer
    {
      public int Compare(object o1, object o2) // Index aufsteigend
      {
        int si = ((dataParts)o1).dpIdentifier;
        int sj = ((dataParts)o2).dpIdentifier;
        // Ascending by identifier, unlike the descending weight orders.
        if (si > sj) return 1;
        if (si < sj) return -1;
        return 0;
      }
    }

    // Wrapper für den Aufruf
    public class WeightComparer : System.Collections.IComparer
    {
      public int Compare(object o1, object o2) // Gewicht maximales gewicht zuerst
      {
        double si = ((dataParts)o1).dpWeight;
        double sj = ((dataParts)o2).dpWeight;
        // Descending, the same order as CompareTo, so both give the heaviest part first.
        if (si < sj) return 1;
        if (si > sj) return -1;
        return 0;
      }
    }
  }
  //classes
  //**************************
  public class dataGroups : IComparable
  {
    //private variables
    private string posNumber;
    private string groupPosNumber;
    private string groupName;
    private string name;
    private string sort;
    private long id;
    private long objectID;

    //constructor
    public dataGroups()
    {
      posNumber = string.Empty;
      groupPosNumber = string.Empty;
      groupName = string.Empty;
      name = string.Empty;
      // The default sort key of repeated 'z' places groups that were never saved after normal keys
      // in the posNumber order.
      sort = "zzzzzzzzzzzzzzzzzzzzz";
      id = 0;
      objectID = 0;
    }

    public void SaveDataGroups(string inPosNumber, string inGroupPosNumber, string inGroupName, string inName, string inSort, long inObjectID)
    {
      posNumber = inPosNumber;
      groupPosNumber = inGroupPosNumber;
      groupName = inGroupName;
      name = inName;
      sort = inSort;
      objectID = inObjectID; // für Paintarea Row Updater
    }

    //wird beim sortieren verwendet (-x Elementes, 0 gleiches x Element, + x Element)
    public int CompareTo(object objekt)
    {
      dataGroups compDataGroup = (dataGroups)objekt;

      // Sorts by id descending, but id is never assigned in the shown code and stays 0, so every
      // pair compares equal.
      if (this.id > compDataGroup.id) return -1;
      if (this.id < compDataGroup.id) return 1;
      return 0;
    }

    public string GetPosNumber()
    {
      return posNumber;
    }

    public string GetGroupPosNumber()
    {
      return groupPosNumber;
    }

    public string GetGroupName()
    {
      return groupName;
    }

    public string GetName()
    {
      return name;
    }

    public string GetSort()
    {
      return sort;
    }

    public long GetObjectID()
    {
      return objectID;
    }


    //String logischer Vergleich
    [SuppressUnmanagedCodeSecurity]
    internal static class SafeNativeMethods
    {
      [DllImport("shlwapi.dll", CharSet = CharSet.Unicode)]
      public static extern int StrCmpLogicalW(string psz1, string psz2);
    }

    // Wrapper für den Aufruf
    public class posNumberComparer : System.Collections.IComparer
    {  // String comparison  using StrCmpLogicalW SHLWAPI.DLL method
      public int Compare(object x, object y) // string compare method
      {
        // Compares the sort field, not posNumber, even though the comparer is named after position
        // numbers.
        string sx = ((dataGroups)x).sort;
        string sy = ((dataGroups)y).sort;
        //https://de.wikipedia.org/wiki/Natürliche_Sortierfolge
        return dataGroups.SafeNativeMethods.StrCmpLogicalW(sx, sy);
      }
    }
  }
  //classes
  //**************************
  public class dataPosnumList
  {
    //private variables
    private string posNumber;
    private int id;
    private int count;

    //constructor
    public dataPosnumList()
    {
      posNumber = string.Empty;
      id = 0;
      count = 0;
    }

    public void SaveDataPosnum(string inPosNumber, int inId, int inCount)
    {
      posNumber = inPosNumber;
      id = inId;
      count = inCount;
    }

    public string GetPosNumber()
    {
      return posNumber;
    }

    public int GetID()
    {
      return id;
    }

    public int GetCount()
    {
      return count;
    }
  }

  //****************************************************************************************
  //templates functions
  public class templates
  {
    //private variables
    private template[] teTemplates;
    private int teCountFavourites;
    private string teMainFolderPath;

    //constructor
    public templates()
    {
      teTemplates = new template[1];
      teTemplates[0] = new template();
    }

    public void InitializeTemplateArray(int countTemplatesIn)
    {
      //renew and delete templates
      teTemplates = null;
      // Replaces every slot with a fresh empty template; all earlier data and indexes are
      // discarded. A negative count throws.
      teTemplates = new template[countTemplatesIn];
      for (int i = 0; i < countTemplatesIn; i++)
      {
        teTemplates[i] = new template();
      }
    }

    public template[] GetTemplatesArray()
    {
      return teTemplates;
    }

    public template GetTemplateByIndex(int indexIn)
    {
      return teTemplates[indexIn];
    }

    public void AddTemplate(string nameIn, string pathIn)
    {
      template mytemplate = new template();
      string fullName = GetFullName(pathIn);
      mytemplate.saveAll(nameIn, fullName, pathIn, false);
      // Grows the array by exactly one element per call, so adding n templates copies the array n
      // times.
      Array.Resize(ref teTemplates, teTemplates.Count() + 1);
      teTemplates[teTemplates.Count() - 1] = mytemplate;
    }

    //SaveDataAll
    public void SaveSingleTemplateDataAll(int indexIn, string nameIn, string pathIn, bool favouriteIn)
    {
      // Only the exact lower-case ".tpt" extension is removed, anywhere it occurs in the name.
      string name = nameIn.Replace(".tpt", string.Empty);
      //da bei SaveTemplateMainPath auch die einzelnen Pfade für die Bilder gespeichert werden, ist es notwendig den aktuellen Ordnerbaum zu betrachten und dies zu ermitteln
      string fullName = GetFullName(pathIn);

      teTemplates[indexIn].saveAll(name, fullName, pathIn, favouriteIn);
      // Only adds to the counter; overwriting a slot that was already a favourite is never
      // subtracted here.
      if (favouriteIn) teCountFavourites++;
    }

    public void SaveSingleTemplateDataChangedPath(int indexIn, string pathIn)
    {
      string fullName = GetFullName(pathIn);

      teTemplates[indexIn].saveChangedPath(fullName, pathIn);
    }

    public void SaveSingleTemplateDataChangedName(int indexIn, string nameIn, string pathIn)
    {
      string fullName = GetFullName(pathIn);

      teTemplates[indexIn].saveChangedName(nameIn, fullName, pathIn);
    }

    private string GetFullName(string pathIn)
    {
      //da bei SaveTemplateMainPath auch die einzelnen Pfade für die Bilder gespeichert werden, ist es notwendig den aktuellen Ordnerbaum zu betrachten und dies zu ermitteln
      string fullName = string.Empty;
      if (pathIn != string.Empty)
      {
        // Strips the main folder plus its separator, so "C:\T" and "C:\T\Sub\A.tpt" give "Sub\A";
        // pathIn must start with teMainFolderPath, or Substring throws on a shorter path.
        // SaveMainPath must run first, since a null main path throws here.
        fullName = pathIn.Substring(teMainFolderPath.Length + 1, pathIn.Length - (teMainFolderPath.Length) - 1);
        fullName = fullName.Replace(".tpt", string.Empty);
      }
      return fullName;
    }

    public void SaveMainPath(string dialogNameIn, string pstResourceFileIn, string pstTemplatesPathIn)
    {
      string mainTemplatesPath = string.Empty;
      string templatesSubfolder = string.Empty;

      //check if resource file exists and if it contains keys for the dialog
      if (System.IO.File.Exists(pstResourceFileIn))
      {
        string[] resources = null;
        resources = System.IO.File.ReadAllLines(pstResourceFileIn, System.Text.Encoding.Default);
        //resources
        for (int j = 0; j < resources.Length; j++)
        {
          // A length above eight ensures both the seven-character key and at least one character
          // after the separator position exist before Substring is called.
          if (resources[j].Length > 8)
          {
            // A line matches when its first seven characters are the first three letters of the
            // dialog name followed by "P000"; everything from position eight on is the subfolder.
            // dialogNameIn needs at least three characters, and when several lines match, the last
            // one wins.
            if (resources[j].Substring(0, 7) == dialogNameIn.Substring(0, 3) + "P000")
            {//reading templatepath from resource for the selected project
              templatesSubfolder = resources[j].Substring(8);
            }
          }
        }
      }
      //if there is a path defined go and search for the templates/resource
      if (templatesSubfolder != string.Empty)
      {
        mainTemplatesPath = System.IO.Path.Combine(pstTemplatesPathIn, templatesSubfolder);
        if (!System.IO.Directory.Exists(mainTemplatesPath))
        {//if there is no path with templates create it and proceed
          // Creates the template folder on first use, so a missing folder never blocks the rest of
          // the setup.
          System.IO.Directory.CreateDirectory(mainTemplatesPath);
        }
      }
      //Save MainPath
      teMainFolderPath = mainTemplatesPath;
    }

    public string GetMainPath()
    {
      return teMainFolderPath;
    }

    public void saveFavourite(int indexIn, bool favouriteIn)
    {
      teTemplates[indexIn].saveFavourite(favouriteIn);

      // The counter is moved by each call without checking the previous flag, so setting the same
      // value twice counts it twice.
      if (favouriteIn) teCountFavourites++; else teCountFavourites--;
    }

    public void ChangeDirectoryName(string directoryPathOldIn, string directoryPathNewIn)
    {
      //woher kommt der Name geändert. Liste Vorlagen mit dem Pfad vergleichen.
      //Zu ändernde Liste mit dem alten Pfad suchen.
      //Pfad ersetzen.
      for (int i = 0; i < teTemplates.Count(); i++)
      {
        // Every template below the old folder is rewritten; a sibling such as "Vorlagen2" is not
        // taken for "Vorlagen".
        if (teTemplates[i].getFullPath().StartsWith(directoryPathOldIn + System.IO.Path.DirectorySeparatorChar, StringComparison.OrdinalIgnoreCase))
        {//neuen Pfad mit geänderten Names zusammensetzen aus Ordner- und Dateinamen
          // The match is case-insensitive; the rest of the stored path keeps its casing, and the
          // new directory part keeps the casing it was given.
          string newFilePath = directoryPathNewIn + teTemplates[i].getFullPath().Substring(directoryPathOldIn.Length);
          SaveSingleTemplateDataChangedPath(i, newFilePath);
        }
      }
    }

    public void DeleteDirectory(string directoryPathIn)
    {
      //Vorlagen im gelöschten Ordner leeren.
      for (int i = 0; i < teTemplates.Count(); i++)
      {
        if (teTemplates[i].getFullPath().StartsWith(directoryPathIn + System.IO.Path.DirectorySeparatorChar, StringComparison.OrdinalIgnoreCase))
        {
          // A cleared slot keeps its array position, so indexes held elsewhere stay valid; an
          // empty path skips the substring step in GetFullName.
          SaveSingleTemplateDataAll(i, string.Empty, string.Empty, false);
        }
      }
    }
  }

  public class template
  {
    //privates
    private string teName;
    private string teFilePath;
    private bool tefavourite;
    private string teFolderAndTemplateName;

    //Constructor
    public template()
    {
      teName = string.Empty;
      teFilePath = string.Empty;
      tefavourite = false;
      teFolderAndTemplateName = string.Empty;
    }

    public void saveAll(string nameIn, string nameFullIn, string filePathIn, bool favouriteIn)
    {
      teName = nameIn; teFilePath = filePathIn; teFolderAndTemplateName = nameFullIn;
      tefavourite = favouriteIn;
    }

    public void saveChangedPath(string nameFullIn, string filePathIn)
    {
      teFilePath = filePathIn; teFolderAndTemplateName = nameFullIn;
    }

    public void saveChangedName(string nameIn, string nameFullIn, string filePathIn)
    {
      teName = nameIn; teFilePath = filePathIn; teFolderAndTemplateName = nameFullIn;
    }

    public void saveNamesAndPath(string nameIn, string nameFullIn, string filePathIn)
    {
      teName = nameIn; teFilePath = filePathIn; teFolderAndTemplateName = nameFullIn;
    }

    public void saveFavourite(bool favouriteIn)
    {
      tefavourite = favouriteIn;
    }

    public string getNameFull()
    {
      return teFolderAndTemplateName;
    }

    public bool getFavourite()
    {
      return tefavourite;
    }

    public string getFullPath()
    {
      return teFilePath;
    }
  }
  //***************************************************************************
}

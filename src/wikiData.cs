using System.Collections.Generic;

namespace ProSteelTools
{
    /// <summary>
    /// Klasse mit meinem Listenbaustein, der an jedem Knoten abgelegt wird.
    /// </summary>
    public class wikiData
    {
        //private variables
        /// <summary>
        /// Title des Wikieintrags (muss mit Pfad aus Dictionary übereinstimmen).
        /// </summary>
        private string wDTitle;
        /// <summary>
        /// kompletter Pfad des Wikieintrags.
        /// </summary>
        private string wDLink;
        /// <summary>
        /// Kürzel für das Feature (Name im Stahlbaum im Dialog).
        /// </summary>
        private string wDShortName;
        /// <summary>
        /// Hierachieebene je nach Anhängigkeit der Features (Eigenschaften, Modifikation und Objekt).
        /// </summary>
        private int wDHierachy;

        /// <summary>
        /// Konstruktor.
        /// </summary>
        public wikiData()
        {
            // Every field starts empty so reads before any SaveData call never return null.
            wDTitle = string.Empty;
            wDLink = string.Empty;
            wDShortName = string.Empty;
            wDHierachy = 0;
        }

        /// <summary>
        /// Methode zum Speichern des Title.
        /// </summary>
        /// <param name="title">Title des Wiki Dokuments.</param>
        public void SaveDataTitle(string title)
        {
            // The title has to match the path key in the dictionary, otherwise the node cannot be
            // resolved to its wiki entry.
            wDTitle = title;
        }

        /// <summary>
        /// Methode zum Speichern des Linkes.
        /// </summary>
        /// <param name="link">Pfad des Wiki Dokuments.</param>
        public void SaveDataLink(string link)
        {
            wDLink = link;
        }

        /// <summary>
        /// Methode zum Speichern des kurzen Namens.
        /// </summary>
        /// <param name="shortName">Kürzel im Stahlbaum.</param>
        public void SaveDataShortName(string shortName)
        {
            wDShortName = shortName;
        }

        /// <summary>
        /// Methode zum Speichern der Hierachieebene im Stahlbaum.
        /// </summary>
        /// <param name="hierarchy">Hierachieebene im Stahlbaum.</param>
        public void SaveDataHierarchy(int hierarchy)
        {
            // The level separates properties, modifications and objects depending on how the
            // features depend on each other; 0 is the start value before it is set.
            wDHierachy = hierarchy;
        }

        /// <summary>
        /// Methode zum Abgriff des Title.
        /// </summary>
        /// <returns>Title des Wiki Dokuments.</returns>
        public string GetTitle()
        {
            return wDTitle;
        }

        /// <summary>
        /// Methode zum Abgriff des Linkes.
        /// </summary>
        /// <returns>Pfad des Wiki Dokuments.</returns>
        public string GetLink()
        {
            return wDLink;
        }

        /// <summary>
        /// Methode zum Abgriff des kurzen Namens.
        /// </summary>
        /// <returns>Kürzel im Stahlbaum.</returns>
        public string GetShortName()
        {
            return wDShortName;
        }

        /// <summary>
        /// Methode zum Abgriff der Hierachieebene im Stahlbaum.
        /// </summary>
        /// <returns>Hierachieebene im Stahlbaum.</returns>
        public int GetHierarchy()
        {
            return wDHierachy;
        }
    }
}

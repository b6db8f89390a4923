using System;
using Bentley.MstnPlatformNET;
using Bentley.MstnPlatformNET.InteropServices;
using Bentley.Interop.MicroStationDGN;

namespace ProSteelTools
{
    /// <summary>
    /// Addin implmentation object. This is a sealed class since it would be unusual to derive from this class.
    /// </summary>
    /// <remarks>We want the actual Addin having the Addin attribute so that the addin extension can be detected.</remarks>
    [Bentley.MstnPlatformNET.AddIn(MdlTaskID = "ProSteelTools")]
    internal sealed class ProSteelTools : Bentley.MstnPlatformNET.AddIn
    {
        #region static methods and properties

        /// <summary>
        /// Holds the add-in instance for MyAddin; the constructor sets it when the add-in loads.
        /// </summary>
        private static ProSteelTools s_addin = null;

        /// <summary>
        /// Cached COM application object, filled only by Run and exposed through ComApp.
        /// </summary>
        private static Bentley.Interop.MicroStationDGN.Application s_comApp = null;

        #endregion

        #region constructors and desctructors

        /// <summary>
        /// Addin constructor.
        /// </summary>
        /// <param name="mdlDesc">The mdl desc.</param>
        private ProSteelTools(System.IntPtr
        mdlDesc) : base(mdlDesc)
        {
            s_addin = this;
        }

        #endregion

        #region private methods

        /// <summary>
        /// Function called for RELOAD notification
        /// </summary>
        /// <param name="sender">The sender.</param>
        /// <param name="eventArgs">The <see cref="Bentley.MstnPlatformNET.AddIn.ReloadEventArgs"/> instance containing the event data.</param>
        private void AddInMain_ReloadEvent(AddIn sender, AddIn.ReloadEventArgs eventArgs)
        {
        }

        /// <summary>
        /// Function called for UNLOADED notification
        /// </summary>
        /// <param name="sender">The sender.</param>
        /// <param name="eventArgs">The <see cref="Bentley.MstnPlatformNET.AddIn.UnloadedEventArgs"/> instance containing the event data.</param>
        private void AddInMain_UnloadedEvent(AddIn sender, AddIn.UnloadedEventArgs eventArgs)
        {
        }

        /// <summary>
        /// The "OnUnloading" method is called when another addin with a download priority greater than this addin is calling the mdlSystem_unloadMdlDescription method to get itself downloaded.
        /// </summary>
        /// <param name="eventArgs"></param>
        protected override void OnUnloading(AddIn.UnloadingEventArgs eventArgs)
        {
            // Calls the base implementation so the platform's default unloading handling still
            // takes place; this override adds no behaviour of its own.
            base.OnUnloading(eventArgs);
        }

        #endregion

        #region properties

        /// <summary>
        /// Gets the MicroStation COM "Application" object.
        /// </summary>
        /// <value>The com app.</value>
        internal static Bentley.Interop.MicroStationDGN.Application ComApp
        {
            // Returns the value cached by Run, which is null before Run has executed.
            get { return s_comApp; }
        }

        /// <summary>
        /// Gets the Addin object
        /// </summary>
        /// <value>My addin.</value>
        internal static AddIn MyAddin
        {
            // Returns s_addin, which is null only before the add-in has loaded.
            get { return s_addin; }
        }

        #endregion

        /// <summary>
        /// Main for the addin, called when the MDL is loaded.  We return an int since
        /// MDLAPPLICATION_STARTUP returns an int even if it not really used.
        /// </summary>
        /// <param name="commandLine">The command line.</param>
        /// <returns></returns>
        protected override int Run(string[] commandLine)
        {
            // Takes the COM application from Utilities once, at load, so that ComApp stays null
            // until Run has executed; code reading ComApp before the add-in is loaded gets null.
            s_comApp = Utilities.ComApp;
            // The platform does not act on this value; zero is returned because the startup entry
            // point is declared to return an int.
            return 0;
        }
    }

    /// <summary>
    /// Key-in commands of the addin. Each public static void function receives an unparsed string
    /// containing everything after the function name that was called.
    /// </summary>
    public class KeyinCommands
    {
        /// <summary>
        /// Each public static method here is a key-in entry point and passes control to one PST_000
        /// routine. The unparsed argument is never read, so any text typed after a key-in has no
        /// effect.
        /// </summary>
        public static void PST_Test(string unparsed)
        {
            PST_000.PST_000_test();
        }
        public static void PST_Weight(string unparsed)
        {
            // PST_000 routine names are used exactly as declared, including their spelling;
            // renaming one means changing the matching call here.
            PST_000.PST_001_WeightDiaolog();
        }
        public static void PST_ShowAll(string unparsed)
        {
            PST_000.PST_002_show_allDialog();
        }
        public static void PST_Modifications_Dialog(string unparsed)
        {
            PST_000.PST_003_modifications_dialog();
        }
        public static void PST_Modifications_Holes_delete(string unparsed)
        {
            PST_000.PST_004_ModificationsHolesDelete();
        }
        public static void PST_Modifications_cuts_delete(string unparsed)
        {
            PST_000.PST_005_ModificationsCutsDelete();
        }
        public static void PST_Modifications_Polycuts_delete(string unparsed)
        {
            PST_000.PST_006_ModificationsPolycutsDelete();
        }
        public static void PST_Modifications_outlets_delete(string unparsed)
        {
            PST_000.PST_007_ModificationsOutletsDelete();
        }
        public static void PST_Modifications_facet_delete(string unparsed)
        {
            PST_000.PST_008_ModificationsFacetDelete();
        }
        public static void PST_Modifications_edges_delete(string unparsed)
        {
            PST_000.PST_009_ModificationsEdgesDelete();
        }
        public static void PST_Modifications_Boolean_delete(string unparsed)
        {
            PST_000.PST_010_ModificationsBooleanDelete();
        }
        public static void PST_Modifications_all_delete(string unparsed)
        {
            PST_000.PST_011_ModificationsAllDelete();
        }
        public static void PST_Objectbased_Filter (string unparsed)
        {
            PST_000.PST_012_objectbased_search();
        }
        public static void PST_mirrored_objects (string unparsed)
        {
            PST_000.PST_013_mirrored_objects();
        }
        public static void PST_update_groupname (string unparsed)
        {
            PST_000.PST_014_update_groupname();
        }
       
        /// <summary>
        /// This key-in calls PST_016; no key-in shown calls a PST_015 routine.
        /// </summary>
        public static void PST_mainpart_swap (string unparsed)
        {
            PST_000.PST_016_mainpart_swap();
        }
        public static void PST_Groupdisplaytool(string unparsed)
        {
            PST_000.PST_017_Groupdisplaytool();
        }
        public static void PST_color_from_partfamily(string unparsed)
        {
            PST_000.PST_018_Color_Part_Family();
        }
        public static void PST_Color_From_Level (string unparsed)
        {
            PST_000.PST_019_Color_From_Level();
        }
        public static void PST_Layout (string unparsed)
        {
            PST_000.PST_020_LayoutDialog();
        }
        public static void PST_Wiki (string unparsed)
        {
            // This key-in calls PST_023; no key-in shown calls PST_021 or PST_022.
            PST_000.PST_023_WikiDialog();
        }

        
       
        public static void PST_Dialogposition_reset (string unparsed)
        {
            PST_000.PST_024_Dialogposition_reset();
        }
        public static void PST_LevelStandard (string unparsed)
        {
            PST_000.PST_058_LevelStandard();
        }
        public static void PST_ExportExcel (string unparsed)
        {
            PST_000.PST_059_ExportExcelDialog();
        }
	    public static void PST_GroupSelectOn (string unparsed)
        {
            // Both group-select key-ins call routines numbered 072, one to switch on and one to
            // switch off, and neither key-in passes any state.
            PST_000.PST_072_GroupSwitchOn();
        }
	    public static void PST_GroupSelectOff (string unparsed)
        {
            PST_000.PST_072_GroupSwitchOff();
        }
        

    }

 }

/*
 * Supplies the ProSteelTools dialogs and commands with texts, saved settings and part helpers.
 * Every text comes from one line-based resource file under the application's Plugins folder, keyed
 * by seven-character codes with the text starting at index 8. GetPSTResources, dialogOut,
 * tempWrite, wikiGetData and PSTObjectTypes each re-read that file on every call. Before a form is
 * shown, dialogOut localizes it, restores control states through readTempOrTemplate and places the
 * window; it can only restore what an earlier tempWrite saved through tempOrTemplateWrite.
 * Template files use the same control-state format, and templatesGet gathers them recursively into
 * the shared templatesList field; the remaining methods prompt for steel parts, strip or filter
 * part modifications, classify object types and redraw the selected view.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Text;
using System.Windows.Forms;
using System.Drawing;
using System.Linq;

using Bentley.ProStructures;
using Bentley.ProStructures.Assignment;
using Bentley.ProStructures.CadSystem;
using Bentley.ProStructures.Drawing;
using Bentley.ProStructures.Modification;
using Bentley.ProStructures.Modification.Edit;
using Bb = Bentley.ProStructures;
using Bd = Bentley.ProStructures.Drawing;
using Bg = Bentley.ProStructures.Drawing.Graphics;
using Bp = Bentley.ProStructures.Property;
using Bpp = Bentley.ProStructures.Positioning;
using Microstation = Bentley.Interop.MicroStationDGN;


namespace ProSteelTools
{
    /// <summary>
    /// Holds no state besides templatesList, so methods here that need helpers (modifications,
    /// callWikiDialog) create fresh instances of this class without sharing anything.
    /// </summary>
    class PST_000_Methods
    {
        /// <summary>
        /// Message and label texts for the tools. GetPSTResources fills every field, first with a
        /// built-in English default and then with any override from the resource file; each field
        /// has its own key, from COMM001 for Selection to COMM037 for MainpartNoSubpart, in
        /// declaration order.
        /// </summary>
        public struct PSTResources

        {
            public string Selection;
            public string Cancel;
            public string File1Not;
            public string File2Not;
            public string File3Not;
            public string SelectPart;
            public string MainPart;
            public string SubPart;
            public string SinglePart;
            public string NoPSObject;
            public string NoPosGroup;
            public string None;
            public string Shapes;
            public string Plates;
            public string GridPlates;
            public string Bolts;
            public string SpecialParts;
            public string NoGroupPartsPos;
            public string ValueBiggerZero;
            public string ValueInt;
            public string FileNameMissing;
            public string FilePathWrong;
            public string ExcelMissing;
            public string Changed;
            public string NotChanged;
            public string Partlist;
            public string NoPartlist;
            public string Detailing;
            public string NoDetailing;
            public string Positioning;
            public string NoPositioning;
            public string GroupNameUpdate;
            public string SelectGroupPart;
            public string IsNotGroupPart;
            public string SelectNewMainPart;
            public string IsNotOfThisGroup;
            public string MainpartNoSubpart;
        }

        /// <summary>
        /// Builds a fresh struct on each call, so an edited resource file takes effect on the next
        /// call. Defaults are assigned first, so a key missing from the file, or a missing file,
        /// leaves the English text in place.
        /// </summary>
        public PSTResources GetPSTResources()
        {
            PSTResources pSTResources = new PSTResources();

            pSTResources.Selection = "Select parts; Return for All ";
            pSTResources.Cancel = "Cancel: No ProSteel Objects in selection";
            pSTResources.File1Not = "The file - ";
            pSTResources.File2Not = "- could not be found";
            pSTResources.File3Not = "Please check the path.";
            pSTResources.SelectPart = "Select ProSteel part";
            pSTResources.MainPart = "MainPart";
            pSTResources.SubPart = "SubPart";
            pSTResources.SinglePart = "SinglePart";
            pSTResources.NoPSObject = "No ProSteel Object in Selection";
            pSTResources.NoPosGroup = "No Groups with Position Number found";
            pSTResources.None = "None";
            pSTResources.Shapes = "Shapes";
            pSTResources.Plates = "Plates";
            pSTResources.GridPlates = "Gridplates";
            pSTResources.Bolts = "Bolts";
            pSTResources.SpecialParts = "Specialparts";
            pSTResources.NoGroupPartsPos = "No group parts with position number found";
            pSTResources.ValueBiggerZero = "Insert a value bigger than zero";
            pSTResources.ValueInt = "Insert an integer";
            pSTResources.FileNameMissing = "Check file name";
            pSTResources.FilePathWrong = "Check folder path";
            pSTResources.ExcelMissing = "Excel Application not found";
            pSTResources.Changed = "changed";
            pSTResources.NotChanged = "not changed";
            pSTResources.Partlist = "partlist part";
            pSTResources.NoPartlist = "no partlist part";
            pSTResources.Detailing = "detailing";
            pSTResources.NoDetailing = "no detailing";
            pSTResources.Positioning = "positioning";
            pSTResources.NoPositioning = "no positioning";
            pSTResources.GroupNameUpdate = " groups with a plate as main part have been updated";
            pSTResources.SelectGroupPart = "select group part:";
            pSTResources.IsNotGroupPart = "part is not a group part";
            pSTResources.SelectNewMainPart = "select new main part:";
            pSTResources.IsNotOfThisGroup = "new main part must be selected from parts of the selected group";
            pSTResources.MainpartNoSubpart = "Mainpart - no subpart";


            // When the resource file is absent the defaults are returned without any message; only
            // dialogOut reports the missing file.
            if (File.Exists(PSTResourceFile()))
            {
                string[] lines = null;
                // Lines are decoded with Encoding.Default, so the file has to be saved in that
                // encoding for non-ASCII texts to come through intact.
                lines = File.ReadAllLines(PSTResourceFile(), System.Text.Encoding.Default);
                foreach (string lineInc in lines)
                {
                    // The length guard keeps Substring(0, 7) and Substring(8) in range and skips
                    // blank or short lines; a key with nothing after the separator, such as
                    // "COMM006 " of length 8, is skipped too, so it cannot blank out a default.
                    if (lineInc.Length > 8)
                    {
                        // The key is the first seven characters and the text starts at index 8;
                        // the character at index 7 is never checked, so any separator works.
                        // Example: "COMM006 Pick a beam" sets SelectPart to "Pick a beam". Every
                        // line is tested against all keys, and a key that appears twice keeps the
                        // later line's text.
                        if (lineInc.Substring(0, 7) == "COMM001") pSTResources.Selection = lineInc.Substring(8);
                        if (lineInc.Substring(0, 7) == "COMM002") pSTResources.Cancel = lineInc.Substring(8);
                        if (lineInc.Substring(0, 7) == "COMM003") pSTResources.File1Not = lineInc.Substring(8);
                        if (lineInc.Substring(0, 7) == "COMM004") pSTResources.File2Not = lineInc.Substring(8);
                        if (lineInc.Substring(0, 7) == "COMM005") pSTResources.File3Not = lineInc.Substring(8);
                        if (lineInc.Substring(0, 7) == "COMM006") pSTResources.SelectPart = lineInc.Substring(8);
                        if (lineInc.Substring(0, 7) == "COMM007") pSTResources.MainPart = lineInc.Substring(8);
                        if (lineInc.Substring(0, 7) == "COMM008") pSTResources.SubPart = lineInc.Substring(8);
                        if (lineInc.Substring(0, 7) == "COMM009") pSTResources.SinglePart = lineInc.Substring(8);
                        if (lineInc.Substring(0, 7) == "COMM010") pSTResources.NoPSObject = lineInc.Substring(8);
                        if (lineInc.Substring(0, 7) == "COMM011") pSTResources.NoPosGroup = lineInc.Substring(8);
                        if (lineInc.Substring(0, 7) == "COMM012") pSTResources.None = lineInc.Substring(8);
                        if (lineInc.Substring(0, 7) == "COMM013") pSTResources.Shapes = lineInc.Substring(8);
                        if (lineInc.Substring(0, 7) == "COMM014") pSTResources.Plates = lineInc.Substring(8);
                        if (lineInc.Substring(0, 7) == "COMM015") pSTResources.GridPlates = lineInc.Substring(8);
                        if (lineInc.Substring(0, 7) == "COMM016") pSTResources.Bolts = lineInc.Substring(8);
                        if (lineInc.Substring(0, 7) == "COMM017") pSTResources.SpecialParts = lineInc.Substring(8);
                        if (lineInc.Substring(0, 7) == "COMM018") pSTResources.NoGroupPartsPos = lineInc.Substring(8);
                        if (lineInc.Substring(0, 7) == "COMM019") pSTResources.ValueBiggerZero = lineInc.Substring(8);
                        if (lineInc.Substring(0, 7) == "COMM020") pSTResources.ValueInt = lineInc.Substring(8);
                        if (lineInc.Substring(0, 7) == "COMM021") pSTResources.FileNameMissing = lineInc.Substring(8);
                        if (lineInc.Substring(0, 7) == "COMM022") pSTResources.FilePathWrong = lineInc.Substring(8);
                        if (lineInc.Substring(0, 7) == "COMM023") pSTResources.ExcelMissing = lineInc.Substring(8);
                        if (lineInc.Substring(0, 7) == "COMM024") pSTResources.Changed = lineInc.Substring(8);
                        if (lineInc.Substring(0, 7) == "COMM025") pSTResources.NotChanged = lineInc.Substring(8);
                        if (lineInc.Substring(0, 7) == "COMM026") pSTResources.Partlist = lineInc.Substring(8);
                        if (lineInc.Substring(0, 7) == "COMM027") pSTResources.NoPartlist = lineInc.Substring(8);
                        if (lineInc.Substring(0, 7) == "COMM028") pSTResources.Detailing = lineInc.Substring(8);
                        if (lineInc.Substring(0, 7) == "COMM029") pSTResources.NoDetailing = lineInc.Substring(8);
                        if (lineInc.Substring(0, 7) == "COMM030") pSTResources.Positioning = lineInc.Substring(8);
                        if (lineInc.Substring(0, 7) == "COMM031") pSTResources.NoPositioning = lineInc.Substring(8);
                        if (lineInc.Substring(0, 7) == "COMM032") pSTResources.GroupNameUpdate = lineInc.Substring(8);
                        if (lineInc.Substring(0, 7) == "COMM033") pSTResources.SelectGroupPart = lineInc.Substring(8);
                        if (lineInc.Substring(0, 7) == "COMM034") pSTResources.IsNotGroupPart = lineInc.Substring(8);
                        if (lineInc.Substring(0, 7) == "COMM035") pSTResources.SelectNewMainPart = lineInc.Substring(8);
                        if (lineInc.Substring(0, 7) == "COMM036") pSTResources.IsNotOfThisGroup = lineInc.Substring(8);
                        if (lineInc.Substring(0, 7) == "COMM037") pSTResources.MainpartNoSubpart = lineInc.Substring(8);

                    }
                }


            }

            // The struct is returned by value, so changing a field in one caller's copy affects no
            // other caller.
            return pSTResources;


        }

        /// <summary>
        /// Joins the application path from GlobalSettings with
        /// Plugins\ProSteelTools\ProSteelTools.rss. A new PsApplication is made on each call, and
        /// the readers evaluate this separately for the existence check and for the read itself.
        /// </summary>
        public string PSTResourceFile()
        {

            PsApplication psApp = new PsApplication();

            string externalDataConfigFilePath = psApp.GlobalSettings.ApplicationPath;
            externalDataConfigFilePath = Path.Combine(externalDataConfigFilePath, "Plugins", "ProSteelTools", "ProSteelTools.rss");

            return externalDataConfigFilePath;
        }

        /// <summary>
        /// Same folder as PSTResourceFile returns, without the file name.
        /// </summary>
        public string PSTResourcePath()
        {

            PsApplication psApp = new PsApplication();

            string externalDataConfigFilePath = psApp.GlobalSettings.ApplicationPath;

            externalDataConfigFilePath = Path.Combine(externalDataConfigFilePath, "Plugins", "ProSteelTools");

            return externalDataConfigFilePath;
        }

        /// <summary>
        /// Template root from the configuration variable PS_TEMPLATEPATH as resolved by
        /// GetCfgDirectory; templatesGet hands it to SaveMainPath together with the form name and
        /// resource file.
        /// </summary>
        public string PSTTemplatesPath()
        {

            PsApplication psApp = new PsApplication();

            string externalDataConfigFilePath = psApp.GlobalSettings.GetCfgDirectory("PS_TEMPLATEPATH");

            return externalDataConfigFilePath;
        }

        /// <summary>
        /// Folder for the "&lt;name&gt;.tmp" files that hold a dialog's last-used control states;
        /// dialogOut reads from it and tempWrite writes to it.
        /// </summary>
        public string PSTTemplatesLastUsedPath()
        {

            PsApplication psApp = new PsApplication();

            string externalDataConfigFilePath = psApp.GlobalSettings.GetCfgDirectory("PS_TEMPLATESLASTUSED");

            return externalDataConfigFilePath;
        }

        /// <summary>
        /// Folder for the "&lt;name&gt;_WndCfg.tmp" files holding a dialog's position and, for
        /// sizable dialogs, its size.
        /// </summary>
        public string PSTWndcfgPath()
        {

            PsApplication psApp = new PsApplication();

            string externalDataConfigFilePath = psApp.GlobalSettings.GetCfgDirectory("PS_WNDCFG");

            return externalDataConfigFilePath;
        }

        /// <summary>
        /// Prompts with the localized Selection text, limited to steel objects. If nothing is
        /// picked and EnableReturnForAll is on, every object passing the filter is selected
        /// instead; otherwise the empty selection is returned, so callers check ObjectCount before
        /// iterating.
        /// </summary>
        public PsSelection manualSelection()
        {
            PsSelection selection = new PsSelection();
            long numberOfObjects = 0;
            // The filter is set on this selection object before either selection call, so the
            // prompt and the all-objects fallback share it.
            selection.SetSelectionFilter(SelectionFilter.OnlySteel);
            numberOfObjects = selection.SelectObjects(GetPSTResources().Selection);

            PsApplication psApp = new PsApplication();

            // Zero picked objects is the only case that reaches the Return-for-all fallback.
            if (numberOfObjects == 0)
            {
                if (psApp.GlobalSettings.EnableReturnForAll == true)
                {
                    numberOfObjects = selection.SelectAllObjects();

                }
                else
                {
                    return selection;
                }
            }
            return selection;
        }


        /// <summary>
        /// Selects every steel object with no prompt; the returned count is not checked, so an
        /// empty selection comes back as is.
        /// </summary>
        public PsSelection automaticSelection()
        {
            PsSelection selection = new PsSelection();
            long numberOfObjects = 0;

            selection.SetSelectionFilter(SelectionFilter.OnlySteel);
            numberOfObjects = selection.SelectAllObjects();


            return selection;
        }

        /// <summary>
        /// Asks for a single steel part with the localized SelectPart prompt and returns the id
        /// exactly as PickObject gives it; a caller should test for 0 before using the id.
        /// </summary>
        public long pickSelection()
        {
            PsSelection selection = new PsSelection();
            long id = 0;

            selection.SetSelectionFilter(SelectionFilter.OnlySteel);
            id = selection.PickObject(GetPSTResources().SelectPart);

            PsApplication psApp = new PsApplication();

            if (id == 0)
            {

            }

            return id;
        }


        /// <summary>
        /// Prepares a form for display. Resource lines whose first three characters match the form
        /// name's first three apply to it: the "&lt;prefix&gt;P000" line names the settings files,
        /// a key equal to the form name sets the caption, and a key equal to a control name sets
        /// that control's text or adds a list item. Example for form "ABCH001": "ABCP000 Mytool"
        /// gives &lt;last-used&gt;\Mytool.tmp and &lt;wndcfg&gt;\Mytool_WndCfg.tmp, and "ABCC001
        /// First" adds "First" to ComboBox ABCC001. Since keys are seven characters, only
        /// seven-character control names can match.
        /// </summary>
        public Form dialogOut(Form dialogIn)
        {
            string readPath = string.Empty;
            string writeLocPath = string.Empty;

            // The list is flattened once, so controls inside panels, group boxes and tab pages are
            // reached too; the form itself is excluded and handled through its caption.
            ArrayList allControls = GetAllControls(dialogIn);

            double w;
            double h;

            if (File.Exists(PSTResourceFile()))
            {
                string[] lines = null;
                lines = File.ReadAllLines(PSTResourceFile(), System.Text.Encoding.Default);

                foreach (string lineInc in lines)
                {

                    if (lineInc.Length > 8)
                    {
                        // This prefix test discards lines of other dialogs before the inner loop
                        // over all controls runs.
                        if (lineInc.Substring(0, 3) == dialogIn.Name.Substring(0, 3))
                        {
                            // If several P000 lines share the prefix the last one wins; if there
                            // is none both paths stay empty, File.Exists returns false for them,
                            // and the form keeps its designer state and opens centred.
                            if (lineInc.Substring(0, 7) == dialogIn.Name.Substring(0, 3) + "P000")
                            {
                                readPath = PSTTemplatesLastUsedPath() + "\\" + lineInc.Substring(8) + ".tmp";
                                writeLocPath = PSTWndcfgPath() + "\\" + lineInc.Substring(8) + "_WndCfg.tmp";
                            }

                            if (dialogIn.Name == lineInc.Substring(0, 7))
                            {
                                dialogIn.Text = lineInc.Substring(8);
                            }

                            // Controls are matched by exact type via GetType, so a class derived
                            // from ComboBox or ListBox falls to the last branch and gets its Text
                            // set instead of an item.
                            foreach (Control ctrl in allControls)
                            {
                                if (ctrl.GetType() == typeof(ComboBox))
                                {
                                    // Items are appended to whatever the control already holds, so
                                    // repeated lines with the same key build the list in file
                                    // order.
                                    if (ctrl.Name == lineInc.Substring(0, 7))
                                    {
                                        ((ComboBox)ctrl).Items.Add(lineInc.Substring(8));
                                    }
                                }
                                else if (ctrl.GetType() == typeof(ListBox))
                                {
                                    if (ctrl.Name == lineInc.Substring(0, 7))
                                    {
                                        ((ListBox)ctrl).Items.Add(lineInc.Substring(8));
                                    }
                                }
                                else
                                {
                                    if (ctrl.Name == lineInc.Substring(0, 7)) ctrl.Text = lineInc.Substring(8);
                                }
                            }
                        }

                    }
                }

            }

            else
            {
                // Without the resource file the form keeps its designer texts and lists, and both
                // settings paths stay empty, so the form is simply centred below.
                MessageBox.Show("rss file missing. " + PSTResourceFile());
            }

            // States are restored only after the lists are filled, because a stored ComboBox index
            // refers to the items just added; reversing the two steps would let the index check in
            // readTempOrTemplate reject it.
            if (File.Exists(readPath))
            {
                readTempOrTemplate(dialogIn, readPath);

            }
            // The default position centres the form on the primary working area. Example: working
            // area 1920 x 1040 and form 400 x 300 give w = 960 - 200 = 760 and h = 520 - 150 =
            // 370.
            w = Screen.PrimaryScreen.WorkingArea.Width / 2 - dialogIn.Width / 2d;
            h = Screen.PrimaryScreen.WorkingArea.Height / 2 - dialogIn.Height / 2d;

            if (File.Exists(writeLocPath))
            {
                string[] readTextLines = null;
                readTextLines = File.ReadAllLines(writeLocPath, System.Text.Encoding.Default);
                w = Convert.ToDouble(readTextLines[0]);
                h = Convert.ToDouble(readTextLines[1]);
                if (dialogIn.FormBorderStyle == FormBorderStyle.Sizable)
                {
                    dialogIn.Width = Convert.ToInt32(readTextLines[2]);
                    dialogIn.Height = Convert.ToInt32(readTextLines[3]);
                }
            }


            // A Manual start position is what makes WinForms honour Location when the form is
            // shown; with another StartPosition the computed point would be replaced.
            dialogIn.StartPosition = FormStartPosition.Manual;
            dialogIn.Location = new Point(Convert.ToInt32(w), Convert.ToInt32(h));

            // The same instance is modified in place and returned, so callers may ignore the
            // return value.
            return dialogIn;
        }

        /// <summary>
        /// Applies a settings or template file to the form's controls. Each line is
        /// "&lt;7-character control name&gt;&lt;3-character suffix&gt;=&lt;value&gt;": the first
        /// ten characters are the lookup key and the value starts at index 11. Example:
        /// "ABCC001ind=2" selects item 2 of ComboBox ABCC001. Lines matching no control, such as a
        /// template's first line "favourite=true", are ignored.
        /// </summary>
        public Form readTempOrTemplate(Form dialogIn, string filePath)
        {
            // A path that does not exist, including the empty one loadTemplateFile passes when no
            // template name matched, leaves the form unchanged.
            if (File.Exists(filePath))
            {
                ArrayList allControls = GetAllControls(dialogIn);
                string[] lines = null;

                lines = File.ReadAllLines(filePath, System.Text.Encoding.Default);

                foreach (string lineInc in lines)
                {
                    if (lineInc.Length > 8)
                    {
                        // Every line is tested against every control, and a later line with the
                        // same key overrides what an earlier one set.
                        foreach (Control ctrl in allControls)
                        {
                            // A control listed with "ena" takes the stored enabled state.
                            if (ctrl.Name + "ena" == lineInc.Substring(0, 10))
                            {
                                // This is applied to controls of any type, before the
                                // type-specific branches. Convert.ToBoolean reads the "True" and
                                // "False" written by tempOrTemplateWrite, in any letter case.
                                ctrl.Enabled = Convert.ToBoolean(lineInc.Substring(11));
                            }

                            if (ctrl.GetType() == typeof(CheckBox))
                            {
                                if (ctrl.Name + "che" == lineInc.Substring(0, 10))
                                {
                                    ((CheckBox)ctrl).Checked = Convert.ToBoolean(lineInc.Substring(11));
                                }
                            }
                            else if (ctrl.GetType() == typeof(RadioButton))
                            {
                                // Setting Checked on a radio button runs its change handlers and
                                // can clear other buttons in the same container; only a
                                // NullReferenceException raised during that assignment is caught,
                                // so loading goes on with the next line while other exceptions
                                // still propagate.
                                if (ctrl.Name + "che" == lineInc.Substring(0, 10))
                                {
                                    try
                                    {
                                        ((RadioButton)ctrl).Checked = Convert.ToBoolean(lineInc.Substring(11));
                                    }
                                    catch (System.NullReferenceException)
                                    {

                                    }

                                }
                            }
                            else if (ctrl.GetType() == typeof(ComboBox))
                            {
                                if (ctrl.Name + "ind" == lineInc.Substring(0, 10))
                                {
                                    // The stored index is applied only when it is below the
                                    // current item count, so an index left over from a longer list
                                    // is skipped; a stored -1 passes the test and clears the
                                    // selection.
                                    if (Convert.ToInt32(lineInc.Substring(11)) < ((ComboBox)ctrl).Items.Count)
                                    {
                                        ((ComboBox)ctrl).SelectedIndex = Convert.ToInt32(lineInc.Substring(11));
                                    }

                                }
                            }
                            else if (ctrl.GetType() == typeof(TextBox))
                            {
                                // Text is everything after index 11; since the file is read line
                                // by line, only text without line breaks round-trips.
                                if (ctrl.Name + "txt" == lineInc.Substring(0, 10))
                                {
                                    ((TextBox)ctrl).Text = lineInc.Substring(11);
                                }
                            }
                            else if (ctrl.GetType() == typeof(TabControl))
                            {
                                // Tab selection is restored through the same "ind" suffix as
                                // ComboBox indexes.
                                if (ctrl.Name + "ind" == lineInc.Substring(0, 10))
                                {
                                    ((TabControl)ctrl).SelectedIndex = Convert.ToInt32(lineInc.Substring(11));
                                }
                            }
                        }
                    }
                }


            }
            return dialogIn;
        }

        /// <summary>
        /// Walks the control tree depth first, adding each control before its children, so the
        /// order follows the Controls collections. A Form is not added itself, only its
        /// descendants; tempOrTemplateWrite writes its lines in this order.
        /// </summary>
        public static ArrayList GetAllControls(Control container)
        {
            ArrayList controlList = new ArrayList();

            if (!(container is Form))
            {
                controlList.Add(container);
            }

            if (container.HasChildren == true)
            {
                foreach (Control ctrl in container.Controls)
                {
                    controlList.AddRange(GetAllControls(ctrl));
                }
            }
            return controlList;
        }

        /// <summary>
        /// Saves the dialog's current control states and window geometry to the two files named by
        /// its P000 resource line, the files dialogOut reads at the next opening. With no resource
        /// file or no matching line nothing is written.
        /// </summary>
        public void tempWrite(Form dialogIn)
        {

            string writePath = string.Empty;
            string writeLocPath = string.Empty;



            if (File.Exists(PSTResourceFile()))
            {
                string[] lines = null;

                lines = File.ReadAllLines(PSTResourceFile(), System.Text.Encoding.Default);

                foreach (string lineInc in lines)
                {

                    if (lineInc.Length > 8)
                    {
                        // The whole key is compared, "ABCP000" for form "ABCH001", and the last
                        // matching line decides the file names, as in dialogOut.
                        if (lineInc.Substring(0, 7) == dialogIn.Name.Substring(0, 3) + "P000")
                        {
                            writePath = PSTTemplatesLastUsedPath() + "\\" + lineInc.Substring(8) + ".tmp";
                            writeLocPath = PSTWndcfgPath() + "\\" + lineInc.Substring(8) + "_WndCfg.tmp";

                        }
                    }


                }

            }

            // writeLocPath is set in the same step as writePath, so checking one covers both.
            if (writePath != string.Empty)
            {
                // -1 is neither 0 nor 1, so the last-used file gets no favourite line at the top.
                tempOrTemplateWrite(dialogIn, writePath, -1);
                string windowLocationString = string.Empty;

                // Left and top go on separate lines, followed by width and height for sizable
                // forms. Example: "760", "370", "400", "300" on four lines, which dialogOut reads
                // back by index.
                windowLocationString = dialogIn.Left + Environment.NewLine + dialogIn.Top;

                if (dialogIn.FormBorderStyle == FormBorderStyle.Sizable)
                {
                    windowLocationString = windowLocationString + Environment.NewLine + dialogIn.Width + Environment.NewLine + dialogIn.Height;
                }

                // Overwrites any previous file; WriteAllText does not create missing folders, so
                // the PS_WNDCFG folder has to exist.
                File.WriteAllText(writeLocPath, windowLocationString);


            }


        }

        /// <summary>
        /// Serializes the form's control states into filePath, replacing its content. favouriteIn 0
        /// or 1 writes a leading "favourite=false" or "favourite=true" line, which templatesGet
        /// reads to mark favourites; any other value omits it. Each control gets an "ena" line, and
        /// CheckBox, RadioButton, ComboBox, TextBox and TabControl add one value line, so ComboBox
        /// "ABCC001" yields "ABCC001ena=True" and "ABCC001ind=2".
        /// </summary>
        public void tempOrTemplateWrite(Form dialogIn, string filePath, int favouriteIn)
        {
            string propertiesString = string.Empty;

            ArrayList allControls = GetAllControls(dialogIn);

            if (favouriteIn == 0)
            {
                propertiesString = "favourite=false" + Environment.NewLine;
            }
            else if (favouriteIn == 1)
            {
                propertiesString = "favourite=true" + Environment.NewLine;
            }

            foreach (Control ctrl in allControls)
            {


                // bool.ToString writes "True" or "False", which readTempOrTemplate converts back
                // with Convert.ToBoolean.
                propertiesString = propertiesString + ctrl.Name + "ena=" + ctrl.Enabled.ToString() + Environment.NewLine;

                if (ctrl.GetType() == typeof(CheckBox))
                {
                    propertiesString = propertiesString + ctrl.Name + "che=" + ((CheckBox)ctrl).Checked.ToString() + Environment.NewLine;
                }
                else if (ctrl.GetType() == typeof(RadioButton))
                {
                    propertiesString = propertiesString + ctrl.Name + "che=" + ((RadioButton)ctrl).Checked.ToString() + Environment.NewLine;
                }
                else if (ctrl.GetType() == typeof(ComboBox))
                {
                    // SelectedIndex is -1 when nothing is selected and is stored as "-1", which
                    // readTempOrTemplate applies to clear the selection.
                    propertiesString = propertiesString + ctrl.Name + "ind=" + ((ComboBox)ctrl).SelectedIndex + Environment.NewLine;
                }
                else if (ctrl.GetType() == typeof(TextBox))
                {
                    propertiesString = propertiesString + ctrl.Name + "txt=" + ((TextBox)ctrl).Text + Environment.NewLine;
                }
                else if (ctrl.GetType() == typeof(TabControl))
                {
                    propertiesString = propertiesString + ctrl.Name + "ind=" + ((TabControl)ctrl).SelectedIndex + Environment.NewLine;
                }



            }



            File.WriteAllText(filePath, propertiesString);

        }

        /// <summary>
        /// Builds the template list for a dialog: it passes the form name, resource file and
        /// template root to SaveMainPath, gathers every *.tpt file below GetMainPath, records each
        /// file's name, path and favourite flag, fills the ComboBox with the favourites and fits
        /// the form around it. The returned object is what loadTemplateFile and
        /// TemplatesDialogCallAndGetUpdatedTemplatesList take as input.
        /// </summary>
        public templates templatesGet(Form formIn, ComboBox comboBoxIn, Label labelIn)
        {
            templates templatesList = new templates();
            int templateFileCountInt = 0;


            templatesList.SaveMainPath(formIn.Name, PSTResourceFile(), PSTTemplatesPath());

            // The field is replaced before listing because listTemplateFiles only appends to it;
            // keeping the old list would repeat entries on a second call.
            this.templatesList = new List<string>();
            listTemplateFiles(templatesList.GetMainPath());

            templateFileCountInt = this.templatesList.Count;


            // With no template files the array is not initialized and the ComboBox is not
            // refilled, so it keeps any items it already had.
            if (templateFileCountInt > 0)
            {
                templatesList.InitializeTemplateArray(templateFileCountInt);

                for (int i = 0; i < templateFileCountInt; i++)
                {
                    bool fav = false;

                    // Only an exact first line "favourite=true" marks a favourite; a file with no
                    // lines makes First() throw.
                    if (File.ReadLines(this.templatesList[i]).First() == "favourite=true")
                    {
                        fav = true;
                    }
                    // The stored name keeps the .tpt extension.
                    string name = Path.GetFileName(this.templatesList[i]);

                    templatesList.SaveSingleTemplateDataAll(i, name, this.templatesList[i], fav);

                }


                templatesFillComboBox(templatesList, comboBoxIn);


            }

            templatesUpdateComboboxVisibilityAndDialogSize(formIn, comboBoxIn, labelIn);
            return templatesList;
        }


        /// <summary>
        /// Refills the ComboBox with the full names of favourite templates only; templates not
        /// marked as favourite are left out. A null ComboBox is skipped.
        /// </summary>
        private void templatesFillComboBox(templates templatesIn, ComboBox comboBoxIn)
        {


            if (comboBoxIn != null)
            {
                if (comboBoxIn.Items.Count > 0)
                {
                    comboBoxIn.Items.Clear();
                }
                foreach (template t in templatesIn.GetTemplatesArray())
                {
                    if (t.getFavourite())
                    {
                        comboBoxIn.Items.Add(t.getNameFull());
                    }

                }

            }
        }

        /// <summary>
        /// Shows the ComboBox and its label only when the list holds entries, then lets AutoSize
        /// fit the form to the visible controls and freezes that size. A null ComboBox skips the
        /// visibility step but the form is still refitted; labelIn must be non-null whenever
        /// comboBoxIn is.
        /// </summary>
        private void templatesUpdateComboboxVisibilityAndDialogSize(Form formIn, ComboBox comboBoxIn, Label labelIn)
        {
            formIn.AutoSize = true;

            if (comboBoxIn != null)
            {
                if (comboBoxIn.Items.Count > 0)
                {
                    comboBoxIn.Visible = true;
                    labelIn.Visible = true;
                }
                else
                {
                    comboBoxIn.Visible = false;
                    labelIn.Visible = false;
                }


            }

            // The auto-sized dimensions are taken before AutoSize is switched off and then grown
            // by 10 pixels each way: 300 x 200 becomes 310 x 210.
            int w = formIn.Width;
            int h = formIn.Height;
            formIn.AutoSize = false;
            formIn.Width = w + 10;
            formIn.Height = h + 10;
            // After this the form is no longer Sizable, so tempWrite stores only its position and
            // dialogOut does not restore a size for it.
            formIn.FormBorderStyle = FormBorderStyle.FixedToolWindow;
            formIn.Update();
        }

        /// <summary>
        /// Shared between templatesGet, which replaces it, and listTemplateFiles, which fills it
        /// with full file paths.
        /// </summary>
        public List<string> templatesList;

        /// <summary>
        /// Appends the *.tpt files of this folder before descending into each subfolder, depth
        /// first. Any exception, such as a missing or unreadable folder, is shown in a message box
        /// and ends only this call; files already collected stay, and the parent level continues
        /// with its next subfolder.
        /// </summary>
        private void listTemplateFiles(string templatesPathIn)
        {

            try
            {
                foreach (string file in Directory.GetFiles(templatesPathIn, "*.tpt"))
                {
                    templatesList.Add(file);
                };


                foreach (string dir in Directory.GetDirectories(templatesPathIn))
                {
                    this.listTemplateFiles(dir);
                }
            }
            catch (Exception e)
            {
                MessageBox.Show(e.Message);
            }
        }

        /// <summary>
        /// Looks up the template by its full name, the last match winning, and applies its file to
        /// the form. With no match the path stays empty and nothing changes. The form is disabled
        /// while loading and enabled again afterwards.
        /// </summary>
        public void loadTemplateFile(templates templateListIn, string templateFullNameIn, Form formIn)
        {
            formIn.Enabled = false;
            string pathName = string.Empty;

            for (int i = 0; i < templateListIn.GetTemplatesArray().Count(); i++)
            {

                if (templateListIn.GetTemplateByIndex(i).getNameFull() == templateFullNameIn)
                {
                    pathName = templateListIn.GetTemplateByIndex(i).getFullPath();

                }

            }

            // The file is applied twice, so a value that an event handler altered while later
            // lines of the first pass were applied is set again from the file on the second pass.
            readTempOrTemplate(formIn, pathName);
            readTempOrTemplate(formIn, pathName);
            formIn.Enabled = true;

        }

        /// <summary>
        /// Opens VARH001 modally with the form and current templates, after dialogOut has localized
        /// and placed it. Once it closes, the list from GetTemplates refills the ComboBox and
        /// refits the form; if GetTemplateToLoad returns a template, it is loaded and its name
        /// selected in the ComboBox. The updated list is returned for the caller to keep.
        /// </summary>
        public templates TemplatesDialogCallAndGetUpdatedTemplatesList(Form formIn, templates templatesIn, ComboBox comboBoxIn, Label labelIn)
        {
            VARH001 frm1 = new VARH001(formIn, templatesIn);
            dialogOut(frm1);
            frm1.ShowDialog();
            templates templatesUpdatedList = frm1.GetTemplates();

            // The ComboBox is refilled from the list GetTemplates returns whether or not a
            // template is loaded afterwards.
            templatesFillComboBox(templatesUpdatedList, comboBoxIn);
            templatesUpdateComboboxVisibilityAndDialogSize(formIn, comboBoxIn, labelIn);

            template selectedTemplate;
            selectedTemplate = frm1.GetTemplateToLoad();

            if (selectedTemplate != null)
            {
                loadTemplateFile(templatesUpdatedList, selectedTemplate.getNameFull(), formIn);

                int index = -1;

                // The name is searched by display text, and only favourites are listed, so a
                // loaded template that is not a favourite is not found here.
                for (int i = 0; i < comboBoxIn.Items.Count; i++)
                {
                    if (comboBoxIn.Items[i].ToString() == selectedTemplate.getNameFull())
                    {
                        index = i;
                        break;

                    }
                }

                if (index > -1)
                {
                    comboBoxIn.SelectedIndex = index;

                }
                else
                {
                    // The ComboBox then shows no selection even though the template was loaded.
                    comboBoxIn.SelectedIndex = -1;
                }
            }

            return templatesUpdatedList;
        }


        /// <summary>
        /// Handles part modifications on a prompted selection; each flag counts only when it equals
        /// 1. Mode 0 deletes every flagged kind from each part, mode 1 collects parts lacking at
        /// least one flagged kind, mode 2 collects parts having at least one, and collected parts
        /// go to HideParts with false. Example: holes = 1, cuts = 1 and a part with two hole fields
        /// and no cut planes is collected in mode 1 (no cuts) and in mode 2 (holes). Other modes
        /// change nothing.
        /// </summary>
        public void modifications(int mode, int holes, int cuts, int polycuts, int outlets, int facets, int edges, int booleans)
        {
            PsSelection selection = new PsSelection();
            PST_000_Methods methods = new PST_000_Methods();
            // manualSelection may return every steel object when the user picks nothing and
            // Return-for-all is on.
            selection = methods.manualSelection();

            bool deleteAdd;
            long id = 0;
            int i = 0;
            PsObjectProperties prop = new PsObjectProperties();
            PsEditModification editor = new PsEditModification();
            PsDisplayClassManager dispClass = new PsDisplayClassManager();
            PsSelection addSele = new PsSelection();

            // An empty selection skips all work, including the HideParts call.
            if (selection.ObjectCount > 0)
            {
                i = 0;

                for (; i < selection.ObjectCount; i++)
                {
                    // deleteAdd is reset per part and only ever set to true, so one matching
                    // flagged kind is enough to collect the part.
                    deleteAdd = false;
                    id = selection.get_SelectedObject(i);
                    prop.readFrom(id);
                    // One editor is retargeted to each part in turn; the counts and delete calls
                    // below act on the current id.
                    editor.SetObjectId(id);

                    if (holes == 1)
                    {

                        if (mode == 0)
                        {
                            editor.DeleteAllHoleFields(true);

                        }

                        else if (mode == 1)
                        {
                            if (editor.HoleFieldCount == 0)
                            {
                                deleteAdd = true;
                            }
                        }

                        else if (mode == 2)
                        {
                            if (editor.HoleFieldCount > 0)
                            {
                                deleteAdd = true;
                            }
                        }

                    }

                    if (cuts == 1)
                    {

                        if (mode == 0)
                        {
                            editor.DeleteAllCutPlanes(true);

                        }

                        else if (mode == 1)
                        {

                            if (editor.CutPlaneCount == 0)
                            {
                                deleteAdd = true;
                            }
                        }

                        else if (mode == 2)
                        {

                            if (editor.CutPlaneCount > 0)
                            {
                                deleteAdd = true;
                            }
                        }

                    }

                    if (polycuts == 1)
                    {

                        if (mode == 0)
                        {
                            editor.DeleteAllPolycuts(true);

                        }

                        else if (mode == 1)
                        {
                            if (editor.PolyCutCount == 0)
                            {
                                deleteAdd = true;
                            }
                        }

                        else if (mode == 2)
                        {
                            if (editor.PolyCutCount > 0)
                            {
                                deleteAdd = true;
                            }
                        }

                    }

                    if (outlets == 1)
                    {

                        if (mode == 0)
                        {
                            editor.DeleteAllOutlets(true);

                        }

                        else if (mode == 1)
                        {
                            if (editor.OutletCount == 0)
                            {
                                deleteAdd = true;
                            }
                        }

                        else if (mode == 2)
                        {
                            if (editor.OutletCount > 0)
                            {
                                deleteAdd = true;
                            }
                        }

                    }

                    if (facets == 1)
                    {

                        if (mode == 0)
                        {
                            editor.DeleteAllFacets(true);

                        }

                        else if (mode == 1)
                        {
                            if (editor.FacetCount == 0)
                            {
                                deleteAdd = true;
                            }
                        }

                        else if (mode == 2)
                        {
                            if (editor.FacetCount > 0)
                            {
                                deleteAdd = true;
                            }
                        }

                    }


                    if (edges == 1)
                    {

                        if (mode == 0)
                        {
                            editor.DeletePlateBreakEdge();

                        }

                        else if (mode == 1)
                        {
                            // A break edge counts as present when either Topside or Downside is
                            // set; mode 1 collects the part only when neither is.
                            if (editor.PlateBreakEdge.Downside == true || editor.PlateBreakEdge.Topside == true)
                            {
                            }
                            else
                            {
                                deleteAdd = true;
                            }
                        }

                        else if (mode == 2)
                        {
                            if (editor.PlateBreakEdge.Downside == true || editor.PlateBreakEdge.Topside == true)
                            {
                                deleteAdd = true;

                            }
                        }

                    }


                    if (booleans == 1)
                    {

                        if (mode == 0)
                        {
                            editor.DeleteAllSubbodies(true);

                        }

                        else if (mode == 1)
                        {
                            if (editor.SubBodyCount == 0)
                            {
                                deleteAdd = true;
                            }
                        }

                        else if (mode == 2)
                        {
                            if (editor.SubBodyCount > 0)
                            {
                                deleteAdd = true;
                            }
                        }

                    }



                    // In mode 0 nothing is collected; the deletions have already been applied part
                    // by part.
                    if (mode == 1 || mode == 2)
                    {
                        if (deleteAdd)
                        {
                            addSele.AddObject(id);
                        }
                    }


                }
                if (mode == 1 || mode == 2)
                {
                    // Runs once after the loop with every collected part in one selection, even
                    // when none were collected.
                    dispClass.HideParts(addSele, false);
                }
            }
        }


        /// <summary>
        /// Creates WKIH001 for the given topic, localizes and places it through a separate helper
        /// instance, and shows it modeless, so the call returns while the window stays open.
        /// </summary>
        public void callWikiDialog(string wTopic)
        {
            WKIH001 frm1 = new WKIH001(wTopic);
            PST_000_Methods methods = new PST_000_Methods();
            methods.dialogOut(frm1);
            methods = null;
            frm1.Show();
        }



        /// <summary>
        /// Collects help entries from the resource file into a fixed array of 100 pre-created
        /// objects, so unused slots are empty objects rather than null and the filled count is not
        /// returned. A line whose character at index 3 is "V" gives the title from its text, the
        /// link from the next line's text, its seven-character key as short name, and hierarchy 0
        /// when the key ends in "001", otherwise 1.
        /// </summary>
        public wikiData[] wikiGetData()
        {
            wikiData[] wikiDataStruct;


            int wikiDataCount = 0;


            wikiDataStruct = new wikiData[100];


            for (int i = 0; i < 100; i++)
            {
                wikiDataStruct[i] = new wikiData();

            }

            if (File.Exists(PSTResourceFile()))
            {
                string[] lines = null;

                lines = File.ReadAllLines(PSTResourceFile(), System.Text.Encoding.Default);

                for (int i = 0; i < lines.Length; i++)
                {
                    string lineInc = lines[i];

                    if (lineInc.Length > 8)
                    {
                        // Example: "ABCV001 Tools" gets hierarchy 0 and "ABCV002 Export" gets 1;
                        // in each case the text from index 8 of the following line becomes the
                        // link.
                        if (lineInc.Substring(3, 1) == "V")
                        {
                            wikiDataStruct[wikiDataCount].SaveDataTitle(lineInc.Substring(8));
                            // The following line must exist and be at least 8 characters long, and
                            // its own key is not checked.
                            wikiDataStruct[wikiDataCount].SaveDataLink(lines[i + 1].Substring(8));
                            wikiDataStruct[wikiDataCount].SaveDataShortName(lineInc.Substring(0, 7));

                            if (lineInc.Substring(4, 3) == "001")
                            {
                                wikiDataStruct[wikiDataCount].SaveDataHierarchy(0);
                            }
                            else
                            {
                                wikiDataStruct[wikiDataCount].SaveDataHierarchy(1);
                            }

                            // Entries are stored in file order, so a "001" entry precedes its
                            // sub-entries only if the file lists them that way.
                            wikiDataCount = wikiDataCount + 1;


                        }
                    }



                }

            }
            return wikiDataStruct;


        }

        /// <summary>
        /// Builds a lookup of object type names from resource lines starting with "OBTY": the three
        /// digits after the prefix plus one give the array index, so "OBTY005 Plate" stores "Plate"
        /// at index 6. Only the first 101 lines are scanned, so the file must have at least that
        /// many and the OBTY lines must lie among them; unfilled slots, and all slots when the file
        /// is missing, are null.
        /// </summary>
        public string[] PSTObjectTypes()
        {

            int productObjectListLength = 350;
            string[] productObjectTypeList = new string[productObjectListLength];

            if (File.Exists(PSTResourceFile()))
            {
                string[] lines = null;

                lines = File.ReadAllLines(PSTResourceFile(), System.Text.Encoding.Default);

                for (int i = 0; i < 101; i++)
                {

                    string lineInc = lines[i];

                    if (lineInc.Length > 8)
                    {
                        if (lineInc.Substring(0, 4) == "OBTY")
                        {
                            // Convert.ToInt32 turns the three digits, such as "005", into 5; with
                            // 350 slots the highest usable number is 348.
                            int ID_Inc = Convert.ToInt32(lineInc.Substring(4, 3));
                            string typeString = lineInc.Substring(8);
                            productObjectTypeList[ID_Inc + 1] = typeString;
                        }
                    }

                }

            }
            return productObjectTypeList;
        }

        /// <summary>
        /// True for the profile types listed, special, poly-phase and curved parts, plates, grids,
        /// the bolt fitting types listed, generic, non-solid and multi-bar parts; every other type
        /// yields false.
        /// </summary>
        public bool PSTAllSteel(ObjectType otIN)
        {
            bool value = false;
            switch (otIN)
            {
                case ObjectType.AngleProfile:
                    value = true;
                    break;
                case ObjectType.ChannelProfile:
                    value = true;
                    break;
                case ObjectType.UBeam:
                    value = true;
                    break;
                case ObjectType.BoxProfile:
                    value = true;
                    break;
                case ObjectType.PipeProfile:
                    value = true;
                    break;
                case ObjectType.ZSectionProfile:
                    value = true;
                    break;
                case ObjectType.HPBeam:
                    value = true;
                    break;
                case ObjectType.IBeam:
                    value = true;
                    break;
                case ObjectType.WBeam:
                    value = true;
                    break;
                case ObjectType.TBeam:
                    value = true;
                    break;
                case ObjectType.MBeam:
                    value = true;
                    break;
                case ObjectType.ParallelProfile:
                    value = true;
                    break;
                case ObjectType.SpecialPartObject:
                    value = true;
                    break;
                case ObjectType.PolyPhase:
                    value = true;
                    break;
                case ObjectType.CurvedPhasePart:
                    value = true;
                    break;
                case ObjectType.NormalPlate:
                    value = true;
                    break;
                case ObjectType.GratingPlate:
                    value = true;
                    break;
                case ObjectType.CheckeredPlate:
                    value = true;
                    break;
                case ObjectType.SteelGrid:
                    value = true;
                    break;
                case ObjectType.TransversalBarGrid:
                    value = true;
                    break;
                case ObjectType.BlueBoltFitting:
                    value = true;
                    break;
                case ObjectType.NormalBoltFitting:
                    value = true;
                    break;
                case ObjectType.InterBoltFitting:
                    value = true;
                    break;
                case ObjectType.OpenBoltFitting:
                    value = true;
                    break;
                case ObjectType.OversizeBoltFitting:
                    value = true;
                    break;
                case ObjectType.SlottedBoltFitting:
                    value = true;
                    break;
                case ObjectType.HighStrengthBoltFitting:
                    value = true;
                    break;
                case ObjectType.SuperBoltFitting:
                    value = true;
                    break;
                case ObjectType.TorsionBoltFitting:
                    value = true;
                    break;
                case ObjectType.UserDefinedProfile:
                    value = true;
                    break;
                case ObjectType.GenericPart:
                    value = true;
                    break;
                case ObjectType.NonSolidPart:
                    value = true;
                    break;
                case ObjectType.MultiReinforcingBarPart:
                    value = true;
                    break;
                default:
                    break;
            }
            return value;
        }

        /// <summary>
        /// Narrower than PSTAllSteel: PolyPhase, CurvedPhasePart, SteelGrid, TransversalBarGrid,
        /// every bolt fitting type, GenericPart and NonSolidPart return false here.
        /// </summary>
        public bool PSTAllRebuild(ObjectType otIN)
        {
            bool value = false;
            switch (otIN)
            {


                case ObjectType.AngleProfile:
                    value = true;
                    break;
                case ObjectType.ChannelProfile:
                    value = true;
                    break;
                case ObjectType.UBeam:
                    value = true;
                    break;
                case ObjectType.BoxProfile:
                    value = true;
                    break;
                case ObjectType.PipeProfile:
                    value = true;
                    break;
                case ObjectType.ZSectionProfile:
                    value = true;
                    break;
                case ObjectType.HPBeam:
                    value = true;
                    break;
                case ObjectType.IBeam:
                    value = true;
                    break;
                case ObjectType.WBeam:
                    value = true;
                    break;
                case ObjectType.TBeam:
                    value = true;
                    break;
                case ObjectType.MBeam:
                    value = true;
                    break;
                case ObjectType.ParallelProfile:
                    value = true;
                    break;
                case ObjectType.SpecialPartObject:
                    value = true;
                    break;
                case ObjectType.NormalPlate:
                    value = true;
                    break;
                case ObjectType.GratingPlate:
                    value = true;
                    break;
                case ObjectType.CheckeredPlate:
                    value = true;
                    break;
                case ObjectType.UserDefinedProfile:
                    value = true;
                    break;
                case ObjectType.MultiReinforcingBarPart:
                    value = true;
                    break;
                default:
                    break;
            }
            return value;
        }

        /// <summary>
        /// Narrower again than PSTAllRebuild: UBeam, WBeam and GratingPlate also return false,
        /// while NormalPlate and CheckeredPlate still return true.
        /// </summary>
        public bool PSTAllShapes(ObjectType otIN)
        {
            bool value = false;
            switch (otIN)
            {


                case ObjectType.AngleProfile:
                    value = true;
                    break;
                case ObjectType.ChannelProfile:
                    value = true;
                    break;
                case ObjectType.BoxProfile:
                    value = true;
                    break;
                case ObjectType.PipeProfile:
                    value = true;
                    break;
                case ObjectType.ZSectionProfile:
                    value = true;
                    break;
                case ObjectType.HPBeam:
                    value = true;
                    break;
                case ObjectType.IBeam:
                    value = true;
                    break;
                case ObjectType.TBeam:
                    value = true;
                    break;
                case ObjectType.MBeam:
                    value = true;
                    break;
                case ObjectType.ParallelProfile:
                    value = true;
                    break;
                case ObjectType.SpecialPartObject:
                    value = true;
                    break;
                case ObjectType.NormalPlate:
                    value = true;
                    break;
                case ObjectType.CheckeredPlate:
                    value = true;
                    break;
                case ObjectType.UserDefinedProfile:
                    value = true;
                    break;
                case ObjectType.MultiReinforcingBarPart:
                    value = true;
                    break;
                default:
                    break;
            }
            return value;
        }


        /// <summary>
        /// Takes a raw int and matches it against values from two enums, ObjectType for
        /// AssemblyLine and GroupPart and CadObjectType for eight bolt fitting types, so the caller
        /// must pass the id in the numbering each case uses. Because duplicate case labels do not
        /// compile, the ten values are known to be distinct.
        /// </summary>
        public bool PSTAllStructurObjects(int objectTypeIdIn)
        {
            bool value = false;

            switch (objectTypeIdIn)
            {
                case (int)Bb.ObjectType.AssemblyLine:
                    value = true;
                    break;
                case (int)Bb.ObjectType.GroupPart:
                    value = true;
                    break;
                case (int)Bd.Graphics.CadObjectType.HighStrengthBoltFitting:
                    value = true;
                    break;
                case (int)Bd.Graphics.CadObjectType.InterBoltFitting:
                    value = true;
                    break;
                case (int)Bd.Graphics.CadObjectType.NormalBoltFitting:
                    value = true;
                    break;
                case (int)Bd.Graphics.CadObjectType.OpenBoltFitting:
                    value = true;
                    break;
                case (int)Bd.Graphics.CadObjectType.OversizeBoltFitting:
                    value = true;
                    break;
                case (int)Bd.Graphics.CadObjectType.SlottedBoltFitting:
                    value = true;
                    break;
                case (int)Bd.Graphics.CadObjectType.SuperBoltFitting:
                    value = true;
                    break;
                case (int)Bd.Graphics.CadObjectType.TorsionBoltFitting:
                    value = true;
                    break;


                default:
                    break;
            }

            return value;
        }


        /// <summary>
        /// Redraws the view marked as selected in the active design file through the MicroStation
        /// COM application object; when several are selected, the last in enumeration order is
        /// used. With fitView set, Fit(true) runs before Redraw.
        /// </summary>
        public void redrawView(bool fitView)
        {

            Microstation.Application App = Bentley.MstnPlatformNET.InteropServices.Utilities.ComApp;
            Microstation.View currView = null;
            foreach (Microstation.View vu in App.ActiveDesignFile.Views)
            {
                if (vu.IsSelected == true)
                {
                    currView = vu;
                }
            }

            if (fitView == true)
                currView.Fit(true);

            currView.Redraw();


        }



    }
}

/*
 * Shows a dialog listing the folder tree under the templates root, with each .tpt file as a leaf.
 * It lets the user create, rename and delete folders; create, overwrite, rename, delete and load
 * templates; and mark templates as favourites. Each node keeps its full path in Name and a kind
 * string in Tag, and template tags end in "_ID" plus the template's index in the shared templates
 * list. Actions that need a name set the change mode, then add or select a node and open its label
 * editor, so the disk work happens only when the edit ends in treeView1_AfterLabelEdit and
 * changeTreeView. After each change the whole tree is rebuilt from disk, and the stored selected
 * path restores the selection. On closing, tempWrite is called with this dialog, and a chosen
 * template is read into the form passed to the constructor.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using System.IO;
using System.Collections.Generic;
using System.Linq;

namespace ProSteelTools
{
    public class VARH001 : Form
    {
        /// <summary>
        /// Shared list of template entries. The number after _ID in a node's Tag is an index into
        /// its array, so an entry must keep its position while nodes refer to it.
        /// </summary>
        private templates _templatesList;
        /// <summary>
        /// Set only by templateLoad just before Close; when it is non-null at closing, the chosen
        /// template is read into _formFromDialog.
        /// </summary>
        private template _templateToLoad;
        /// <summary>
        /// Root folder of the tree, taken from the templates list. The node whose full path equals
        /// it is tagged MainDirectory.
        /// </summary>
        private string _mainPath;
        /// <summary>
        /// Index 0 is the folder icon and index 1 the template icon, matching the ImageIndex values
        /// the nodes are given.
        /// </summary>
        private ImageList _treeViewImages;
        /// <summary>
        /// Full path of the selected node, kept across rebuilds. CreateDirectoryNode takes the node
        /// whose path equals it as the one to select again; it is empty until something is
        /// selected.
        /// </summary>
        private string _currentTreeviewItemPath;
        /// <summary>
        /// Folder in which the pending new folder or template is created once its name has been
        /// entered.
        /// </summary>
        private string _newTreeViewItemPath;
        /// <summary>
        /// Selected node, or the placeholder node being named. It is set to null after a rename, so
        /// the rebuild selects only a node found by the new path.
        /// </summary>
        private TreeNode _currentTreeNode;
        /// <summary>
        /// Tells what the next finished label edit means: new folder, folder rename, new template
        /// or template rename. Each naming action sets it before opening the editor.
        /// </summary>
        private changeMode _currentChangeMode;
        /// <summary>
        /// Writes a template file at a given path; it is used with _formFromDialog for new and
        /// overwritten templates.
        /// </summary>
        private PST_000_Methods _pstMethods;
        /// <summary>
        /// Form passed in by the caller. It goes to every template write and to the template read
        /// on closing.
        /// </summary>
        private Form _formFromDialog;

        private string _renameOriginalNameTemp;

        private Panel panel1;
        private Button SALBloadTemplate;
        private Button btnNewTemplate;
        private Button button2;
        private Button button3;
        private TreeView treeView1;
        private ContextMenuStrip contextMenuStrip1;
        private ToolStripMenuItem toolStripMenuItem1;
        private ToolStripMenuItem toolStripMenuItem2;
        private ToolStripMenuItem toolStripMenuItem3;
        private ToolStripSeparator toolStripSeparator1;
        private ToolStripMenuItem toolStripMenuItem4;
        private ContextMenuStrip contextMenuStrip2;
        private ToolStripMenuItem toolStripMenuItem5;
        private ToolStripMenuItem toolStripMenuItem6;
        private ToolStripMenuItem toolStripMenuItem7;
        private ToolStripMenuItem toolStripMenuItem8;
        private ToolStripSeparator toolStripSeparator2;
        private ToolStripMenuItem toolStripMenuItem9;
        private ContextMenuStrip contextMenuStrip3;
        private ToolStripMenuItem toolStripMenuItem10;
        private ContextMenuStrip contextMenuStrip4;
        private ToolStripMenuItem toolStripMenuItem11;
        private ToolStripMenuItem toolStripMenuItem12;
        private ToolStripMenuItem toolStripMenuItem13;
        private ToolStripMenuItem toolStripMenuItem14;
        private ToolStripSeparator toolStripSeparator3;
        private ToolStripMenuItem toolStripMenuItem15;
        /// <summary>
        /// Hidden text holders. VARL001 to VARL008 feed the menu items. VARL009 is shown when
        /// nothing is selected, VARL010 when the path is no folder and VARL011 when it is no file.
        /// VARL012 and VARL013 are shown when the folder or template name already exists, VARL014
        /// for invalid characters and VARL015 for an empty name. VARL016 prefixes the overwrite
        /// question.
        /// </summary>
        private Label VARL001;
        private Label VARL002;
        private Label VARL003;
        private Label VARL004;
        private Label VARL005;
        private Label VARL006;
        private Label VARL007;
        private Label VARL008;
        private Label VARL009;
        private Label VARL010;
        private Label VARL011;
        private Label VARL012;
        private Label VARL013;
        private Label VARL014;
        private Label VARL015;
        private Label VARL016;
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// InitializeComponent must run before treeView1 and the labels are used, and _mainPath
        /// must be set before the first rebuild at the end.
        /// </summary>
        public VARH001(Form formIn, templates templatesIn)
        {
            _formFromDialog = formIn;

            _templatesList = templatesIn;

            _mainPath = _templatesList.GetMainPath();

            _pstMethods = new PST_000_Methods();

            InitializeComponent();

            DirectoryInfo dirInfo = new DirectoryInfo(_mainPath);
            // Runs after InitializeComponent so it replaces the designer title; C:\Data\Templates,
            // for example, gives the title Templates.
            Text = dirInfo.Name;

            _treeViewImages = new ImageList();
            _treeViewImages.ImageSize = new Size(18, 18);

            _currentTreeviewItemPath = string.Empty;
            _currentChangeMode = changeMode.c0NoChange;

            // The order of adding fixes the indices: folder icon first (0), template icon second
            // (1).
            _treeViewImages.Images.Add(Properties.Resources.treeviewFolder);
            _treeViewImages.Images.Add(Properties.Resources.treeviewTemplate);

            treeView1.ImageList = _treeViewImages;

            HideLabelsRss();

            updateDirectories();
        }

        /// <summary>
        /// The hidden labels carry the menu texts. This runs on Shown, so it takes whatever texts
        /// the labels hold by then. Item indices count the separators: index 4 in menu 1 is Delete.
        /// </summary>
        private void updateContextMenuesRSSviaLabels()
        {
            //contextMenue1
            contextMenuStrip1.Items[0].Text = VARL001.Text;
            contextMenuStrip1.Items[1].Text = VARL002.Text;
            contextMenuStrip1.Items[2].Text = VARL003.Text;
            contextMenuStrip1.Items[4].Text = VARL004.Text;

            //context2
            contextMenuStrip2.Items[0].Text = VARL005.Text;
            contextMenuStrip2.Items[1].Text = VARL006.Text;
            contextMenuStrip2.Items[2].Text = VARL007.Text;
            contextMenuStrip2.Items[3].Text = VARL002.Text;
            // Index 4 in this menu is the separator, so Delete sits at 5; menu 4 has the same
            // layout.
            contextMenuStrip2.Items[5].Text = VARL004.Text;

            //context3
            contextMenuStrip3.Items[0].Text = VARL001.Text;

            //context4
            contextMenuStrip4.Items[0].Text = VARL008.Text;
            contextMenuStrip4.Items[1].Text = VARL006.Text;
            contextMenuStrip4.Items[2].Text = VARL007.Text;
            contextMenuStrip4.Items[3].Text = VARL002.Text;
            contextMenuStrip4.Items[5].Text = VARL004.Text;
        }

        /// <summary>
        /// The labels stay in Controls and keep their Text, which the menus and message boxes read;
        /// only their display is switched off.
        /// </summary>
        private void HideLabelsRss()
        {
            VARL001.Visible = false;
            VARL002.Visible = false;
            VARL003.Visible = false;
            VARL004.Visible = false;
            VARL005.Visible = false;
            VARL006.Visible = false;
            VARL007.Visible = false;
            VARL008.Visible = false;
            VARL009.Visible = false;
            VARL010.Visible = false;
            VARL011.Visible = false;
            VARL012.Visible = false;
            VARL013.Visible = false;
            VARL014.Visible = false;
            VARL015.Visible = false;
        }

        /// <summary>
        /// Rebuilds the whole tree from disk. If the root folder no longer exists, nothing is done
        /// and the old nodes stay.
        /// </summary>
        public void updateDirectories()
        {
            if (Directory.Exists(_mainPath))
            {
                ListDirectory(treeView1, _mainPath);
            }
        }

        /// <summary>
        /// Drops all nodes and builds new ones, so a TreeNode held from before belongs to the old
        /// tree; during the build _currentTreeNode is reset to the node whose path matches
        /// _currentTreeviewItemPath.
        /// </summary>
        private void ListDirectory(TreeView treeView, string path)
        {
            treeView.Nodes.Clear();

            var rootDirectoryInfo = new DirectoryInfo(path);
            
            treeView.Nodes.Add(CreateDirectoryNode(rootDirectoryInfo));

            foreach (TreeNode tn in treeView1.Nodes)
            {
                // Only the root is at level 0, so this opens just the first level under it.
                if (tn.Level == 0) tn.Expand();
            }

            if (_currentTreeNode != null)
            {
                treeView1.SelectedNode = _currentTreeNode;
                
                if(_currentTreeNode.Tag.ToString() == "Directory" || _currentTreeNode.Tag.ToString() == "MainDirectory")
                {
                    _currentTreeNode.Expand();
                }

                // Editing is switched off after each rebuild, so a label can only be edited after
                // an action turns editing on again.
                treeView1.LabelEdit = false;
            }
        }

        /// <summary>
        /// Builds the nodes recursively: all subfolders first, then the .tpt files, each in the
        /// order GetDirectories and GetFiles return them.
        /// </summary>
        private TreeNode CreateDirectoryNode(DirectoryInfo directoryInfo)
        {
            var directoryNode    = new TreeNode(directoryInfo.Name);

            string fullNameInfo = directoryInfo.FullName;
            directoryNode.Name = fullNameInfo;

            //Set tag for main/sub directories
            if (fullNameInfo == _mainPath)
            {
                directoryNode.Tag = "MainDirectory";
            }
            else
            {
                directoryNode.Tag = "Directory";
            }

            directoryNode.ImageIndex         = 0;
            directoryNode.SelectedImageIndex = 0;

            if(fullNameInfo == _currentTreeviewItemPath)
            {
                _currentTreeNode = directoryNode;
            }

            foreach (var directory in directoryInfo.GetDirectories())
                directoryNode.Nodes.Add(CreateDirectoryNode(directory));

            foreach (var file in directoryInfo.GetFiles())
            {
                // The comparison is ordinal, so only lowercase .tpt files are listed. The display
                // text drops the last four characters, so beam.tpt shows as beam.
                if (Path.GetExtension(file.Name) == ".tpt")
                {
                    TreeNode fileNode = new TreeNode();

                    fileNode.Text = file.Name.Substring(0, file.Name.Length - 4);
                    fileNode.Name = file.FullName;

                    fileNode.ImageIndex = 1;

                    //set the bold-font
                    for (int i = 0; i < _templatesList.GetTemplatesArray().Count(); i++)
                    {
                        if (file.FullName == _templatesList.GetTemplatesArray()[i].getFullPath())
                        {
                            if (_templatesList.GetTemplatesArray()[i].getFavourite())
                            {
                                fileNode.NodeFont = new Font(treeView1.Font, FontStyle.Bold);
                                fileNode.Tag = "TemplateFavourite" + "_ID" + i.ToString();
                            }
                            else
                            {
                                fileNode.NodeFont = new Font(treeView1.Font, FontStyle.Regular);
                                fileNode.Tag = "TemplateNoFavourite" + "_ID" + i.ToString();
                            }
                        }
                    }

                    if(_currentTreeviewItemPath == file.FullName)
                    {
                        _currentTreeNode = fileNode;
                    }

                    fileNode.SelectedImageIndex = 1;

                    directoryNode.Nodes.Add(fileNode);
                }
            }

            return directoryNode;
        }

        private void treeView1_AfterSelect(object sender, TreeViewEventArgs e)
        {
            // Name holds the full path, so the selection is kept as a path that survives rebuilds.
            _currentTreeviewItemPath = treeView1.SelectedNode.Name;
            _currentTreeNode = treeView1.SelectedNode;
        }

        /// <summary>
        /// A right-click first selects the node under the pointer, so the menu actions work on it.
        /// The root folder's menu offers only New Folder, so the root cannot be renamed or deleted
        /// from here. Since TemplateNoFavourite does not contain TemplateFavourite, the order of
        /// the checks does not matter.
        /// </summary>
        private void treeView1_MouseClick(object sender, MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Right)
            {
                TreeNode tn = treeView1.GetNodeAt(e.X, e.Y);

                treeView1.SelectedNode = tn;

                if (tn != null)
                {
                    if (tn.Tag.ToString() == "Directory")
                        contextMenuStrip1.Show(treeView1, new Point(e.X, e.Y));
                    else if (tn.Tag.ToString().Contains("TemplateFavourite"))
                        contextMenuStrip4.Show(treeView1, new Point(e.X, e.Y));
                    else if (tn.Tag.ToString().Contains("TemplateNoFavourite"))
                        contextMenuStrip2.Show(treeView1, new Point(e.X, e.Y));
                    else if (tn.Tag.ToString() == "MainDirectory")
                        contextMenuStrip3.Show(treeView1, new Point(e.X, e.Y));
                }
            }
        }

        /// <summary>
        /// Adds an empty placeholder node under the selected folder, or under the folder of a
        /// selected template, and opens its editor. The folder is created on disk only when
        /// changeTreeView accepts the name.
        /// </summary>
        private void folderNew()
        {
            _currentChangeMode = changeMode.c1NewFolder;

            //check if a file or a folder is selected
            if (_currentTreeNode != null && !folderTrueFileFalse(_currentTreeviewItemPath))
            {
                //if a file is selected, this file is selected for the directory to add the new directory
                _currentTreeNode = treeView1.SelectedNode.Parent;
            }

            if (_currentTreeNode != null)
            {
                _newTreeViewItemPath = _currentTreeNode.Name;

                TreeNode tnNewFolder = new TreeNode("");

                _currentTreeNode.Nodes.Add(tnNewFolder);
                _currentTreeNode = tnNewFolder;
                treeView1.SelectedNode = tnNewFolder;
                // BeginEdit needs LabelEdit on; the next rebuild turns it off again.
                treeView1.LabelEdit = true;

                if (!tnNewFolder.IsEditing)
                {
                    tnNewFolder.BeginEdit();
                }
            }
            else
            {
                MessageBox.Show(VARL009.Text);
            }
        }

        /// <summary>
        /// Only opens the editor, and the move happens in changeTreeView. A selected template fails
        /// Directory.Exists and gets VARL010.
        /// </summary>
        private void folderRename()
        {
            _currentChangeMode = changeMode.c2RenameFolder;

            if (_currentTreeNode != null)
            {
                if(Directory.Exists(_currentTreeviewItemPath))
                {
                    treeView1.LabelEdit = true;
                    if (!_currentTreeNode.IsEditing)
                    {
                        _currentTreeNode.BeginEdit();
                    }
                }
                else
                {
                    MessageBox.Show(VARL010.Text);
                }
            }
            else
            {
                MessageBox.Show(VARL009.Text);
            }
        }

        /// <summary>
        /// Deletes the folder with all its contents and then drops its templates from the list. The
        /// parent's path becomes the selection for the rebuild, because the deleted path no longer
        /// exists.
        /// </summary>
        private void folderDelete()
        {
            if (_currentTreeNode != null)
            {
                if (Directory.Exists(_currentTreeviewItemPath))
                {
                    //delete the folder
                    Directory.Delete(_currentTreeviewItemPath, true);
                    //delete templates in templateList
                    _templatesList.DeleteDirectory(_currentTreeviewItemPath);
                    //make sure that when empty the parent will be selected
                    _currentTreeviewItemPath = new DirectoryInfo(_currentTreeviewItemPath).Parent.FullName;
                    updateDirectories();
                }
                else
                {
                    MessageBox.Show(VARL010.Text);
                }
            }
            else
            {
                MessageBox.Show(VARL009.Text);
            }
        }

        private void templateSave()
        {
            // File.GetAttributes throws if the path is empty, so nothing selected yet gets the
            // message instead.
            if (_currentTreeNode == null)
                MessageBox.Show(VARL009.Text);
            else if (!folderTrueFileFalse(_currentTreeviewItemPath))
            {
                //overwrite computer setting- choose other ID
                TemplateOverWrite();               
            }
            else
            {
                // Only a plain folder gets a new template; for the MainDirectory tag nothing
                // happens.
                if (_currentTreeNode.Tag.ToString() == "Directory")
                {
                    //create new template file
                    _currentChangeMode = changeMode.c3NewTemplate;

                    if (_currentTreeNode != null)
                    {
                        _newTreeViewItemPath = _currentTreeNode.Name;

                        // Image index 1 from the start, so the placeholder shows the template icon
                        // while it is being named.
                        TreeNode tnNewTemplate = new TreeNode(string.Empty, 1, 1);
                        _currentTreeNode.Nodes.Add(tnNewTemplate);
                        _currentTreeNode = tnNewTemplate;
                        treeView1.SelectedNode = tnNewTemplate;
                        treeView1.LabelEdit = true;
                        if (!tnNewTemplate.IsEditing)
                        {
                            tnNewTemplate.BeginEdit();
                        }
                    }
                    else
                    {
                        MessageBox.Show(VARL009.Text);
                    }
                }
            }
        }

        /// <summary>
        /// Looks up the entry through the node's _ID and turns its favourite flag into 0 or 1 for
        /// the write. It then asks for confirmation with VARL016's text followed by the template's
        /// full name. Only Yes overwrites the file at the entry's stored path.
        /// </summary>
        private void TemplateOverWrite()
        {
            int favouriteAddOrRemove = -1; //(-1)=>not found

            if (!_templatesList.GetTemplateByIndex(GetTemplateId()).getFavourite())
                favouriteAddOrRemove = 0; //=> false
            else if (_templatesList.GetTemplateByIndex(GetTemplateId()).getFavourite())
                favouriteAddOrRemove = 1; //=> true

            DialogResult diagRes = MessageBox.Show( VARL016.Text + _templatesList.GetTemplateByIndex(GetTemplateId()).getNameFull(), "", MessageBoxButtons.YesNo);

            if (diagRes == DialogResult.Yes)
                _pstMethods.tempOrTemplateWrite(_formFromDialog, _templatesList.GetTemplateByIndex(GetTemplateId()).getFullPath(), favouriteAddOrRemove);
        }

        /// <summary>
        /// Reads the number after the first _ID in the selected node's Tag. For
        /// TemplateFavourite_ID12, IndexOf gives 17, so Substring(20, 2) yields 12. Tags without
        /// _ID, such as folder tags, give -1. It reads _currentTreeNode, so it must run before a
        /// rebuild replaces that node.
        /// </summary>
        private int GetTemplateId()
        {
            int indexOfTemplate = -1;

            string nodeTag = _currentTreeNode.Tag.ToString();
            if (nodeTag.Contains("_ID"))
            {
                string idText = nodeTag.Substring(nodeTag.IndexOf("_ID") + 3, nodeTag.Length - nodeTag.IndexOf("_ID") - 3);
                indexOfTemplate = Convert.ToInt32(idText);
            }
            return indexOfTemplate;
        }

        private void templateFavouriteAdd()
        {
            templateFavouriteChange("favourite=true", GetTemplateId(), true);
        }
        private void templateFavouriteRemove()
        {
            templateFavouriteChange("favourite=false", GetTemplateId(), false);
        }
        /// <summary>
        /// Replaces only the first line of the file with the flag line and keeps the other lines.
        /// It then updates the list entry and rebuilds, so the node's font and tag, and with them
        /// its context menu, change. Nothing happens if the selected path is not an existing file.
        /// </summary>
        private void templateFavouriteChange(string firstLineIn, int indexTemplateIn, bool favouriteIn)
        {
            if (File.Exists(_currentTreeviewItemPath))
            {
                string[] templateContentTemp = null;

                templateContentTemp = File.ReadAllLines(_currentTreeviewItemPath, System.Text.Encoding.Default);
                templateContentTemp[0] = firstLineIn;

                // The file is written back in the system default encoding it was read in.
                File.WriteAllLines(_currentTreeviewItemPath, templateContentTemp, System.Text.Encoding.Default);

                _templatesList.saveFavourite(indexTemplateIn, favouriteIn);

                updateDirectories();
            }
        }

        /// <summary>
        /// Any tag containing Template counts, favourite or not, and folders are ignored. Close
        /// raises FormClosing, where the template is actually read.
        /// </summary>
        private void templateLoad() // loading the template by doubleclick
        {
            if (_currentTreeNode != null)
            {
                string templateTag = _currentTreeNode.Tag.ToString();
                if (templateTag.Contains("Template")) //double check, template tag equal template;
                {
                    _templateToLoad = _templatesList.GetTemplateByIndex(GetTemplateId());
                    Close();
                }
            }
        }

        /// <summary>
        /// Only opens the editor when the selected path is an existing file; the rename itself
        /// happens in changeTreeView.
        /// </summary>
        private void templateRename()
        {
            _currentChangeMode = changeMode.c4RenameTemplate;

            if (_currentTreeNode != null)
            {
                if (File.Exists(_currentTreeviewItemPath))
                {
                    treeView1.LabelEdit = true;
                    if (!_currentTreeNode.IsEditing)
                    {
                        _currentTreeNode.BeginEdit();
                    }
                }
                else
                {
                    MessageBox.Show(VARL011.Text);
                }
            }
            else
            {
                MessageBox.Show(VARL009.Text);
            }
        }

        /// <summary>
        /// The list entry is blanked in place by saveAll with empty texts and false, not removed,
        /// so the indices in other nodes' _ID tags still match their entries. GetTemplateId runs
        /// before updateDirectories, while _currentTreeNode is still the deleted file's node.
        /// </summary>
        private void templateDelete()
        {
            if (_currentTreeNode != null)
            {
                if (File.Exists(_currentTreeviewItemPath))
                {
                    File.Delete(_currentTreeviewItemPath);
                    //make sure that when empty the parent folder will be selected
                    _currentTreeviewItemPath = new DirectoryInfo(_currentTreeviewItemPath).Parent.FullName;
                    _templatesList.GetTemplatesArray()[GetTemplateId()].saveAll(string.Empty, string.Empty, string.Empty, false);
                    updateDirectories();
                }
                else
                {
                    MessageBox.Show(VARL011.Text);
                }
            }
            else
            {
                MessageBox.Show(VARL009.Text);
            }
        }

        /// <summary>
        /// Does the disk work for the pending edit chosen by _currentChangeMode and returns true
        /// only on success; on false AfterLabelEdit reopens the editor. A name that already exists
        /// gives a message and false without touching the disk, and an unmatched mode such as
        /// c0NoChange also gives false.
        /// </summary>
        private bool changeTreeView(string nameIn)
        {
            bool changeIsRight = false;

            if (_currentChangeMode == changeMode.c1NewFolder)
            {
                if (Directory.Exists(_newTreeViewItemPath))
                {
                    // For example, parent C:\T and name Beams give C:\T\Beams. The placeholder
                    // node takes this path and the folder tag, and the selection path is set so
                    // the rebuild selects it.
                    string newFolderPath = Path.Combine(_newTreeViewItemPath, nameIn);

                    if (Directory.Exists(newFolderPath))
                    {
                        MessageBox.Show(VARL012.Text);
                        return false;
                    }

                    Directory.CreateDirectory(newFolderPath);

                    _currentTreeNode.Name = newFolderPath;
                    _currentTreeNode.Tag = "Directory";
                    _currentTreeNode.ImageIndex = 0;
                    _currentTreeNode.SelectedImageIndex = 0;
                    _currentTreeviewItemPath = newFolderPath;

                    changeIsRight = true;
                }
            }
            else if (_currentChangeMode == changeMode.c2RenameFolder)
            {
                //Rename Template Folder

                string sourceDirName = _currentTreeviewItemPath;
                // The new name stays in the same parent: C:\T\Old renamed to New becomes C:\T\New.
                // Entering the unchanged name finds the folder already there and is refused.
                string renameDirPath = Directory.GetParent(_currentTreeviewItemPath).ToString();
                renameDirPath = Path.Combine(renameDirPath, nameIn);

                if (Directory.Exists(renameDirPath))
                {
                    MessageBox.Show(VARL012.Text);
                    return false;
                }

                Directory.Move(sourceDirName, renameDirPath);
                _templatesList.ChangeDirectoryName(sourceDirName, renameDirPath);
                _currentTreeNode = null;
                _currentTreeviewItemPath = renameDirPath;
                changeIsRight = true;
            }
            else if (_currentChangeMode == changeMode.c3NewTemplate)
            {
                if (Directory.Exists(_newTreeViewItemPath))
                {
                    // The extension is appended to the entered name, so Beam becomes Beam.tpt.
                    string newTemplatePath = Path.Combine(_newTreeViewItemPath, nameIn + ".tpt");

                    if (File.Exists(newTemplatePath))
                    {
                        MessageBox.Show(VARL013.Text);
                        return false;
                    }

                    //add the new template file
                    _pstMethods.tempOrTemplateWrite(_formFromDialog, newTemplatePath, 0);

                    _templatesList.AddTemplate(nameIn, newTemplatePath);


                    _currentTreeNode.Name = newTemplatePath;
                    // The ID is the list's last index after AddTemplate; the rebuild that follows
                    // assigns the tags again by path match.
                    _currentTreeNode.Tag = "TemplateNoFavourite" + "_ID" + (_templatesList.GetTemplatesArray().Count() - 1).ToString();

                    _currentTreeNode.ImageIndex = 1;
                    _currentTreeviewItemPath = newTemplatePath;

                    changeIsRight = true;
                }
            }
            else if (_currentChangeMode == changeMode.c4RenameTemplate)
            {
                string fileSource = _currentTreeviewItemPath;

                // The renamed file stays in its folder and gets .tpt appended; as with folders,
                // the unchanged name is refused because the file exists.
                string renameFilePath = Directory.GetParent(_currentTreeviewItemPath).ToString();
                renameFilePath = Path.Combine(renameFilePath, nameIn + ".tpt");

                if (File.Exists(renameFilePath))
                {
                    MessageBox.Show(VARL013.Text);
                    return false;
                }
                
                File.Move(fileSource, renameFilePath);

                // Updates the entry found through the node's _ID with the new name and path, so it
                // still matches the file in the next rebuild's path comparison.
                _templatesList.GetTemplatesArray()[GetTemplateId()].saveNamesAndPath(nameIn, string.Empty, renameFilePath);

                _currentTreeNode = null;
                _currentTreeviewItemPath = renameFilePath;

                changeIsRight = true;
            }

            return changeIsRight;
        }

        /// <summary>
        /// True when the attributes include Directory. File.GetAttributes throws for a missing or
        /// empty path, so callers first check that something is selected.
        /// </summary>
        private bool folderTrueFileFalse(string pathToCheck)
        {
            bool folderTrueFileFalse = false;

            FileAttributes attr = File.GetAttributes(pathToCheck);

            if ((attr & FileAttributes.Directory) == FileAttributes.Directory)
                folderTrueFileFalse = true;
            else
                folderTrueFileFalse = false;

            return folderTrueFileFalse;
        }

        //from here -> different events
        private void toolStripMenuItem1_Click(object sender, EventArgs e)
        {
            folderNew();
        }
        private void toolStripMenuItem2_Click(object sender, EventArgs e)
        {
            folderRename();
        }
        private void toolStripMenuItem3_Click(object sender, EventArgs e)
        {
            // Save Template as in the folder menu and Save in the template menus both go through
            // templateSave, which creates a template when a folder is selected and overwrites when
            // a file is selected.
            templateSave();
        }
        private void toolStripMenuItem4_Click(object sender, EventArgs e)
        {
            folderDelete();
        }
        private void toolStripMenuItem5_Click(object sender, EventArgs e)
        {
            templateFavouriteAdd();
        }
        private void toolStripMenuItem6_Click(object sender, EventArgs e)
        {
            templateLoad();
        }
        private void toolStripMenuItem7_Click(object sender, EventArgs e)
        {
            templateSave();
        }
        private void toolStripMenuItem8_Click(object sender, EventArgs e)
        {
            templateRename();
        }
        private void toolStripMenuItem9_Click(object sender, EventArgs e)
        {
            templateDelete();
        }
        private void toolStripMenuItem10_Click(object sender, EventArgs e)
        {
            // Menu 3 belongs to the root folder and has only this item.
            folderNew();
        }
        private void toolStripMenuItem11_Click(object sender, EventArgs e)
        {
            templateFavouriteRemove();
        }

        private void button2_Click(object sender, EventArgs e)
        {
            //new Folder
            folderNew();
        }

        /// <summary>
        /// Checks the entered name, passes it to changeTreeView and rebuilds only after a
        /// successful change. Each refusal sets CancelEdit, which keeps the old text, and calls
        /// BeginEdit, so the user stays in the editor until a valid name is given.
        /// </summary>
        private void treeView1_AfterLabelEdit(object sender, NodeLabelEditEventArgs e)
        {
            bool changeDoneForChangeBool = false;

            if (e.Label != null) //=> Escape-button
            {
                if (e.Label.Length > 0) //=> clicket outside of edit box
                {
                    // Rejects characters that are invalid in file names, the colon among them.
                    if (e.Label.IndexOfAny(Path.GetInvalidFileNameChars()) == -1)
                    {
                        //change if true- cancel if false
                        if (changeTreeView(e.Label))
                        {
                            changeDoneForChangeBool = true;

                            e.Node.EndEdit(false);
                        }
                        else
                        {
                            e.CancelEdit = true;
                            e.Node.BeginEdit();
                        }
                    }
                    else
                    {
                        //cancel - and give message box
                        e.CancelEdit = true;

                        MessageBox.Show(VARL014.Text);   
                        e.Node.BeginEdit();
                    }
                }
                else
                {
                    //cancel, with message that you needed to give a name
                    e.CancelEdit = true;
                    MessageBox.Show(VARL015.Text);
                    e.Node.BeginEdit();
                }
            }
            else
            {
                //if Escape is chosen in a new Folder or a new Template
                if (_currentChangeMode == changeMode.c1NewFolder || _currentChangeMode == changeMode.c3NewTemplate) 
                {
                    // A new folder or template has no file behind its empty placeholder, so Escape
                    // is refused for them; during a rename Escape just keeps the old name.
                    e.CancelEdit = true;
                    MessageBox.Show(VARL015.Text);
                    e.Node.BeginEdit();
                }
            }

            if (changeDoneForChangeBool)
            {
                // The rebuild takes tags and fonts again from disk and the list, and selects the
                // node at the path changeTreeView stored.
                updateDirectories();
            }
        }

        private void SALBloadTemplate_Click(object sender, EventArgs e)
        {
            templateLoad();
        }

        private void btnNewTemplate_Click(object sender, EventArgs e)
        {
            templateSave();
        }

        /// <summary>
        /// Runs on every close, including when the user simply closes the window. tempWrite is
        /// called with this dialog each time, and the read into _formFromDialog happens only after
        /// templateLoad chose a template. A new PST_000_Methods is used here, not _pstMethods.
        /// </summary>
        private void VARH001_FormClosing(object sender, FormClosingEventArgs e)
        {
            PST_000_Methods methodTemp = new PST_000_Methods();

            methodTemp.tempWrite(this);

            if (_templateToLoad != null)
            {
                methodTemp.readTempOrTemplate(_formFromDialog, _templateToLoad.getFullPath());
            }
        }

        /// <summary>
        /// Gives callers the shared list, which holds any changes made in this dialog, for use
        /// after the dialog closes.
        /// </summary>
        internal templates GetTemplates()
        {
            return _templatesList;
        }

        /// <summary>
        /// Null unless the dialog was closed by loading a template.
        /// </summary>
        internal template GetTemplateToLoad()
        {
            return _templateToLoad;
        }

        /// <summary>
        /// Double-clicking a template loads it and closes the dialog; on a folder nothing is
        /// loaded.
        /// </summary>
        private void treeView1_DoubleClick(object sender, EventArgs e)
        {
            templateLoad();
        }

        private void VARH001_Shown(object sender, EventArgs e)
        {
            updateContextMenuesRSSviaLabels();
        }

        /// <summary>
        /// The designer container holds the four context menus, so they are disposed with it.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds the controls and wires their events. Menu 1 serves folders, menu 2 templates not
        /// marked as favourite, menu 3 the root folder and menu 4 favourites. Menu 4's Load, Save,
        /// Rename and Delete items reuse the handlers of items 6 to 9, so both template menus run
        /// the same actions. VARL001 to VARL015 sit on the form and VARL016 inside panel1, and the
        /// texts set here are the ones the menus and messages read unless changed before use.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.panel1 = new Panel();
            this.treeView1 = new TreeView();
            this.button3 = new Button();
            this.button2 = new Button();
            this.btnNewTemplate = new Button();
            this.SALBloadTemplate = new Button();
            this.contextMenuStrip1 = new ContextMenuStrip(this.components);
            this.toolStripMenuItem1 = new ToolStripMenuItem();
            this.toolStripMenuItem2 = new ToolStripMenuItem();
            this.toolStripMenuItem3 = new ToolStripMenuItem();
            this.toolStripSeparator1 = new ToolStripSeparator();
            this.toolStripMenuItem4 = new ToolStripMenuItem();
            this.contextMenuStrip2 = new ContextMenuStrip(this.components);
            this.toolStripMenuItem5 = new ToolStripMenuItem();
            this.toolStripMenuItem6 = new ToolStripMenuItem();
            this.toolStripMenuItem7 = new ToolStripMenuItem();
            this.toolStripMenuItem8 = new ToolStripMenuItem();
            this.toolStripSeparator2 = new ToolStripSeparator();
            this.toolStripMenuItem9 = new ToolStripMenuItem();
            this.contextMenuStrip3 = new ContextMenuStrip(this.components);
            this.toolStripMenuItem10 = new ToolStripMenuItem();
            this.contextMenuStrip4 = new ContextMenuStrip(this.components);
            this.toolStripMenuItem11 = new ToolStripMenuItem();
            this.toolStripMenuItem12 = new ToolStripMenuItem();
            this.toolStripMenuItem13 = new ToolStripMenuItem();
            this.toolStripMenuItem14 = new ToolStripMenuItem();
            this.toolStripSeparator3 = new ToolStripSeparator();
            this.toolStripMenuItem15 = new ToolStripMenuItem();
            this.VARL001 = new Label();
            this.VARL002 = new Label();
            this.VARL003 = new Label();
            this.VARL004 = new Label();
            this.VARL005 = new Label();
            this.VARL006 = new Label();
            this.VARL007 = new Label();
            this.VARL008 = new Label();
            this.VARL009 = new Label();
            this.VARL010 = new Label();
            this.VARL011 = new Label();
            this.VARL012 = new Label();
            this.VARL013 = new Label();
            this.VARL014 = new Label();
            this.VARL015 = new Label();
            this.VARL016 = new Label();
            this.panel1.SuspendLayout();
            this.contextMenuStrip1.SuspendLayout();
            this.contextMenuStrip2.SuspendLayout();
            this.contextMenuStrip3.SuspendLayout();
            this.contextMenuStrip4.SuspendLayout();
            this.SuspendLayout();
            // 
            // panel1
            // 
            this.panel1.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            this.panel1.BackColor = Color.White;
            this.panel1.Controls.Add(this.VARL016);
            this.panel1.Controls.Add(this.treeView1);
            this.panel1.Location = new Point(1, 45);
            this.panel1.Name = "panel1";
            this.panel1.Size = new Size(380, 441);
            this.panel1.TabIndex = 0;
            // 
            // treeView1
            // 
            this.treeView1.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            this.treeView1.Location = new Point(0, 0);
            this.treeView1.Name = "treeView1";
            this.treeView1.Size = new Size(380, 843);
            this.treeView1.TabIndex = 0;
            this.treeView1.AfterLabelEdit += new NodeLabelEditEventHandler(this.treeView1_AfterLabelEdit);
            this.treeView1.AfterSelect += new TreeViewEventHandler(this.treeView1_AfterSelect);
            this.treeView1.DoubleClick += new EventHandler(this.treeView1_DoubleClick);
            this.treeView1.MouseClick += new MouseEventHandler(this.treeView1_MouseClick);
            // 
            // button3
            // 
            this.button3.BackgroundImage = Properties.Resources.btn_manual;
            this.button3.BackgroundImageLayout = ImageLayout.Stretch;
            this.button3.Location = new Point(157, 0);
            this.button3.Margin = new Padding(4);
            this.button3.Name = "button3";
            this.button3.Size = new Size(44, 44);
            this.button3.TabIndex = 7;
            this.button3.UseVisualStyleBackColor = true;
            // 
            // button2
            // 
            this.button2.BackgroundImage = Properties.Resources.btn_tplNewFolder;
            this.button2.BackgroundImageLayout = ImageLayout.Stretch;
            this.button2.Location = new Point(105, 0);
            this.button2.Margin = new Padding(4);
            this.button2.Name = "button2";
            this.button2.Size = new Size(44, 44);
            this.button2.TabIndex = 6;
            this.button2.UseVisualStyleBackColor = true;
            this.button2.Click += new EventHandler(this.button2_Click);
            // 
            // btnNewTemplate
            // 
            this.btnNewTemplate.BackgroundImage = Properties.Resources.btn_tplSaveTemplate;
            this.btnNewTemplate.BackgroundImageLayout = ImageLayout.Stretch;
            this.btnNewTemplate.Location = new Point(53, 0);
            this.btnNewTemplate.Margin = new Padding(4);
            this.btnNewTemplate.Name = "btnNewTemplate";
            this.btnNewTemplate.Size = new Size(44, 44);
            this.btnNewTemplate.TabIndex = 5;
            this.btnNewTemplate.UseVisualStyleBackColor = true;
            this.btnNewTemplate.Click += new EventHandler(this.btnNewTemplate_Click);
            // 
            // SALBloadTemplate
            // 
            this.SALBloadTemplate.BackgroundImage = Properties.Resources.btn_tplLoadTemplate;
            this.SALBloadTemplate.BackgroundImageLayout = ImageLayout.Stretch;
            this.SALBloadTemplate.Location = new Point(1, 0);
            this.SALBloadTemplate.Margin = new Padding(4);
            this.SALBloadTemplate.Name = "SALBloadTemplate";
            this.SALBloadTemplate.Size = new Size(44, 44);
            this.SALBloadTemplate.TabIndex = 4;
            this.SALBloadTemplate.UseVisualStyleBackColor = true;
            this.SALBloadTemplate.Click += new EventHandler(this.SALBloadTemplate_Click);
            // 
            // contextMenuStrip1
            // 
            this.contextMenuStrip1.ImageScalingSize = new Size(20, 20);
            this.contextMenuStrip1.Items.AddRange(new ToolStripItem[] {
            this.toolStripMenuItem1,
            this.toolStripMenuItem2,
            this.toolStripMenuItem3,
            this.toolStripSeparator1,
            this.toolStripMenuItem4});
            this.contextMenuStrip1.Name = "contextMenuStrip1";
            this.contextMenuStrip1.Size = new Size(194, 106);
            // 
            // toolStripMenuItem1
            // 
            this.toolStripMenuItem1.Name = "toolStripMenuItem1";
            this.toolStripMenuItem1.Size = new Size(193, 24);
            this.toolStripMenuItem1.Text = "New Folder";
            this.toolStripMenuItem1.Click += new EventHandler(this.toolStripMenuItem1_Click);
            // 
            // toolStripMenuItem2
            // 
            this.toolStripMenuItem2.Name = "toolStripMenuItem2";
            this.toolStripMenuItem2.Size = new Size(193, 24);
            this.toolStripMenuItem2.Text = "Rename";
            this.toolStripMenuItem2.Click += new EventHandler(this.toolStripMenuItem2_Click);
            // 
            // toolStripMenuItem3
            // 
            this.toolStripMenuItem3.Name = "toolStripMenuItem3";
            this.toolStripMenuItem3.Size = new Size(193, 24);
            this.toolStripMenuItem3.Text = "Save Template as";
            this.toolStripMenuItem3.Click += new EventHandler(this.toolStripMenuItem3_Click);
            // 
            // toolStripSeparator1
            // 
            this.toolStripSeparator1.Name = "toolStripSeparator1";
            this.toolStripSeparator1.Size = new Size(190, 6);
            // 
            // toolStripMenuItem4
            // 
            this.toolStripMenuItem4.Name = "toolStripMenuItem4";
            this.toolStripMenuItem4.Size = new Size(193, 24);
            this.toolStripMenuItem4.Text = "Delete";
            this.toolStripMenuItem4.Click += new EventHandler(this.toolStripMenuItem4_Click);
            // 
            // contextMenuStrip2
            // 
            this.contextMenuStrip2.ImageScalingSize = new Size(20, 20);
            this.contextMenuStrip2.Items.AddRange(new ToolStripItem[] {
            this.toolStripMenuItem5,
            this.toolStripMenuItem6,
            this.toolStripMenuItem7,
            this.toolStripMenuItem8,
            this.toolStripSeparator2,
            this.toolStripMenuItem9});
            this.contextMenuStrip2.Name = "contextMenuStrip2";
            this.contextMenuStrip2.Size = new Size(195, 130);
            // 
            // toolStripMenuItem5
            // 
            this.toolStripMenuItem5.Name = "toolStripMenuItem5";
            this.toolStripMenuItem5.Size = new Size(194, 24);
            this.toolStripMenuItem5.Text = "Add to Favourites";
            this.toolStripMenuItem5.Click += new EventHandler(this.toolStripMenuItem5_Click);
            // 
            // toolStripMenuItem6
            // 
            this.toolStripMenuItem6.Name = "toolStripMenuItem6";
            this.toolStripMenuItem6.Size = new Size(194, 24);
            this.toolStripMenuItem6.Text = "Load";
            this.toolStripMenuItem6.Click += new EventHandler(this.toolStripMenuItem6_Click);
            // 
            // toolStripMenuItem7
            // 
            this.toolStripMenuItem7.Name = "toolStripMenuItem7";
            this.toolStripMenuItem7.Size = new Size(194, 24);
            this.toolStripMenuItem7.Text = "Save";
            this.toolStripMenuItem7.Click += new EventHandler(this.toolStripMenuItem7_Click);
            // 
            // toolStripMenuItem8
            // 
            this.toolStripMenuItem8.Name = "toolStripMenuItem8";
            this.toolStripMenuItem8.Size = new Size(194, 24);
            this.toolStripMenuItem8.Text = "Rename";
            this.toolStripMenuItem8.Click += new EventHandler(this.toolStripMenuItem8_Click);
            // 
            // toolStripSeparator2
            // 
            this.toolStripSeparator2.Name = "toolStripSeparator2";
            this.toolStripSeparator2.Size = new Size(191, 6);
            // 
            // toolStripMenuItem9
            // 
            this.toolStripMenuItem9.Name = "toolStripMenuItem9";
            this.toolStripMenuItem9.Size = new Size(194, 24);
            this.toolStripMenuItem9.Text = "Delete";
            this.toolStripMenuItem9.Click += new EventHandler(this.toolStripMenuItem9_Click);
            // 
            // contextMenuStrip3
            // 
            this.contextMenuStrip3.ImageScalingSize = new Size(20, 20);
            this.contextMenuStrip3.Items.AddRange(new ToolStripItem[] {
            this.toolStripMenuItem10});
            this.contextMenuStrip3.Name = "contextMenuStrip1";
            this.contextMenuStrip3.Size = new Size(155, 28);
            // 
            // toolStripMenuItem10
            // 
            this.toolStripMenuItem10.Name = "toolStripMenuItem10";
            this.toolStripMenuItem10.Size = new Size(154, 24);
            this.toolStripMenuItem10.Text = "New Folder";
            this.toolStripMenuItem10.Click += new EventHandler(this.toolStripMenuItem10_Click);
            // 
            // contextMenuStrip4
            // 
            this.contextMenuStrip4.ImageScalingSize = new Size(20, 20);
            this.contextMenuStrip4.Items.AddRange(new ToolStripItem[] {
            this.toolStripMenuItem11,
            this.toolStripMenuItem12,
            this.toolStripMenuItem13,
            this.toolStripMenuItem14,
            this.toolStripSeparator3,
            this.toolStripMenuItem15});
            this.contextMenuStrip4.Name = "contextMenuStrip2";
            this.contextMenuStrip4.Size = new Size(239, 130);
            // 
            // toolStripMenuItem11
            // 
            this.toolStripMenuItem11.Name = "toolStripMenuItem11";
            this.toolStripMenuItem11.Size = new Size(238, 24);
            this.toolStripMenuItem11.Text = "Remove from Favourites";
            this.toolStripMenuItem11.Click += new EventHandler(this.toolStripMenuItem11_Click);
            // 
            // toolStripMenuItem12
            // 
            this.toolStripMenuItem12.Name = "toolStripMenuItem12";
            this.toolStripMenuItem12.Size = new Size(238, 24);
            this.toolStripMenuItem12.Text = "Load";
            this.toolStripMenuItem12.Click += new EventHandler(this.toolStripMenuItem6_Click);
            // 
            // toolStripMenuItem13
            // 
            this.toolStripMenuItem13.Name = "toolStripMenuItem13";
            this.toolStripMenuItem13.Size = new Size(238, 24);
            this.toolStripMenuItem13.Text = "Save";
            this.toolStripMenuItem13.Click += new EventHandler(this.toolStripMenuItem7_Click);
            // 
            // toolStripMenuItem14
            // 
            this.toolStripMenuItem14.Name = "toolStripMenuItem14";
            this.toolStripMenuItem14.Size = new Size(238, 24);
            this.toolStripMenuItem14.Text = "Rename";
            this.toolStripMenuItem14.Click += new EventHandler(this.toolStripMenuItem8_Click);
            // 
            // toolStripSeparator3
            // 
            this.toolStripSeparator3.Name = "toolStripSeparator3";
            this.toolStripSeparator3.Size = new Size(235, 6);
            // 
            // toolStripMenuItem15
            // 
            this.toolStripMenuItem15.Name = "toolStripMenuItem15";
            this.toolStripMenuItem15.Size = new Size(238, 24);
            this.toolStripMenuItem15.Text = "Delete";
            this.toolStripMenuItem15.Click += new EventHandler(this.toolStripMenuItem9_Click);
            // 
            // VARL001
            // 
            this.VARL001.AutoSize = true;
            this.VARL001.Location = new Point(12, 52);
            this.VARL001.Name = "VARL001";
            this.VARL001.Size = new Size(46, 17);
            this.VARL001.TabIndex = 8;
            this.VARL001.Text = "label1";
            // 
            // VARL002
            // 
            this.VARL002.AutoSize = true;
            this.VARL002.Location = new Point(12, 79);
            this.VARL002.Name = "VARL002";
            this.VARL002.Size = new Size(46, 17);
            this.VARL002.TabIndex = 9;
            this.VARL002.Text = "label2";
            // 
            // VARL003
            // 
            this.VARL003.AutoSize = true;
            this.VARL003.Location = new Point(12, 106);
            this.VARL003.Name = "VARL003";
            this.VARL003.Size = new Size(46, 17);
            this.VARL003.TabIndex = 10;
            this.VARL003.Text = "label3";
            // 
            // VARL004
            // 
            this.VARL004.AutoSize = true;
            this.VARL004.Location = new Point(12, 132);
            this.VARL004.Name = "VARL004";
            this.VARL004.Size = new Size(46, 17);
            this.VARL004.TabIndex = 11;
            this.VARL004.Text = "label4";
            // 
            // VARL005
            // 
            this.VARL005.AutoSize = true;
            this.VARL005.Location = new Point(12, 158);
            this.VARL005.Name = "VARL005";
            this.VARL005.Size = new Size(46, 17);
            this.VARL005.TabIndex = 12;
            this.VARL005.Text = "label5";
            // 
            // VARL006
            // 
            this.VARL006.AutoSize = true;
            this.VARL006.Location = new Point(12, 184);
            this.VARL006.Name = "VARL006";
            this.VARL006.Size = new Size(46, 17);
            this.VARL006.TabIndex = 13;
            this.VARL006.Text = "label6";
            // 
            // VARL007
            // 
            this.VARL007.AutoSize = true;
            this.VARL007.Location = new Point(12, 210);
            this.VARL007.Name = "VARL007";
            this.VARL007.Size = new Size(46, 17);
            this.VARL007.TabIndex = 14;
            this.VARL007.Text = "label7";
            // 
            // VARL008
            // 
            this.VARL008.AutoSize = true;
            this.VARL008.Location = new Point(12, 237);
            this.VARL008.Name = "VARL008";
            this.VARL008.Size = new Size(46, 17);
            this.VARL008.TabIndex = 15;
            this.VARL008.Text = "label8";
            // 
            // VARL009
            // 
            this.VARL009.AutoSize = true;
            this.VARL009.Location = new Point(12, 261);
            this.VARL009.Name = "VARL009";
            this.VARL009.Size = new Size(46, 17);
            this.VARL009.TabIndex = 16;
            this.VARL009.Text = "label9";
            // 
            // VARL010
            // 
            this.VARL010.AutoSize = true;
            this.VARL010.Location = new Point(12, 289);
            this.VARL010.Name = "VARL010";
            this.VARL010.Size = new Size(54, 17);
            this.VARL010.TabIndex = 17;
            this.VARL010.Text = "label10";
            // 
            // VARL011
            // 
            this.VARL011.AutoSize = true;
            this.VARL011.Location = new Point(12, 317);
            this.VARL011.Name = "VARL011";
            this.VARL011.Size = new Size(54, 17);
            this.VARL011.TabIndex = 18;
            this.VARL011.Text = "label11";
            // 
            // VARL012
            // 
            this.VARL012.AutoSize = true;
            this.VARL012.Location = new Point(12, 344);
            this.VARL012.Name = "VARL012";
            this.VARL012.Size = new Size(54, 17);
            this.VARL012.TabIndex = 19;
            this.VARL012.Text = "label12";
            // 
            // VARL013
            // 
            this.VARL013.AutoSize = true;
            this.VARL013.Location = new Point(12, 371);
            this.VARL013.Name = "VARL013";
            this.VARL013.Size = new Size(54, 17);
            this.VARL013.TabIndex = 20;
            this.VARL013.Text = "label13";
            // 
            // VARL014
            // 
            this.VARL014.AutoSize = true;
            this.VARL014.Location = new Point(12, 400);
            this.VARL014.Name = "VARL014";
            this.VARL014.Size = new Size(54, 17);
            this.VARL014.TabIndex = 21;
            this.VARL014.Text = "label14";
            // 
            // VARL015
            // 
            this.VARL015.AutoSize = true;
            this.VARL015.Location = new Point(12, 417);
            this.VARL015.Name = "VARL015";
            this.VARL015.Size = new Size(54, 17);
            this.VARL015.TabIndex = 22;
            this.VARL015.Text = "label15";
            // 
            // VARL016
            // 
            this.VARL016.AutoSize = true;
            this.VARL016.Location = new Point(11, 398);
            this.VARL016.Name = "VARL016";
            this.VARL016.Size = new Size(54, 17);
            this.VARL016.TabIndex = 23;
            this.VARL016.Text = "label16";
            // 
            // VARH001
            // 
            this.AutoScaleDimensions = new SizeF(8F, 16F);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.ClientSize = new Size(380, 479);
            this.Controls.Add(this.VARL015);
            this.Controls.Add(this.VARL014);
            this.Controls.Add(this.VARL013);
            this.Controls.Add(this.VARL012);
            this.Controls.Add(this.VARL011);
            this.Controls.Add(this.VARL010);
            this.Controls.Add(this.VARL009);
            this.Controls.Add(this.VARL008);
            this.Controls.Add(this.VARL007);
            this.Controls.Add(this.VARL006);
            this.Controls.Add(this.VARL005);
            this.Controls.Add(this.VARL004);
            this.Controls.Add(this.VARL003);
            this.Controls.Add(this.VARL002);
            this.Controls.Add(this.VARL001);
            this.Controls.Add(this.button3);
            this.Controls.Add(this.button2);
            this.Controls.Add(this.btnNewTemplate);
            this.Controls.Add(this.SALBloadTemplate);
            this.Controls.Add(this.panel1);
            this.FormBorderStyle = FormBorderStyle.SizableToolWindow;
            this.Name = "VARH001";
            this.Text = "PST_056_Templates";
            this.FormClosing += new FormClosingEventHandler(this.VARH001_FormClosing);
            this.Shown += new EventHandler(this.VARH001_Shown);
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            this.contextMenuStrip1.ResumeLayout(false);
            this.contextMenuStrip2.ResumeLayout(false);
            this.contextMenuStrip3.ResumeLayout(false);
            this.contextMenuStrip4.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();
        }
    }
}

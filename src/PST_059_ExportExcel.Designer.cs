namespace ProSteelTools
{
    partial class PST_059_ExportExcel
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            EXEC001 = new System.Windows.Forms.ComboBox();
            EXEG001 = new System.Windows.Forms.GroupBox();
            EXEG002 = new System.Windows.Forms.GroupBox();
            EXER003 = new System.Windows.Forms.RadioButton();
            EXER002 = new System.Windows.Forms.RadioButton();
            EXER001 = new System.Windows.Forms.RadioButton();
            button2 = new System.Windows.Forms.Button();
            txbExportFilePath = new System.Windows.Forms.TextBox();
            EXEL002 = new System.Windows.Forms.Label();
            button1 = new System.Windows.Forms.Button();
            txbPathTemplateFileExcel = new System.Windows.Forms.TextBox();
            label1 = new System.Windows.Forms.Label();
            EXEG003 = new System.Windows.Forms.GroupBox();
            txbHeaderCustomer = new System.Windows.Forms.TextBox();
            EXEL007 = new System.Windows.Forms.Label();
            txbHeaderTimeNow = new System.Windows.Forms.TextBox();
            EXEL019 = new System.Windows.Forms.Label();
            txbHeaderDateToday = new System.Windows.Forms.TextBox();
            EXEL018 = new System.Windows.Forms.Label();
            txbHeaderOkOn = new System.Windows.Forms.TextBox();
            EXEL017 = new System.Windows.Forms.Label();
            txbHeaderOkAt = new System.Windows.Forms.TextBox();
            EXEL016 = new System.Windows.Forms.Label();
            txbHeaderCheckedOn = new System.Windows.Forms.TextBox();
            EXEL015 = new System.Windows.Forms.Label();
            txbHeaderCheckedAt = new System.Windows.Forms.TextBox();
            EXEL014 = new System.Windows.Forms.Label();
            txbHeaderMarkedOn = new System.Windows.Forms.TextBox();
            EXEL013 = new System.Windows.Forms.Label();
            txbHeaderMarkedBy = new System.Windows.Forms.TextBox();
            EXEL012 = new System.Windows.Forms.Label();
            txbHeaderSide = new System.Windows.Forms.TextBox();
            EXEL011 = new System.Windows.Forms.Label();
            txbHeaderRevision = new System.Windows.Forms.TextBox();
            EXEL010 = new System.Windows.Forms.Label();
            txbHeaderDrawingNumber = new System.Windows.Forms.TextBox();
            EXEL009 = new System.Windows.Forms.Label();
            txbHeaderDrawingName = new System.Windows.Forms.TextBox();
            EXEL008 = new System.Windows.Forms.Label();
            txbHeaderJobNumber = new System.Windows.Forms.TextBox();
            EXEL006 = new System.Windows.Forms.Label();
            txbHeaderOrderName = new System.Windows.Forms.TextBox();
            EXEL005 = new System.Windows.Forms.Label();
            txbHeaderProjectNumber = new System.Windows.Forms.TextBox();
            EXEL004 = new System.Windows.Forms.Label();
            txbHeaderProjectName = new System.Windows.Forms.TextBox();
            EXEL003 = new System.Windows.Forms.Label();
            EXEG004 = new System.Windows.Forms.GroupBox();
            txtFirstCellRow = new System.Windows.Forms.TextBox();
            EXEL021 = new System.Windows.Forms.Label();
            txtFirstCellColumn = new System.Windows.Forms.TextBox();
            EXEL020 = new System.Windows.Forms.Label();
            EXEO001 = new System.Windows.Forms.CheckBox();
            EXEB002 = new System.Windows.Forms.Button();
            EXEB001 = new System.Windows.Forms.Button();
            btnDataTakenToMain = new System.Windows.Forms.Button();
            btnDataMainToTaken = new System.Windows.Forms.Button();
            lsxTakenData = new System.Windows.Forms.ListBox();
            lsxMainData = new System.Windows.Forms.ListBox();
            EXEA001 = new System.Windows.Forms.ListBox();
            lsxSum = new System.Windows.Forms.ListBox();
            LAYBtemplates = new System.Windows.Forms.Button();
            LAYBmanual = new System.Windows.Forms.Button();
            LAYBcancel = new System.Windows.Forms.Button();
            LAYBok = new System.Windows.Forms.Button();
            LAYL007 = new System.Windows.Forms.Label();
            cbxFavourites = new System.Windows.Forms.ComboBox();
            EXEG001.SuspendLayout();
            EXEG002.SuspendLayout();
            EXEG003.SuspendLayout();
            EXEG004.SuspendLayout();
            SuspendLayout();
            // 
            // EXEC001
            // 
            EXEC001.FormattingEnabled = true;
            EXEC001.Location = new System.Drawing.Point(20, 31);
            EXEC001.Name = "EXEC001";
            EXEC001.Size = new System.Drawing.Size(162, 24);
            EXEC001.TabIndex = 0;
            // 
            // EXEG001
            // 
            EXEG001.Controls.Add(EXEC001);
            EXEG001.Location = new System.Drawing.Point(17, 10);
            EXEG001.Name = "EXEG001";
            EXEG001.Size = new System.Drawing.Size(841, 83);
            EXEG001.TabIndex = 1;
            EXEG001.TabStop = false;
            EXEG001.Text = "Options";
            // 
            // EXEG002
            // 
            EXEG002.Controls.Add(EXER003);
            EXEG002.Controls.Add(EXER002);
            EXEG002.Controls.Add(EXER001);
            EXEG002.Controls.Add(button2);
            EXEG002.Controls.Add(txbExportFilePath);
            EXEG002.Controls.Add(EXEL002);
            EXEG002.Controls.Add(button1);
            EXEG002.Controls.Add(txbPathTemplateFileExcel);
            EXEG002.Controls.Add(label1);
            EXEG002.Location = new System.Drawing.Point(17, 99);
            EXEG002.Name = "EXEG002";
            EXEG002.Size = new System.Drawing.Size(841, 150);
            EXEG002.TabIndex = 2;
            EXEG002.TabStop = false;
            EXEG002.Text = "Paths";
            // 
            // EXER003
            // 
            EXER003.AutoSize = true;
            EXER003.Location = new System.Drawing.Point(357, 84);
            EXER003.Name = "EXER003";
            EXER003.Size = new System.Drawing.Size(97, 21);
            EXER003.TabIndex = 8;
            EXER003.TabStop = true;
            EXER003.Text = "Other path";
            EXER003.UseVisualStyleBackColor = true;
            // 
            // EXER002
            // 
            EXER002.AutoSize = true;
            EXER002.Location = new System.Drawing.Point(252, 84);
            EXER002.Name = "EXER002";
            EXER002.Size = new System.Drawing.Size(99, 21);
            EXER002.TabIndex = 7;
            EXER002.TabStop = true;
            EXER002.Text = "Model path";
            EXER002.UseVisualStyleBackColor = true;
            // 
            // EXER001
            // 
            EXER001.AutoSize = true;
            EXER001.Location = new System.Drawing.Point(142, 84);
            EXER001.Name = "EXER001";
            EXER001.Size = new System.Drawing.Size(104, 21);
            EXER001.TabIndex = 6;
            EXER001.TabStop = true;
            EXER001.Text = "Partlist path";
            EXER001.UseVisualStyleBackColor = true;
            // 
            // button2
            // 
            button2.Location = new System.Drawing.Point(768, 111);
            button2.Name = "button2";
            button2.Size = new System.Drawing.Size(36, 23);
            button2.TabIndex = 5;
            button2.Text = "...";
            button2.UseVisualStyleBackColor = true;
            // 
            // txbExportFilePath
            // 
            txbExportFilePath.Location = new System.Drawing.Point(142, 111);
            txbExportFilePath.Name = "txbExportFilePath";
            txbExportFilePath.Size = new System.Drawing.Size(590, 22);
            txbExportFilePath.TabIndex = 4;
            // 
            // EXEL002
            // 
            EXEL002.AutoSize = true;
            EXEL002.Location = new System.Drawing.Point(24, 113);
            EXEL002.Name = "EXEL002";
            EXEL002.Size = new System.Drawing.Size(102, 17);
            EXEL002.TabIndex = 3;
            EXEL002.Text = "Export file path";
            // 
            // button1
            // 
            button1.Location = new System.Drawing.Point(768, 28);
            button1.Name = "button1";
            button1.Size = new System.Drawing.Size(36, 23);
            button1.TabIndex = 2;
            button1.Text = "...";
            button1.UseVisualStyleBackColor = true;
            // 
            // txbPathTemplateFileExcel
            // 
            txbPathTemplateFileExcel.Location = new System.Drawing.Point(187, 28);
            txbPathTemplateFileExcel.Name = "txbPathTemplateFileExcel";
            txbPathTemplateFileExcel.Size = new System.Drawing.Size(545, 22);
            txbPathTemplateFileExcel.TabIndex = 1;
            // 
            // label1
            // 
            label1.AutoSize = true;
            label1.Location = new System.Drawing.Point(24, 30);
            label1.Name = "label1";
            label1.Size = new System.Drawing.Size(157, 17);
            label1.TabIndex = 0;
            label1.Text = "Template path excel file";
            // 
            // EXEG003
            // 
            EXEG003.Controls.Add(txbHeaderCustomer);
            EXEG003.Controls.Add(EXEL007);
            EXEG003.Controls.Add(txbHeaderTimeNow);
            EXEG003.Controls.Add(EXEL019);
            EXEG003.Controls.Add(txbHeaderDateToday);
            EXEG003.Controls.Add(EXEL018);
            EXEG003.Controls.Add(txbHeaderOkOn);
            EXEG003.Controls.Add(EXEL017);
            EXEG003.Controls.Add(txbHeaderOkAt);
            EXEG003.Controls.Add(EXEL016);
            EXEG003.Controls.Add(txbHeaderCheckedOn);
            EXEG003.Controls.Add(EXEL015);
            EXEG003.Controls.Add(txbHeaderCheckedAt);
            EXEG003.Controls.Add(EXEL014);
            EXEG003.Controls.Add(txbHeaderMarkedOn);
            EXEG003.Controls.Add(EXEL013);
            EXEG003.Controls.Add(txbHeaderMarkedBy);
            EXEG003.Controls.Add(EXEL012);
            EXEG003.Controls.Add(txbHeaderSide);
            EXEG003.Controls.Add(EXEL011);
            EXEG003.Controls.Add(txbHeaderRevision);
            EXEG003.Controls.Add(EXEL010);
            EXEG003.Controls.Add(txbHeaderDrawingNumber);
            EXEG003.Controls.Add(EXEL009);
            EXEG003.Controls.Add(txbHeaderDrawingName);
            EXEG003.Controls.Add(EXEL008);
            EXEG003.Controls.Add(txbHeaderJobNumber);
            EXEG003.Controls.Add(EXEL006);
            EXEG003.Controls.Add(txbHeaderOrderName);
            EXEG003.Controls.Add(EXEL005);
            EXEG003.Controls.Add(txbHeaderProjectNumber);
            EXEG003.Controls.Add(EXEL004);
            EXEG003.Controls.Add(txbHeaderProjectName);
            EXEG003.Controls.Add(EXEL003);
            EXEG003.Location = new System.Drawing.Point(17, 255);
            EXEG003.Name = "EXEG003";
            EXEG003.Size = new System.Drawing.Size(351, 310);
            EXEG003.TabIndex = 3;
            EXEG003.TabStop = false;
            EXEG003.Text = "Header";
            // 
            // txbHeaderCustomer
            // 
            txbHeaderCustomer.Location = new System.Drawing.Point(136, 144);
            txbHeaderCustomer.Name = "txbHeaderCustomer";
            txbHeaderCustomer.Size = new System.Drawing.Size(40, 22);
            txbHeaderCustomer.TabIndex = 35;
            // 
            // EXEL007
            // 
            EXEL007.AutoSize = true;
            EXEL007.Location = new System.Drawing.Point(17, 147);
            EXEL007.Name = "EXEL007";
            EXEL007.Size = new System.Drawing.Size(61, 17);
            EXEL007.TabIndex = 34;
            EXEL007.Text = "Cutomer";
            // 
            // txbHeaderTimeNow
            // 
            txbHeaderTimeNow.Location = new System.Drawing.Point(287, 237);
            txbHeaderTimeNow.Name = "txbHeaderTimeNow";
            txbHeaderTimeNow.Size = new System.Drawing.Size(40, 22);
            txbHeaderTimeNow.TabIndex = 33;
            // 
            // EXEL019
            // 
            EXEL019.AutoSize = true;
            EXEL019.Location = new System.Drawing.Point(196, 239);
            EXEL019.Name = "EXEL019";
            EXEL019.Size = new System.Drawing.Size(68, 17);
            EXEL019.TabIndex = 32;
            EXEL019.Text = "Time now";
            // 
            // txbHeaderDateToday
            // 
            txbHeaderDateToday.Location = new System.Drawing.Point(287, 206);
            txbHeaderDateToday.Name = "txbHeaderDateToday";
            txbHeaderDateToday.Size = new System.Drawing.Size(40, 22);
            txbHeaderDateToday.TabIndex = 31;
            // 
            // EXEL018
            // 
            EXEL018.AutoSize = true;
            EXEL018.Location = new System.Drawing.Point(196, 208);
            EXEL018.Name = "EXEL018";
            EXEL018.Size = new System.Drawing.Size(77, 17);
            EXEL018.TabIndex = 30;
            EXEL018.Text = "Date today";
            // 
            // txbHeaderOkOn
            // 
            txbHeaderOkOn.Location = new System.Drawing.Point(287, 174);
            txbHeaderOkOn.Name = "txbHeaderOkOn";
            txbHeaderOkOn.Size = new System.Drawing.Size(40, 22);
            txbHeaderOkOn.TabIndex = 29;
            // 
            // EXEL017
            // 
            EXEL017.AutoSize = true;
            EXEL017.Location = new System.Drawing.Point(196, 176);
            EXEL017.Name = "EXEL017";
            EXEL017.Size = new System.Drawing.Size(61, 17);
            EXEL017.TabIndex = 28;
            EXEL017.Text = "Okay on";
            // 
            // txbHeaderOkAt
            // 
            txbHeaderOkAt.Location = new System.Drawing.Point(287, 142);
            txbHeaderOkAt.Name = "txbHeaderOkAt";
            txbHeaderOkAt.Size = new System.Drawing.Size(40, 22);
            txbHeaderOkAt.TabIndex = 27;
            // 
            // EXEL016
            // 
            EXEL016.AutoSize = true;
            EXEL016.Location = new System.Drawing.Point(196, 144);
            EXEL016.Name = "EXEL016";
            EXEL016.Size = new System.Drawing.Size(57, 17);
            EXEL016.TabIndex = 26;
            EXEL016.Text = "Okay at";
            // 
            // txbHeaderCheckedOn
            // 
            txbHeaderCheckedOn.Location = new System.Drawing.Point(287, 114);
            txbHeaderCheckedOn.Name = "txbHeaderCheckedOn";
            txbHeaderCheckedOn.Size = new System.Drawing.Size(40, 22);
            txbHeaderCheckedOn.TabIndex = 25;
            // 
            // EXEL015
            // 
            EXEL015.AutoSize = true;
            EXEL015.Location = new System.Drawing.Point(196, 116);
            EXEL015.Name = "EXEL015";
            EXEL015.Size = new System.Drawing.Size(83, 17);
            EXEL015.TabIndex = 24;
            EXEL015.Text = "Checked on";
            // 
            // txbHeaderCheckedAt
            // 
            txbHeaderCheckedAt.Location = new System.Drawing.Point(287, 83);
            txbHeaderCheckedAt.Name = "txbHeaderCheckedAt";
            txbHeaderCheckedAt.Size = new System.Drawing.Size(40, 22);
            txbHeaderCheckedAt.TabIndex = 23;
            // 
            // EXEL014
            // 
            EXEL014.AutoSize = true;
            EXEL014.Location = new System.Drawing.Point(196, 85);
            EXEL014.Name = "EXEL014";
            EXEL014.Size = new System.Drawing.Size(79, 17);
            EXEL014.TabIndex = 22;
            EXEL014.Text = "Checked at";
            // 
            // txbHeaderMarkedOn
            // 
            txbHeaderMarkedOn.Location = new System.Drawing.Point(287, 55);
            txbHeaderMarkedOn.Name = "txbHeaderMarkedOn";
            txbHeaderMarkedOn.Size = new System.Drawing.Size(40, 22);
            txbHeaderMarkedOn.TabIndex = 21;
            // 
            // EXEL013
            // 
            EXEL013.AutoSize = true;
            EXEL013.Location = new System.Drawing.Point(196, 57);
            EXEL013.Name = "EXEL013";
            EXEL013.Size = new System.Drawing.Size(75, 17);
            EXEL013.TabIndex = 20;
            EXEL013.Text = "Marked on";
            // 
            // txbHeaderMarkedBy
            // 
            txbHeaderMarkedBy.Location = new System.Drawing.Point(287, 27);
            txbHeaderMarkedBy.Name = "txbHeaderMarkedBy";
            txbHeaderMarkedBy.Size = new System.Drawing.Size(40, 22);
            txbHeaderMarkedBy.TabIndex = 19;
            // 
            // EXEL012
            // 
            EXEL012.AutoSize = true;
            EXEL012.Location = new System.Drawing.Point(196, 29);
            EXEL012.Name = "EXEL012";
            EXEL012.Size = new System.Drawing.Size(74, 17);
            EXEL012.TabIndex = 18;
            EXEL012.Text = "Marked by";
            // 
            // txbHeaderSide
            // 
            txbHeaderSide.Location = new System.Drawing.Point(136, 269);
            txbHeaderSide.Name = "txbHeaderSide";
            txbHeaderSide.Size = new System.Drawing.Size(40, 22);
            txbHeaderSide.TabIndex = 15;
            // 
            // EXEL011
            // 
            EXEL011.AutoSize = true;
            EXEL011.Location = new System.Drawing.Point(17, 272);
            EXEL011.Name = "EXEL011";
            EXEL011.Size = new System.Drawing.Size(36, 17);
            EXEL011.TabIndex = 14;
            EXEL011.Text = "Side";
            // 
            // txbHeaderRevision
            // 
            txbHeaderRevision.Location = new System.Drawing.Point(136, 240);
            txbHeaderRevision.Name = "txbHeaderRevision";
            txbHeaderRevision.Size = new System.Drawing.Size(40, 22);
            txbHeaderRevision.TabIndex = 13;
            // 
            // EXEL010
            // 
            EXEL010.AutoSize = true;
            EXEL010.Location = new System.Drawing.Point(17, 243);
            EXEL010.Name = "EXEL010";
            EXEL010.Size = new System.Drawing.Size(62, 17);
            EXEL010.TabIndex = 12;
            EXEL010.Text = "Revision";
            // 
            // txbHeaderDrawingNumber
            // 
            txbHeaderDrawingNumber.Location = new System.Drawing.Point(136, 208);
            txbHeaderDrawingNumber.Name = "txbHeaderDrawingNumber";
            txbHeaderDrawingNumber.Size = new System.Drawing.Size(40, 22);
            txbHeaderDrawingNumber.TabIndex = 11;
            // 
            // EXEL009
            // 
            EXEL009.AutoSize = true;
            EXEL009.Location = new System.Drawing.Point(17, 211);
            EXEL009.Name = "EXEL009";
            EXEL009.Size = new System.Drawing.Size(111, 17);
            EXEL009.TabIndex = 10;
            EXEL009.Text = "Drawing number";
            // 
            // txbHeaderDrawingName
            // 
            txbHeaderDrawingName.Location = new System.Drawing.Point(136, 176);
            txbHeaderDrawingName.Name = "txbHeaderDrawingName";
            txbHeaderDrawingName.Size = new System.Drawing.Size(40, 22);
            txbHeaderDrawingName.TabIndex = 9;
            // 
            // EXEL008
            // 
            EXEL008.AutoSize = true;
            EXEL008.Location = new System.Drawing.Point(17, 179);
            EXEL008.Name = "EXEL008";
            EXEL008.Size = new System.Drawing.Size(98, 17);
            EXEL008.TabIndex = 8;
            EXEL008.Text = "Drawing name";
            // 
            // txbHeaderJobNumber
            // 
            txbHeaderJobNumber.Location = new System.Drawing.Point(136, 113);
            txbHeaderJobNumber.Name = "txbHeaderJobNumber";
            txbHeaderJobNumber.Size = new System.Drawing.Size(40, 22);
            txbHeaderJobNumber.TabIndex = 7;
            // 
            // EXEL006
            // 
            EXEL006.AutoSize = true;
            EXEL006.Location = new System.Drawing.Point(17, 116);
            EXEL006.Name = "EXEL006";
            EXEL006.Size = new System.Drawing.Size(83, 17);
            EXEL006.TabIndex = 6;
            EXEL006.Text = "Job number";
            // 
            // txbHeaderOrderName
            // 
            txbHeaderOrderName.Location = new System.Drawing.Point(136, 82);
            txbHeaderOrderName.Name = "txbHeaderOrderName";
            txbHeaderOrderName.Size = new System.Drawing.Size(40, 22);
            txbHeaderOrderName.TabIndex = 5;
            // 
            // EXEL005
            // 
            EXEL005.AutoSize = true;
            EXEL005.Location = new System.Drawing.Point(17, 85);
            EXEL005.Name = "EXEL005";
            EXEL005.Size = new System.Drawing.Size(84, 17);
            EXEL005.TabIndex = 4;
            EXEL005.Text = "Order name";
            // 
            // txbHeaderProjectNumber
            // 
            txbHeaderProjectNumber.Location = new System.Drawing.Point(136, 54);
            txbHeaderProjectNumber.Name = "txbHeaderProjectNumber";
            txbHeaderProjectNumber.Size = new System.Drawing.Size(40, 22);
            txbHeaderProjectNumber.TabIndex = 3;
            // 
            // EXEL004
            // 
            EXEL004.AutoSize = true;
            EXEL004.Location = new System.Drawing.Point(17, 57);
            EXEL004.Name = "EXEL004";
            EXEL004.Size = new System.Drawing.Size(104, 17);
            EXEL004.TabIndex = 2;
            EXEL004.Text = "Project number";
            // 
            // txbHeaderProjectName
            // 
            txbHeaderProjectName.Location = new System.Drawing.Point(136, 26);
            txbHeaderProjectName.Name = "txbHeaderProjectName";
            txbHeaderProjectName.Size = new System.Drawing.Size(40, 22);
            txbHeaderProjectName.TabIndex = 1;
            // 
            // EXEL003
            // 
            EXEL003.AutoSize = true;
            EXEL003.Location = new System.Drawing.Point(17, 29);
            EXEL003.Name = "EXEL003";
            EXEL003.Size = new System.Drawing.Size(91, 17);
            EXEL003.TabIndex = 0;
            EXEL003.Text = "Project name";
            // 
            // EXEG004
            // 
            EXEG004.Controls.Add(txtFirstCellRow);
            EXEG004.Controls.Add(EXEL021);
            EXEG004.Controls.Add(txtFirstCellColumn);
            EXEG004.Controls.Add(EXEL020);
            EXEG004.Controls.Add(EXEO001);
            EXEG004.Controls.Add(EXEB002);
            EXEG004.Controls.Add(EXEB001);
            EXEG004.Controls.Add(btnDataTakenToMain);
            EXEG004.Controls.Add(btnDataMainToTaken);
            EXEG004.Controls.Add(lsxTakenData);
            EXEG004.Controls.Add(lsxMainData);
            EXEG004.Location = new System.Drawing.Point(391, 255);
            EXEG004.Name = "EXEG004";
            EXEG004.Size = new System.Drawing.Size(467, 309);
            EXEG004.TabIndex = 4;
            EXEG004.TabStop = false;
            EXEG004.Text = "Data";
            // 
            // txtFirstCellRow
            // 
            txtFirstCellRow.Location = new System.Drawing.Point(217, 23);
            txtFirstCellRow.Name = "txtFirstCellRow";
            txtFirstCellRow.Size = new System.Drawing.Size(40, 22);
            txtFirstCellRow.TabIndex = 22;
            // 
            // EXEL021
            // 
            EXEL021.AutoSize = true;
            EXEL021.Location = new System.Drawing.Point(176, 27);
            EXEL021.Name = "EXEL021";
            EXEL021.Size = new System.Drawing.Size(35, 17);
            EXEL021.TabIndex = 21;
            EXEL021.Text = "Row";
            // 
            // txtFirstCellColumn
            // 
            txtFirstCellColumn.Location = new System.Drawing.Point(128, 23);
            txtFirstCellColumn.Name = "txtFirstCellColumn";
            txtFirstCellColumn.Size = new System.Drawing.Size(40, 22);
            txtFirstCellColumn.TabIndex = 20;
            // 
            // EXEL020
            // 
            EXEL020.AutoSize = true;
            EXEL020.Location = new System.Drawing.Point(16, 26);
            EXEL020.Name = "EXEL020";
            EXEL020.Size = new System.Drawing.Size(115, 17);
            EXEL020.TabIndex = 7;
            EXEL020.Text = "First cell  Column";
            // 
            // EXEO001
            // 
            EXEO001.AutoSize = true;
            EXEO001.Location = new System.Drawing.Point(381, 160);
            EXEO001.Name = "EXEO001";
            EXEO001.Size = new System.Drawing.Size(58, 21);
            EXEO001.TabIndex = 6;
            EXEO001.Text = "Sum";
            EXEO001.UseVisualStyleBackColor = true;
            // 
            // EXEB002
            // 
            EXEB002.Location = new System.Drawing.Point(381, 111);
            EXEB002.Name = "EXEB002";
            EXEB002.Size = new System.Drawing.Size(73, 28);
            EXEB002.TabIndex = 5;
            EXEB002.Text = "down";
            EXEB002.UseVisualStyleBackColor = true;
            // 
            // EXEB001
            // 
            EXEB001.Location = new System.Drawing.Point(381, 68);
            EXEB001.Name = "EXEB001";
            EXEB001.Size = new System.Drawing.Size(73, 28);
            EXEB001.TabIndex = 4;
            EXEB001.Text = "up";
            EXEB001.UseVisualStyleBackColor = true;
            // 
            // btnDataTakenToMain
            // 
            btnDataTakenToMain.Location = new System.Drawing.Point(178, 129);
            btnDataTakenToMain.Name = "btnDataTakenToMain";
            btnDataTakenToMain.Size = new System.Drawing.Size(41, 24);
            btnDataTakenToMain.TabIndex = 3;
            btnDataTakenToMain.Text = "<-";
            btnDataTakenToMain.UseVisualStyleBackColor = true;
            // 
            // btnDataMainToTaken
            // 
            btnDataMainToTaken.Location = new System.Drawing.Point(178, 98);
            btnDataMainToTaken.Name = "btnDataMainToTaken";
            btnDataMainToTaken.Size = new System.Drawing.Size(41, 24);
            btnDataMainToTaken.TabIndex = 2;
            btnDataMainToTaken.Text = "->";
            btnDataMainToTaken.UseVisualStyleBackColor = true;
            // 
            // lsxTakenData
            // 
            lsxTakenData.FormattingEnabled = true;
            lsxTakenData.ItemHeight = 16;
            lsxTakenData.Location = new System.Drawing.Point(226, 67);
            lsxTakenData.Name = "lsxTakenData";
            lsxTakenData.Size = new System.Drawing.Size(149, 228);
            lsxTakenData.TabIndex = 1;
            // 
            // lsxMainData
            // 
            lsxMainData.FormattingEnabled = true;
            lsxMainData.ItemHeight = 16;
            lsxMainData.Location = new System.Drawing.Point(19, 67);
            lsxMainData.Name = "lsxMainData";
            lsxMainData.Size = new System.Drawing.Size(149, 228);
            lsxMainData.TabIndex = 0;
            // 
            // EXEA001
            // 
            EXEA001.FormattingEnabled = true;
            EXEA001.ItemHeight = 16;
            EXEA001.Location = new System.Drawing.Point(886, 12);
            EXEA001.Name = "EXEA001";
            EXEA001.Size = new System.Drawing.Size(120, 228);
            EXEA001.TabIndex = 5;
            // 
            // lsxSum
            // 
            lsxSum.FormattingEnabled = true;
            lsxSum.ItemHeight = 16;
            lsxSum.Location = new System.Drawing.Point(886, 266);
            lsxSum.Name = "lsxSum";
            lsxSum.Size = new System.Drawing.Size(120, 228);
            lsxSum.TabIndex = 6;
            // 
            // LAYBtemplates
            // 
            LAYBtemplates.BackgroundImage = Properties.Resources.btn_templates;
            LAYBtemplates.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            LAYBtemplates.Location = new System.Drawing.Point(196, 584);
            LAYBtemplates.Margin = new System.Windows.Forms.Padding(4);
            LAYBtemplates.Name = "LAYBtemplates";
            LAYBtemplates.Size = new System.Drawing.Size(44, 44);
            LAYBtemplates.TabIndex = 32;
            LAYBtemplates.UseVisualStyleBackColor = true;
            // 
            // LAYBmanual
            // 
            LAYBmanual.BackgroundImage = Properties.Resources.btn_manual;
            LAYBmanual.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            LAYBmanual.Location = new System.Drawing.Point(141, 584);
            LAYBmanual.Margin = new System.Windows.Forms.Padding(4);
            LAYBmanual.Name = "LAYBmanual";
            LAYBmanual.Size = new System.Drawing.Size(44, 44);
            LAYBmanual.TabIndex = 29;
            LAYBmanual.UseVisualStyleBackColor = true;
            // 
            // LAYBcancel
            // 
            LAYBcancel.BackgroundImage = Properties.Resources.btn_escape;
            LAYBcancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            LAYBcancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            LAYBcancel.Location = new System.Drawing.Point(89, 584);
            LAYBcancel.Margin = new System.Windows.Forms.Padding(4);
            LAYBcancel.Name = "LAYBcancel";
            LAYBcancel.Size = new System.Drawing.Size(44, 44);
            LAYBcancel.TabIndex = 30;
            LAYBcancel.UseVisualStyleBackColor = true;
            // 
            // LAYBok
            // 
            LAYBok.BackgroundImage = Properties.Resources.btn_ok;
            LAYBok.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            LAYBok.Location = new System.Drawing.Point(37, 584);
            LAYBok.Margin = new System.Windows.Forms.Padding(4);
            LAYBok.Name = "LAYBok";
            LAYBok.Size = new System.Drawing.Size(44, 44);
            LAYBok.TabIndex = 31;
            LAYBok.UseVisualStyleBackColor = true;
            // 
            // LAYL007
            // 
            LAYL007.AutoSize = true;
            LAYL007.Location = new System.Drawing.Point(294, 594);
            LAYL007.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            LAYL007.Name = "LAYL007";
            LAYL007.Size = new System.Drawing.Size(74, 17);
            LAYL007.TabIndex = 34;
            LAYL007.Text = "Favourites";
            // 
            // cbxFavourites
            // 
            cbxFavourites.FormattingEnabled = true;
            cbxFavourites.Location = new System.Drawing.Point(391, 591);
            cbxFavourites.Name = "cbxFavourites";
            cbxFavourites.Size = new System.Drawing.Size(467, 24);
            cbxFavourites.TabIndex = 33;
            // 
            // PST_059_ExportExcel
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            ClientSize = new System.Drawing.Size(1033, 644);
            Controls.Add(LAYL007);
            Controls.Add(cbxFavourites);
            Controls.Add(LAYBtemplates);
            Controls.Add(LAYBmanual);
            Controls.Add(LAYBcancel);
            Controls.Add(LAYBok);
            Controls.Add(lsxSum);
            Controls.Add(EXEA001);
            Controls.Add(EXEG004);
            Controls.Add(EXEG003);
            Controls.Add(EXEG002);
            Controls.Add(EXEG001);
            Name = "PST_059_ExportExcel";
            Text = "PST_059_ExportExcel";
            EXEG001.ResumeLayout(false);
            EXEG002.ResumeLayout(false);
            EXEG002.PerformLayout();
            EXEG003.ResumeLayout(false);
            EXEG003.PerformLayout();
            EXEG004.ResumeLayout(false);
            EXEG004.PerformLayout();
            ResumeLayout(false);
            PerformLayout();
        }

        #endregion

        private System.Windows.Forms.ComboBox EXEC001;
        private System.Windows.Forms.GroupBox EXEG001;
        private System.Windows.Forms.GroupBox EXEG002;
        private System.Windows.Forms.RadioButton EXER003;
        private System.Windows.Forms.RadioButton EXER002;
        private System.Windows.Forms.RadioButton EXER001;
        private System.Windows.Forms.Button button2;
        private System.Windows.Forms.TextBox txbExportFilePath;
        private System.Windows.Forms.Label EXEL002;
        private System.Windows.Forms.Button button1;
        private System.Windows.Forms.TextBox txbPathTemplateFileExcel;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.GroupBox EXEG003;
        private System.Windows.Forms.TextBox txbHeaderCustomer;
        private System.Windows.Forms.Label EXEL007;
        private System.Windows.Forms.TextBox txbHeaderTimeNow;
        private System.Windows.Forms.Label EXEL019;
        private System.Windows.Forms.TextBox txbHeaderDateToday;
        private System.Windows.Forms.Label EXEL018;
        private System.Windows.Forms.TextBox txbHeaderOkOn;
        private System.Windows.Forms.Label EXEL017;
        private System.Windows.Forms.TextBox txbHeaderOkAt;
        private System.Windows.Forms.Label EXEL016;
        private System.Windows.Forms.TextBox txbHeaderCheckedOn;
        private System.Windows.Forms.Label EXEL015;
        private System.Windows.Forms.TextBox txbHeaderCheckedAt;
        private System.Windows.Forms.Label EXEL014;
        private System.Windows.Forms.TextBox txbHeaderMarkedOn;
        private System.Windows.Forms.Label EXEL013;
        private System.Windows.Forms.TextBox txbHeaderMarkedBy;
        private System.Windows.Forms.Label EXEL012;
        private System.Windows.Forms.TextBox txbHeaderSide;
        private System.Windows.Forms.Label EXEL011;
        private System.Windows.Forms.TextBox txbHeaderRevision;
        private System.Windows.Forms.Label EXEL010;
        private System.Windows.Forms.TextBox txbHeaderDrawingNumber;
        private System.Windows.Forms.Label EXEL009;
        private System.Windows.Forms.TextBox txbHeaderDrawingName;
        private System.Windows.Forms.Label EXEL008;
        private System.Windows.Forms.TextBox txbHeaderJobNumber;
        private System.Windows.Forms.Label EXEL006;
        private System.Windows.Forms.TextBox txbHeaderOrderName;
        private System.Windows.Forms.Label EXEL005;
        private System.Windows.Forms.TextBox txbHeaderProjectNumber;
        private System.Windows.Forms.Label EXEL004;
        private System.Windows.Forms.TextBox txbHeaderProjectName;
        private System.Windows.Forms.Label EXEL003;
        private System.Windows.Forms.GroupBox EXEG004;
        private System.Windows.Forms.TextBox txtFirstCellRow;
        private System.Windows.Forms.Label EXEL021;
        private System.Windows.Forms.TextBox txtFirstCellColumn;
        private System.Windows.Forms.Label EXEL020;
        private System.Windows.Forms.CheckBox EXEO001;
        private System.Windows.Forms.Button EXEB002;
        private System.Windows.Forms.Button EXEB001;
        private System.Windows.Forms.Button btnDataTakenToMain;
        private System.Windows.Forms.Button btnDataMainToTaken;
        private System.Windows.Forms.ListBox lsxTakenData;
        private System.Windows.Forms.ListBox lsxMainData;
        private System.Windows.Forms.ListBox EXEA001;
        private System.Windows.Forms.ListBox lsxSum;
        private System.Windows.Forms.Button LAYBtemplates;
        private System.Windows.Forms.Button LAYBmanual;
        private System.Windows.Forms.Button LAYBcancel;
        private System.Windows.Forms.Button LAYBok;
        internal System.Windows.Forms.Label LAYL007;
        private System.Windows.Forms.ComboBox cbxFavourites;
    }
}

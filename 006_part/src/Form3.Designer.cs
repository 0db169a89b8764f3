using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Text;
using System.Windows.Forms;


namespace ＮＳＦ曲番変更とプレイ時間設定
{
	[global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
	public class ＮＳＦ曲番変更とプレイ時間設定 : System.Windows.Forms.Form
	{

		#region "Windows フォーム デザイナで生成されたコード "

		public ＮＳＦ曲番変更とプレイ時間設定() : base()
		{
			Load += 曲順変更設定_Load;
			tst_sw = 1;
			InitializeComponent();
		}
		//フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
			[System.Diagnostics.DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			try
			{
                if (disposing && components != null)
                {
                    components.Dispose();
                }
			}
			finally
			{
				base.Dispose(disposing);
			}
		}

		//Windows フォーム デザイナで必要です。
        private System.ComponentModel.IContainer components;
        //メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
		//Windows フォーム デザイナを使用して変更できます。  
		//コード エディタは使用しないでください。
		[System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ＮＳＦ曲番変更とプレイ時間設定));
            this.ListView1 = new System.Windows.Forms.ListView();
            this.ColumnHeader1 = new System.Windows.Forms.ColumnHeader();
            this.ColumnHeader2 = new System.Windows.Forms.ColumnHeader();
            this.ColumnHeader3 = new System.Windows.Forms.ColumnHeader();
            this.ContextMenuStrip1 = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.行追加ToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.行削除ToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.Label1 = new System.Windows.Forms.Label();
            this.Label2 = new System.Windows.Forms.Label();
            this.出力NSFファイル名作成ボタン = new System.Windows.Forms.Button();
            this.総曲数表示 = new System.Windows.Forms.Label();
            this.Label4 = new System.Windows.Forms.Label();
            this.GroupBox1 = new System.Windows.Forms.GroupBox();
            this.設定位置ボタン４ = new System.Windows.Forms.RadioButton();
            this.設定位置ボタン３ = new System.Windows.Forms.RadioButton();
            this.設定位置ボタン２ = new System.Windows.Forms.RadioButton();
            this.設定位置ボタン１ = new System.Windows.Forms.RadioButton();
            this.Label3 = new System.Windows.Forms.Label();
            this.Label5 = new System.Windows.Forms.Label();
            this.Label6 = new System.Windows.Forms.Label();
            this.Label7 = new System.Windows.Forms.Label();
            this.Label8 = new System.Windows.Forms.Label();
            this.Label9 = new System.Windows.Forms.Label();
            this.Label10 = new System.Windows.Forms.Label();
            this.Label11 = new System.Windows.Forms.Label();
            this.曲名表示入力 = new System.Windows.Forms.TextBox();
            this.コピーライト表示入力 = new System.Windows.Forms.TextBox();
            this.Label12 = new System.Windows.Forms.Label();
            this.Label13 = new System.Windows.Forms.Label();
            this.Label14 = new System.Windows.Forms.Label();
            this.一括設定ボタン = new System.Windows.Forms.Button();
            this.アーティスト表示入力 = new System.Windows.Forms.TextBox();
            this.曲番リスト情報取得ボタン = new System.Windows.Forms.Button();
            this.連続プレイモードチェック = new System.Windows.Forms.CheckBox();
            this.label111 = new System.Windows.Forms.Label();
            this.Timer2 = new System.Windows.Forms.Timer(this.components);
            this.クリアボタン = new System.Windows.Forms.Button();
            this.デフォルト時間入力 = new System.Windows.Forms.TextBox();
            this.入力NSFファイル名 = new System.Windows.Forms.TextBox();
            this.曲順設定入力 = new System.Windows.Forms.TextBox();
            this.出力NSFファイル名 = new System.Windows.Forms.TextBox();
            this.ContextMenuStrip1.SuspendLayout();
            this.GroupBox1.SuspendLayout();
            this.SuspendLayout();
            // 
            // ListView1
            // 
            this.ListView1.AllowColumnReorder = true;
            this.ListView1.AllowDrop = true;
            this.ListView1.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
            this.ListView1.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.ColumnHeader1,
            this.ColumnHeader2,
            this.ColumnHeader3});
            this.ListView1.ContextMenuStrip = this.ContextMenuStrip1;
            this.ListView1.FullRowSelect = true;
            this.ListView1.GridLines = true;
            this.ListView1.Location = new System.Drawing.Point(10, 390);
            this.ListView1.Name = "ListView1";
            this.ListView1.Size = new System.Drawing.Size(189, 256);
            this.ListView1.TabIndex = 0;
            this.ListView1.UseCompatibleStateImageBehavior = false;
            this.ListView1.View = System.Windows.Forms.View.Details;
            // 
            // ColumnHeader1
            // 
            this.ColumnHeader1.Text = "新曲番";
            this.ColumnHeader1.Width = 50;
            // 
            // ColumnHeader2
            // 
            this.ColumnHeader2.Text = "元曲番";
            this.ColumnHeader2.Width = 50;
            // 
            // ColumnHeader3
            // 
            this.ColumnHeader3.Text = "プレイ(分:秒）";
            this.ColumnHeader3.Width = 80;
            // 
            // ContextMenuStrip1
            // 
            this.ContextMenuStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.行追加ToolStripMenuItem,
            this.行削除ToolStripMenuItem});
            this.ContextMenuStrip1.Name = "ContextMenuStrip1";
            this.ContextMenuStrip1.Size = new System.Drawing.Size(111, 48);
            // 
            // 行追加ToolStripMenuItem
            // 
            this.行追加ToolStripMenuItem.Name = "行追加ToolStripMenuItem";
            this.行追加ToolStripMenuItem.Size = new System.Drawing.Size(110, 22);
            this.行追加ToolStripMenuItem.Text = "行追加";
            // 
            // 行削除ToolStripMenuItem
            // 
            this.行削除ToolStripMenuItem.Name = "行削除ToolStripMenuItem";
            this.行削除ToolStripMenuItem.Size = new System.Drawing.Size(110, 22);
            this.行削除ToolStripMenuItem.Text = "行削除";
            // 
            // Label1
            // 
            this.Label1.AutoSize = true;
            this.Label1.Location = new System.Drawing.Point(21, 24);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(97, 12);
            this.Label1.TabIndex = 3;
            this.Label1.Text = "入力NSFファイル名";
            // 
            // Label2
            // 
            this.Label2.AutoSize = true;
            this.Label2.Location = new System.Drawing.Point(21, 77);
            this.Label2.Name = "Label2";
            this.Label2.Size = new System.Drawing.Size(97, 12);
            this.Label2.TabIndex = 4;
            this.Label2.Text = "出力NSFファイル名";
            // 
            // 出力NSFファイル名作成ボタン
            // 
            this.出力NSFファイル名作成ボタン.BackColor = System.Drawing.Color.SkyBlue;
            this.出力NSFファイル名作成ボタン.Font = new System.Drawing.Font("MS UI Gothic", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.出力NSFファイル名作成ボタン.Location = new System.Drawing.Point(157, 295);
            this.出力NSFファイル名作成ボタン.Name = "出力NSFファイル名作成ボタン";
            this.出力NSFファイル名作成ボタン.Size = new System.Drawing.Size(359, 37);
            this.出力NSFファイル名作成ボタン.TabIndex = 5;
            this.出力NSFファイル名作成ボタン.Text = "曲番変更とプレイ時間指定のNSFファイルの作成";
            this.出力NSFファイル名作成ボタン.UseVisualStyleBackColor = false;
            // 
            // 総曲数表示
            // 
            this.総曲数表示.BackColor = System.Drawing.Color.PaleGreen;
            this.総曲数表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.総曲数表示.Font = new System.Drawing.Font("MS UI Gothic", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.総曲数表示.Location = new System.Drawing.Point(113, 306);
            this.総曲数表示.Name = "総曲数表示";
            this.総曲数表示.Size = new System.Drawing.Size(31, 18);
            this.総曲数表示.TabIndex = 26;
            this.総曲数表示.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // Label4
            // 
            this.Label4.AutoSize = true;
            this.Label4.Location = new System.Drawing.Point(13, 311);
            this.Label4.Name = "Label4";
            this.Label4.Size = new System.Drawing.Size(93, 12);
            this.Label4.TabIndex = 27;
            this.Label4.Text = "作成された総曲数";
            // 
            // GroupBox1
            // 
            this.GroupBox1.BackColor = System.Drawing.Color.Bisque;
            this.GroupBox1.Controls.Add(this.設定位置ボタン４);
            this.GroupBox1.Controls.Add(this.設定位置ボタン３);
            this.GroupBox1.Controls.Add(this.設定位置ボタン２);
            this.GroupBox1.Controls.Add(this.設定位置ボタン１);
            this.GroupBox1.Location = new System.Drawing.Point(231, 429);
            this.GroupBox1.Name = "GroupBox1";
            this.GroupBox1.Size = new System.Drawing.Size(108, 104);
            this.GroupBox1.TabIndex = 33;
            this.GroupBox1.TabStop = false;
            this.GroupBox1.Text = "　　　設定位置";
            // 
            // 設定位置ボタン４
            // 
            this.設定位置ボタン４.AutoSize = true;
            this.設定位置ボタン４.Location = new System.Drawing.Point(18, 83);
            this.設定位置ボタン４.Name = "設定位置ボタン４";
            this.設定位置ボタン４.Size = new System.Drawing.Size(79, 16);
            this.設定位置ボタン４.TabIndex = 3;
            this.設定位置ボタン４.Text = "設定位置４";
            this.設定位置ボタン４.UseVisualStyleBackColor = true;
            // 
            // 設定位置ボタン３
            // 
            this.設定位置ボタン３.AutoSize = true;
            this.設定位置ボタン３.Location = new System.Drawing.Point(18, 63);
            this.設定位置ボタン３.Name = "設定位置ボタン３";
            this.設定位置ボタン３.Size = new System.Drawing.Size(79, 16);
            this.設定位置ボタン３.TabIndex = 2;
            this.設定位置ボタン３.Text = "設定位置３";
            this.設定位置ボタン３.UseVisualStyleBackColor = true;
            // 
            // 設定位置ボタン２
            // 
            this.設定位置ボタン２.AutoSize = true;
            this.設定位置ボタン２.Location = new System.Drawing.Point(19, 42);
            this.設定位置ボタン２.Name = "設定位置ボタン２";
            this.設定位置ボタン２.Size = new System.Drawing.Size(79, 16);
            this.設定位置ボタン２.TabIndex = 1;
            this.設定位置ボタン２.Text = "設定位置２";
            this.設定位置ボタン２.UseVisualStyleBackColor = true;
            // 
            // 設定位置ボタン１
            // 
            this.設定位置ボタン１.AutoSize = true;
            this.設定位置ボタン１.Checked = true;
            this.設定位置ボタン１.Location = new System.Drawing.Point(19, 22);
            this.設定位置ボタン１.Name = "設定位置ボタン１";
            this.設定位置ボタン１.Size = new System.Drawing.Size(79, 16);
            this.設定位置ボタン１.TabIndex = 0;
            this.設定位置ボタン１.TabStop = true;
            this.設定位置ボタン１.Text = "設定位置１";
            this.設定位置ボタン１.UseVisualStyleBackColor = true;
            // 
            // Label3
            // 
            this.Label3.AutoSize = true;
            this.Label3.Font = new System.Drawing.Font("MS UI Gothic", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.Label3.Location = new System.Drawing.Point(162, 59);
            this.Label3.Name = "Label3";
            this.Label3.Size = new System.Drawing.Size(200, 13);
            this.Label3.TabIndex = 35;
            this.Label3.Text = "入力NSFと別ファイルを指定下さい";
            // 
            // Label5
            // 
            this.Label5.AutoSize = true;
            this.Label5.Font = new System.Drawing.Font("MS UI Gothic", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.Label5.Location = new System.Drawing.Point(128, 227);
            this.Label5.Name = "Label5";
            this.Label5.Size = new System.Drawing.Size(318, 18);
            this.Label5.TabIndex = 36;
            this.Label5.Text = "元NSFの曲番をカンマで区切って順に入力下さい(例　3,7,1)";
            this.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.Label5.UseCompatibleTextRendering = true;
            // 
            // Label6
            // 
            this.Label6.AutoSize = true;
            this.Label6.Location = new System.Drawing.Point(14, 268);
            this.Label6.Name = "Label6";
            this.Label6.Size = new System.Drawing.Size(101, 12);
            this.Label6.TabIndex = 37;
            this.Label6.Text = "曲順設定一括入力";
            // 
            // Label7
            // 
            this.Label7.AutoSize = true;
            this.Label7.Font = new System.Drawing.Font("MS UI Gothic", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.Label7.Location = new System.Drawing.Point(127, 245);
            this.Label7.Name = "Label7";
            this.Label7.Size = new System.Drawing.Size(355, 13);
            this.Label7.TabIndex = 39;
            this.Label7.Text = "1曲目は元の3番曲,2曲目は元の7番曲,3曲目は元の1番曲。";
            this.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // Label8
            // 
            this.Label8.AutoSize = true;
            this.Label8.Font = new System.Drawing.Font("MS UI Gothic", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.Label8.Location = new System.Drawing.Point(58, 367);
            this.Label8.Name = "Label8";
            this.Label8.Size = new System.Drawing.Size(127, 13);
            this.Label8.TabIndex = 40;
            this.Label8.Text = "作成された曲番リスト";
            // 
            // Label9
            // 
            this.Label9.AutoSize = true;
            this.Label9.Font = new System.Drawing.Font("MS UI Gothic", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.Label9.Location = new System.Drawing.Point(219, 374);
            this.Label9.Name = "Label9";
            this.Label9.Size = new System.Drawing.Size(174, 12);
            this.Label9.TabIndex = 41;
            this.Label9.Text = "NSFファイルメモリーのどの位置に";
            // 
            // Label10
            // 
            this.Label10.AutoSize = true;
            this.Label10.Font = new System.Drawing.Font("MS UI Gothic", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.Label10.Location = new System.Drawing.Point(218, 390);
            this.Label10.Name = "Label10";
            this.Label10.Size = new System.Drawing.Size(173, 12);
            this.Label10.TabIndex = 42;
            this.Label10.Text = "曲番リストを入れるかの指定です";
            // 
            // Label11
            // 
            this.Label11.AutoSize = true;
            this.Label11.Font = new System.Drawing.Font("MS UI Gothic", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.Label11.Location = new System.Drawing.Point(218, 409);
            this.Label11.Name = "Label11";
            this.Label11.Size = new System.Drawing.Size(231, 12);
            this.Label11.TabIndex = 43;
            this.Label11.Text = "1で不具合があれば2,3,4と変更してみます。";
            // 
            // 曲名表示入力
            // 
            this.曲名表示入力.BackColor = System.Drawing.Color.PaleGoldenrod;
            this.曲名表示入力.Location = new System.Drawing.Point(133, 135);
            this.曲名表示入力.Name = "曲名表示入力";
            this.曲名表示入力.Size = new System.Drawing.Size(255, 19);
            this.曲名表示入力.TabIndex = 45;
            // 
            // コピーライト表示入力
            // 
            this.コピーライト表示入力.BackColor = System.Drawing.Color.PaleGoldenrod;
            this.コピーライト表示入力.Location = new System.Drawing.Point(132, 192);
            this.コピーライト表示入力.Name = "コピーライト表示入力";
            this.コピーライト表示入力.Size = new System.Drawing.Size(255, 19);
            this.コピーライト表示入力.TabIndex = 47;
            // 
            // Label12
            // 
            this.Label12.AutoSize = true;
            this.Label12.Location = new System.Drawing.Point(74, 139);
            this.Label12.Name = "Label12";
            this.Label12.Size = new System.Drawing.Size(29, 12);
            this.Label12.TabIndex = 48;
            this.Label12.Text = "曲名";
            // 
            // Label13
            // 
            this.Label13.AutoSize = true;
            this.Label13.Location = new System.Drawing.Point(74, 171);
            this.Label13.Name = "Label13";
            this.Label13.Size = new System.Drawing.Size(57, 12);
            this.Label13.TabIndex = 49;
            this.Label13.Text = "アーティスト";
            // 
            // Label14
            // 
            this.Label14.AutoSize = true;
            this.Label14.Location = new System.Drawing.Point(71, 197);
            this.Label14.Name = "Label14";
            this.Label14.Size = new System.Drawing.Size(57, 12);
            this.Label14.TabIndex = 50;
            this.Label14.Text = "コピーライト";
            // 
            // 一括設定ボタン
            // 
            this.一括設定ボタン.Location = new System.Drawing.Point(371, 263);
            this.一括設定ボタン.Name = "一括設定ボタン";
            this.一括設定ボタン.Size = new System.Drawing.Size(73, 20);
            this.一括設定ボタン.TabIndex = 51;
            this.一括設定ボタン.Text = "一括設定";
            this.一括設定ボタン.UseVisualStyleBackColor = true;
            // 
            // アーティスト表示入力
            // 
            this.アーティスト表示入力.BackColor = System.Drawing.Color.PaleGoldenrod;
            this.アーティスト表示入力.Location = new System.Drawing.Point(133, 164);
            this.アーティスト表示入力.Name = "アーティスト表示入力";
            this.アーティスト表示入力.Size = new System.Drawing.Size(255, 19);
            this.アーティスト表示入力.TabIndex = 52;
            // 
            // 曲番リスト情報取得ボタン
            // 
            this.曲番リスト情報取得ボタン.Location = new System.Drawing.Point(193, 99);
            this.曲番リスト情報取得ボタン.Name = "曲番リスト情報取得ボタン";
            this.曲番リスト情報取得ボタン.Size = new System.Drawing.Size(109, 23);
            this.曲番リスト情報取得ボタン.TabIndex = 54;
            this.曲番リスト情報取得ボタン.Text = "曲番リスト情報取得";
            this.曲番リスト情報取得ボタン.UseVisualStyleBackColor = true;
            // 
            // 連続プレイモードチェック
            // 
            this.連続プレイモードチェック.AutoSize = true;
            this.連続プレイモードチェック.Checked = true;
            this.連続プレイモードチェック.CheckState = System.Windows.Forms.CheckState.Checked;
            this.連続プレイモードチェック.Location = new System.Drawing.Point(320, 339);
            this.連続プレイモードチェック.Name = "連続プレイモードチェック";
            this.連続プレイモードチェック.Size = new System.Drawing.Size(103, 16);
            this.連続プレイモードチェック.TabIndex = 55;
            this.連続プレイモードチェック.Text = "連続プレイモード";
            this.連続プレイモードチェック.UseVisualStyleBackColor = true;
            // 
            // label111
            // 
            this.label111.AutoSize = true;
            this.label111.Location = new System.Drawing.Point(148, 341);
            this.label111.Name = "label111";
            this.label111.Size = new System.Drawing.Size(107, 12);
            this.label111.TabIndex = 57;
            this.label111.Text = "デフォルト時間(分:秒)";
            // 
            // クリアボタン
            // 
            this.クリアボタン.Location = new System.Drawing.Point(10, 360);
            this.クリアボタン.Name = "クリアボタン";
            this.クリアボタン.Size = new System.Drawing.Size(41, 23);
            this.クリアボタン.TabIndex = 58;
            this.クリアボタン.Text = "クリア";
            this.クリアボタン.UseVisualStyleBackColor = true;
            // 
            // デフォルト時間入力
            // 
            this.デフォルト時間入力.DataBindings.Add(new System.Windows.Forms.Binding("Text", global::ＮＳＦ曲番変更とプレイ時間設定.My.MySettings.Default, "デフォルト時間入力", true, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged));
            this.デフォルト時間入力.Font = new System.Drawing.Font("MS UI Gothic", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.デフォルト時間入力.Location = new System.Drawing.Point(261, 338);
            this.デフォルト時間入力.Name = "デフォルト時間入力";
            this.デフォルト時間入力.Size = new System.Drawing.Size(41, 20);
            this.デフォルト時間入力.TabIndex = 56;
            this.デフォルト時間入力.Text = global::ＮＳＦ曲番変更とプレイ時間設定.My.MySettings.Default.デフォルト時間入力;
            this.デフォルト時間入力.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // 入力NSFファイル名
            // 
            this.入力NSFファイル名.AllowDrop = true;
            this.入力NSFファイル名.BackColor = System.Drawing.Color.PaleGoldenrod;
            this.入力NSFファイル名.DataBindings.Add(new System.Windows.Forms.Binding("Text", global::ＮＳＦ曲番変更とプレイ時間設定.My.MySettings.Default, "入力NSFファイル名", true, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged));
            this.入力NSFファイル名.Location = new System.Drawing.Point(133, 21);
            this.入力NSFファイル名.Name = "入力NSFファイル名";
            this.入力NSFファイル名.Size = new System.Drawing.Size(383, 19);
            this.入力NSFファイル名.TabIndex = 53;
            this.入力NSFファイル名.Text = global::ＮＳＦ曲番変更とプレイ時間設定.My.MySettings.Default.入力NSFファイル名;
            // 
            // 曲順設定入力
            // 
            this.曲順設定入力.BackColor = System.Drawing.Color.PaleGoldenrod;
            this.曲順設定入力.DataBindings.Add(new System.Windows.Forms.Binding("Text", global::ＮＳＦ曲番変更とプレイ時間設定.My.MySettings.Default, "曲順設定入力", true, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged));
            this.曲順設定入力.Location = new System.Drawing.Point(125, 264);
            this.曲順設定入力.Name = "曲順設定入力";
            this.曲順設定入力.Size = new System.Drawing.Size(237, 19);
            this.曲順設定入力.TabIndex = 38;
            this.曲順設定入力.Text = global::ＮＳＦ曲番変更とプレイ時間設定.My.MySettings.Default.曲順設定入力;
            // 
            // 出力NSFファイル名
            // 
            this.出力NSFファイル名.AllowDrop = true;
            this.出力NSFファイル名.BackColor = System.Drawing.Color.PaleGoldenrod;
            this.出力NSFファイル名.DataBindings.Add(new System.Windows.Forms.Binding("Text", global::ＮＳＦ曲番変更とプレイ時間設定.My.MySettings.Default, "出力NSFファイル名", true, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged));
            this.出力NSFファイル名.Location = new System.Drawing.Point(133, 74);
            this.出力NSFファイル名.Name = "出力NSFファイル名";
            this.出力NSFファイル名.Size = new System.Drawing.Size(383, 19);
            this.出力NSFファイル名.TabIndex = 1;
            this.出力NSFファイル名.Text = global::ＮＳＦ曲番変更とプレイ時間設定.My.MySettings.Default.出力NSFファイル名;
            // 
            // ＮＳＦ曲番変更とプレイ時間設定
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(528, 658);
            this.Controls.Add(this.クリアボタン);
            this.Controls.Add(this.label111);
            this.Controls.Add(this.デフォルト時間入力);
            this.Controls.Add(this.連続プレイモードチェック);
            this.Controls.Add(this.曲番リスト情報取得ボタン);
            this.Controls.Add(this.入力NSFファイル名);
            this.Controls.Add(this.アーティスト表示入力);
            this.Controls.Add(this.一括設定ボタン);
            this.Controls.Add(this.Label14);
            this.Controls.Add(this.Label13);
            this.Controls.Add(this.Label12);
            this.Controls.Add(this.コピーライト表示入力);
            this.Controls.Add(this.曲名表示入力);
            this.Controls.Add(this.Label11);
            this.Controls.Add(this.Label10);
            this.Controls.Add(this.Label9);
            this.Controls.Add(this.Label8);
            this.Controls.Add(this.Label7);
            this.Controls.Add(this.曲順設定入力);
            this.Controls.Add(this.Label6);
            this.Controls.Add(this.Label5);
            this.Controls.Add(this.Label3);
            this.Controls.Add(this.GroupBox1);
            this.Controls.Add(this.Label4);
            this.Controls.Add(this.総曲数表示);
            this.Controls.Add(this.出力NSFファイル名作成ボタン);
            this.Controls.Add(this.Label2);
            this.Controls.Add(this.Label1);
            this.Controls.Add(this.出力NSFファイル名);
            this.Controls.Add(this.ListView1);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "ＮＳＦ曲番変更とプレイ時間設定";
            this.Text = "ＮＳＦ曲番変更とプレイ時間設定画面";
            this.ContextMenuStrip1.ResumeLayout(false);
            this.GroupBox1.ResumeLayout(false);
            this.GroupBox1.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();
		}
		internal virtual ListView ListView1 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _ListView1; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				ItemDragEventHandler obj1 = ListView1_ItemDrag;
				DragEventHandler obj2 = ListView1_DragEnter;
				DragEventHandler obj3 = ListView1_DragDrop;
				MouseEventHandler obj4 = ListView1_MouseUp;
				MouseEventHandler obj5 = ListView1_MouseMove;
				MouseEventHandler obj6 = ListView1_MouseDown;
				MouseEventHandler obj7 = ListView1_MouseClick;
				if ((_ListView1 != null)) {
					_ListView1.ItemDrag -= obj1;
					_ListView1.DragEnter -= obj2;
					_ListView1.DragDrop -= obj3;
					_ListView1.MouseUp -= obj4;
					_ListView1.MouseMove -= obj5;
					_ListView1.MouseDown -= obj6;
					_ListView1.MouseClick -= obj7;
				}
				_ListView1 = value;
				if ((_ListView1 != null)) {
					_ListView1.ItemDrag += obj1;
					_ListView1.DragEnter += obj2;
					_ListView1.DragDrop += obj3;
					_ListView1.MouseUp += obj4;
					_ListView1.MouseMove += obj5;
					_ListView1.MouseDown += obj6;
					_ListView1.MouseClick += obj7;
				}
			}
		}
		internal virtual TextBox 出力NSFファイル名 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _出力NSFファイル名; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				MouseEventHandler obj1 = 出力NSFファイル名_MouseDown;
				DragEventHandler obj2 = 出力NSFファイル名_DragEnter;
				DragEventHandler obj3 = 出力NSFファイル名_DragDrop;
				if ((_出力NSFファイル名 != null)) {
					_出力NSFファイル名.MouseDown -= obj1;
					_出力NSFファイル名.DragEnter -= obj2;
					_出力NSFファイル名.DragDrop -= obj3;
				}
				_出力NSFファイル名 = value;
				if ((_出力NSFファイル名 != null)) {
					_出力NSFファイル名.MouseDown += obj1;
					_出力NSFファイル名.DragEnter += obj2;
					_出力NSFファイル名.DragDrop += obj3;
				}
			}
		}
		internal virtual Label Label1 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _Label1; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _Label1 = value; }
		}
		internal virtual Label Label2 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _Label2; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _Label2 = value; }
		}
		internal virtual Button 出力NSFファイル名作成ボタン {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _出力NSFファイル名作成ボタン; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				System.EventHandler obj1 = 出力NSFファイル名作成ボタン_Click;
				if ((_出力NSFファイル名作成ボタン != null)) {
					_出力NSFファイル名作成ボタン.Click -= obj1;
				}
				_出力NSFファイル名作成ボタン = value;
				if ((_出力NSFファイル名作成ボタン != null)) {
					_出力NSFファイル名作成ボタン.Click += obj1;
				}
			}
		}
		internal virtual ColumnHeader ColumnHeader1 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _ColumnHeader1; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _ColumnHeader1 = value; }
		}
		internal virtual ColumnHeader ColumnHeader2 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _ColumnHeader2; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _ColumnHeader2 = value; }
		}
		internal virtual Label 総曲数表示 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _総曲数表示; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _総曲数表示 = value; }
		}
		internal virtual Label Label4 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _Label4; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _Label4 = value; }
		}
		internal virtual GroupBox GroupBox1 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _GroupBox1; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _GroupBox1 = value; }
		}
		internal virtual RadioButton 設定位置ボタン４ {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _設定位置ボタン４; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _設定位置ボタン４ = value; }
		}
		internal virtual RadioButton 設定位置ボタン３ {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _設定位置ボタン３; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _設定位置ボタン３ = value; }
		}
		internal virtual RadioButton 設定位置ボタン２ {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _設定位置ボタン２; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _設定位置ボタン２ = value; }
		}
		internal virtual RadioButton 設定位置ボタン１ {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _設定位置ボタン１; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _設定位置ボタン１ = value; }
		}
		internal virtual Label Label3 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _Label3; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _Label3 = value; }
		}
		internal virtual Label Label5 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _Label5; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _Label5 = value; }
		}
		internal virtual Label Label6 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _Label6; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _Label6 = value; }
		}
		internal virtual TextBox 曲順設定入力 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _曲順設定入力; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _曲順設定入力 = value; }
		}
		internal virtual Label Label7 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _Label7; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _Label7 = value; }
		}
		internal virtual Label Label8 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _Label8; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _Label8 = value; }
		}
		internal virtual Label Label9 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _Label9; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _Label9 = value; }
		}
		internal virtual Label Label10 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _Label10; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _Label10 = value; }
		}
		internal virtual Label Label11 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _Label11; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _Label11 = value; }
		}
		internal virtual TextBox 曲名表示入力 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _曲名表示入力; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _曲名表示入力 = value; }
		}
		internal virtual TextBox コピーライト表示入力 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _コピーライト表示入力; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _コピーライト表示入力 = value; }
		}
		internal virtual Label Label12 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _Label12; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _Label12 = value; }
		}
		internal virtual Label Label13 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _Label13; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				System.EventHandler obj1 = Label13_Click;
				if ((_Label13 != null)) {
					_Label13.Click -= obj1;
				}
				_Label13 = value;
				if ((_Label13 != null)) {
					_Label13.Click += obj1;
				}
			}
		}
		internal virtual Label Label14 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _Label14; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _Label14 = value; }
		}
		internal virtual Button 一括設定ボタン {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _一括設定ボタン; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				KeyEventHandler obj1 = 一括設定ボタン_KeyDown;
				System.EventHandler obj2 = 一括設定ボタン_Click;
				if ((_一括設定ボタン != null)) {
					_一括設定ボタン.KeyDown -= obj1;
					_一括設定ボタン.Click -= obj2;
				}
				_一括設定ボタン = value;
				if ((_一括設定ボタン != null)) {
					_一括設定ボタン.KeyDown += obj1;
					_一括設定ボタン.Click += obj2;
				}
			}
		}
		internal virtual TextBox アーティスト表示入力 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _アーティスト表示入力; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _アーティスト表示入力 = value; }
		}
		internal virtual TextBox 入力NSFファイル名 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _入力NSFファイル名; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
                MouseEventHandler obj1 = 入力NSFファイル名_MouseDown;
                DragEventHandler obj2 = 入力NSFファイル名_DragEnter1;
                DragEventHandler obj3 = 入力NSFファイル名_DragDrop1;
				if ((_入力NSFファイル名 != null)) {
					_入力NSFファイル名.MouseDown -= obj1;
					_入力NSFファイル名.DragEnter -= obj2;
					_入力NSFファイル名.DragDrop -= obj3;
				}
				_入力NSFファイル名 = value;
				if ((_入力NSFファイル名 != null)) {
					_入力NSFファイル名.MouseDown += obj1;
					_入力NSFファイル名.DragEnter += obj2;
					_入力NSFファイル名.DragDrop += obj3;
				}
			}
		}
		internal virtual ColumnHeader ColumnHeader3 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _ColumnHeader3; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _ColumnHeader3 = value; }
		}
		internal virtual Button 曲番リスト情報取得ボタン {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _曲番リスト情報取得ボタン; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				System.EventHandler obj1 = 曲番リスト情報取得ボタン_Click;
				if ((_曲番リスト情報取得ボタン != null)) {
					_曲番リスト情報取得ボタン.Click -= obj1;
				}
				_曲番リスト情報取得ボタン = value;
				if ((_曲番リスト情報取得ボタン != null)) {
					_曲番リスト情報取得ボタン.Click += obj1;
				}
			}
		}
		internal virtual CheckBox 連続プレイモードチェック {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _連続プレイモードチェック; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _連続プレイモードチェック = value; }
		}
		internal virtual TextBox デフォルト時間入力 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _デフォルト時間入力; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _デフォルト時間入力 = value; }
		}
		internal virtual Label label111 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _label111; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _label111 = value; }
		}
		internal virtual ContextMenuStrip ContextMenuStrip1 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _ContextMenuStrip1; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _ContextMenuStrip1 = value; }
		}
		internal virtual ToolStripMenuItem 行追加ToolStripMenuItem {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _行追加ToolStripMenuItem; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				System.EventHandler obj1 = 行追加ToolStripMenuItem_Click;
				if ((_行追加ToolStripMenuItem != null)) {
					_行追加ToolStripMenuItem.Click -= obj1;
				}
				_行追加ToolStripMenuItem = value;
				if ((_行追加ToolStripMenuItem != null)) {
					_行追加ToolStripMenuItem.Click += obj1;
				}
			}
		}
		internal virtual ToolStripMenuItem 行削除ToolStripMenuItem {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _行削除ToolStripMenuItem; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				System.EventHandler obj1 = 行削除ToolStripMenuItem_Click;
				MouseEventHandler obj2 = 行削除ToolStripMenuItem_MouseDown;
				if ((_行削除ToolStripMenuItem != null)) {
					_行削除ToolStripMenuItem.Click -= obj1;
					_行削除ToolStripMenuItem.MouseDown -= obj2;
				}
				_行削除ToolStripMenuItem = value;
				if ((_行削除ToolStripMenuItem != null)) {
					_行削除ToolStripMenuItem.Click += obj1;
					_行削除ToolStripMenuItem.MouseDown += obj2;
				}
			}
		}
		internal virtual Timer Timer2 {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _Timer2; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _Timer2 = value; }
		}
		internal virtual Button クリアボタン {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _クリアボタン; }
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				System.EventHandler obj1 = クリアボタン_Click;
				if ((_クリアボタン != null)) {
					_クリアボタン.Click -= obj1;
				}
				_クリアボタン = value;
				if ((_クリアボタン != null)) {
					_クリアボタン.Click += obj1;
				}
			}
		}
		#endregion
		private System.Windows.Forms.ListView _ListView1;
		private System.Windows.Forms.TextBox _出力NSFファイル名;
		private System.Windows.Forms.Label _Label1;
		private System.Windows.Forms.Label _Label2;
		private System.Windows.Forms.Button _出力NSFファイル名作成ボタン;
		private System.Windows.Forms.ColumnHeader _ColumnHeader1;
		private System.Windows.Forms.ColumnHeader _ColumnHeader2;
		private System.Windows.Forms.Label _総曲数表示;
		private System.Windows.Forms.Label _Label4;
		private System.Windows.Forms.GroupBox _GroupBox1;
		private System.Windows.Forms.RadioButton _設定位置ボタン４;
		private System.Windows.Forms.RadioButton _設定位置ボタン３;
		private System.Windows.Forms.RadioButton _設定位置ボタン２;
		private System.Windows.Forms.RadioButton _設定位置ボタン１;
		private System.Windows.Forms.Label _Label3;
		private System.Windows.Forms.Label _Label5;
		private System.Windows.Forms.Label _Label6;
		private System.Windows.Forms.TextBox _曲順設定入力;
		private System.Windows.Forms.Label _Label7;
		private System.Windows.Forms.Label _Label8;
		private System.Windows.Forms.Label _Label9;
		private System.Windows.Forms.Label _Label10;
		private System.Windows.Forms.Label _Label11;
		private System.Windows.Forms.TextBox _曲名表示入力;
		private System.Windows.Forms.TextBox _コピーライト表示入力;
		private System.Windows.Forms.Label _Label12;
		private System.Windows.Forms.Label _Label13;
		private System.Windows.Forms.Label _Label14;
		private System.Windows.Forms.Button _一括設定ボタン;
		private System.Windows.Forms.TextBox _アーティスト表示入力;
		private System.Windows.Forms.TextBox _入力NSFファイル名;
		private System.Windows.Forms.ColumnHeader _ColumnHeader3;
		private System.Windows.Forms.Button _曲番リスト情報取得ボタン;
		private System.Windows.Forms.CheckBox _連続プレイモードチェック;
		private System.Windows.Forms.TextBox _デフォルト時間入力;
		private System.Windows.Forms.Label _label111;
		private System.Windows.Forms.ContextMenuStrip _ContextMenuStrip1;
		private System.Windows.Forms.ToolStripMenuItem _行追加ToolStripMenuItem;
		private System.Windows.Forms.ToolStripMenuItem _行削除ToolStripMenuItem;
		private System.Windows.Forms.Timer _Timer2;
		private System.Windows.Forms.Button _クリアボタン;

		private void 曲順変更設定_Load(object sender, EventArgs e)
		{
			ListView1.Items.Clear();
			int j;
			for (j = 0; j <= 63; j++) {
				string[] lvi_LV1 = {
					Strings.Format(j + 1, "0#"),
					"",
					""
				};
				ListView1.Items.Add(new ListViewItem(lvi_LV1));
			}
			Module1.リストビュー２色設定(ListView1, Color.Aquamarine, Color.LightYellow);
			曲番変更ファイル名 = "";
			foreach (string ファイル名 in global::ＮＳＦ曲番変更とプレイ時間設定.My.MyProject.Application.CommandLineArgs) {
				Console.WriteLine(ファイル名);
				曲番変更ファイル名 = ファイル名;
				入力NSFファイル名.Text = ファイル名;
			}
			if (デフォルト時間入力.Text == "")
				デフォルト時間入力.Text = "3:30";

			// リソースからNSFSNGSEQCHGV2バイナリ配列を読み込む
			Module1.NsfSngSeqChgV2 = global::ＮＳＦ曲番変更とプレイ時間設定.My.Resources.Resources.NsfSngSeqChgV2;
		}
		private int tst_sw;
		private const int USR_SIZ = 128;//ADDUSRDATFILの簡易情報部サイズ３２＋９６＝
		private byte[] NSF_HED = new byte[USR_SIZ];
		private byte[] NSF_HED_NEW = new byte[USR_SIZ];
		private byte[] NSF_USR = new byte[4096];
		private byte[] NSF_DAT = new byte[1048577];
		private int NSF_SIZ;
		private int NSF_LOD_ADR;
		private int NSF_LST_ADR;
		private int NSF_INT_ADR;
		private int NSF_PLY_ADR;
		private byte[] NSF_BNK_ARA = new byte[8];
		private int ALL_SNG;
		private int FST_SNG;
		private int NSF_INT_NEW_ADR;
		private int TBL_CTR = 0;
		private byte[] TBL_ARA = new byte[256];
		private byte[] TBL_ARA_H = new byte[256];
		private byte[] TBL_ARA_L = new byte[256];
		private string 曲番変更ファイル名 = "";

		private void ファイル読込(string ファイル名)
		{
			FileStream fp_in;
			byte[] buffer = new byte[33];

			fp_in = new FileStream(ファイル名, FileMode.Open, FileAccess.Read);//入力NSFを読込
			fp_in.Read(NSF_HED, 0, USR_SIZ);
			NSF_SIZ = fp_in.Read(NSF_DAT, 0, 1048576);
			ALL_SNG = NSF_HED[6];
			FST_SNG = NSF_DAT[7];
			NSF_LOD_ADR = NSF_HED[8] + NSF_HED[9] * 256;
			NSF_INT_ADR = NSF_HED[10] + NSF_HED[11] * 256;
			NSF_PLY_ADR = NSF_HED[12] + NSF_HED[13] * 256;
			NSF_LST_ADR = NSF_LOD_ADR + NSF_SIZ;
			int k;
			if (曲名表示入力.Text == "") {
				for (k = 0; k <= 32; k++)
					buffer[k] = 0;
				Module1.MemCopy2(NSF_HED, 14, ref buffer, 0, 32);
				SJIS_CHECK(buffer, ref buffer);
				曲名表示入力.Text = Encoding.GetEncoding(932).GetString(buffer);
			}
			if (アーティスト表示入力.Text == "") {
				for (k = 0; k <= 32; k++)
					buffer[k] = 0;
				Module1.MemCopy2(NSF_HED, 46, ref buffer, 0, 32);
				SJIS_CHECK(buffer, ref buffer);
				アーティスト表示入力.Text = Encoding.GetEncoding(932).GetString(buffer);
			}
			if (コピーライト表示入力.Text == "") {
				for (k = 0; k <= 32; k++)
					buffer[k] = 0;
				Module1.MemCopy2(NSF_HED, 78, ref buffer, 0, 32);
				SJIS_CHECK(buffer, ref buffer);
				コピーライト表示入力.Text = Encoding.GetEncoding(932).GetString(buffer);
			}
			fp_in.Close();
		}
		//--------------------------
		private void SJIS_CHECK(byte[] ii, ref byte[] oo)
		{
			int MOJI_FG;
			int p;
			byte[] TMP_MJ = new byte[32];
			Module1.MemSet(ref TMP_MJ, 0, 32);
			MOJI_FG = 0;
			p = 0;
			int i;
			for (i = 0; i <= 31; i++) {
				if (ii[i] == 0x0) {
					break;
				}
				if (MOJI_FG == 0) {
					if (ii[i] == 0x7F) {
						MOJI_FG = 0;
					} else if (ii[i] >= 0x0 & ii[i] <= 0x1F) {
						// 制御文字[スペース]
						MOJI_FG = 0;
					} else if (ii[i] >= 0x20 & ii[i] <= 0x7E) {
						MOJI_FG = 0;
					} else if (ii[i] >= 0xA1 & ii[i] <= 0xDF) {
						//半角
						MOJI_FG = 0;
					} else if (ii[i] >= 0x81 & ii[i] <= 0x9F) {
						MOJI_FG = 1;
						continue;
					} else if (ii[i] >= 0xE0 & ii[i] <= 0xEF) {
						MOJI_FG = 1;
						continue;
					} else {
						break;//不正文字
					}
				} else if (MOJI_FG == 1) {
					if (ii[i] >= 0x40 & ii[i] <= 0x7F) {
						MOJI_FG = 0;
						TMP_MJ[p] = ii[i - 1];
						TMP_MJ[p + 1] = ii[i];
						p = p + 2;
						continue;
					} else if (ii[i] >= 0x80 & ii[i] <= 0xFC) {
						MOJI_FG = 0;
						TMP_MJ[p] = ii[i - 1];
						TMP_MJ[p + 1] = ii[i];
						p = p + 2;
						continue;
					} else {
						break;// 不正文字
					}
				}
				TMP_MJ[p] = ii[i];
				p = p + 1;
			}
			Module1.MemCopy2(TMP_MJ, 0, ref oo, 0, 32);
		}
		private void 出力NSFファイル名作成ボタン_Click(object sender, EventArgs e)
		{
			曲番変更ファイル名 = 入力NSFファイル名.Text;
			if (!File.Exists(曲番変更ファイル名))
				Interaction.MsgBox("指定したＮＳＦファイルが見つかりません「" + 曲番変更ファイル名 + "」");
			else {
				ファイル読込(入力NSFファイル名.Text);
				出力NSFファイル名作成();
			}
		}
		private void 出力NSFファイル名作成()
		{
			int k;
			int NSFフリーエリアアドレス = 0;
			int NSFFRISTF = 0;
			var INFO_MEMO = new byte[8] {
				0x00,
				0x00,
				0x00,
				0x00,
				0x00,
				0x00,
				0x00,
				0x00
			};
			int k_1;
			int l;
			string 拡張子, 比較内文字列, 出力NSFファイルフルネーム;
			DialogResult msgf;
			string[] InfoSPLITDAT;
			int SndTime_TMP;
			FileStream fp_out;
			char[] InfoSPLITOP;
			int jj, jjj;
			int PCMアドレス, PCMページ, PCM開始ページ;
			byte[] byteNSFファイルヘッダ;
			byteNSFファイルヘッダ = new byte[USR_SIZ];
			if (入力NSFファイル名.Text == "") {
				Interaction.MsgBox("入力ファイル名を指定して下さい");
			} else if (出力NSFファイル名.Text == "") {
				Interaction.MsgBox("出力ファイル名を指定して下さい");
			} else {
				if (出力NSFファイル名.Text.Length < 4)
					出力NSFファイル名.Text = 出力NSFファイル名.Text + ".nsf";
				拡張子 = Strings.Mid(出力NSFファイル名.Text, 出力NSFファイル名.Text.Length - 3);
				比較内文字列 = ".nsf";
				l = Strings.StrComp(拡張子, 比較内文字列, Microsoft.VisualBasic.CompareMethod.Text);
				if (l != 0)
					出力NSFファイル名.Text = 出力NSFファイル名.Text + ".nsf";
				出力NSFファイルフルネーム = System.IO.Path.GetFullPath(出力NSFファイル名.Text);
				if (File.Exists(出力NSFファイルフルネーム)) {
					msgf = MessageBox.Show("書き込むファイル「" + 出力NSFファイルフルネーム + "」が既にありますが上書きしますか？", "NSFファイルの書込", MessageBoxButtons.YesNo);
					if (msgf == DialogResult.No) {
						return;
					}
				}
				if (ListView1.Items.Count == 0) {
					Interaction.MsgBox("順番リストの件数がゼロです");
				} else {
					if (ListView1.Items[0].SubItems[1].Text == "") {
						Interaction.MsgBox("順番リストに順番指定がされていません");
					} else {
						TBL_CTR = 0;
						for (k = 0; k <= ListView1.Items.Count - 1; k++) {
							if (ListView1.Items[k].SubItems[1].Text == "") {
								if (k + 1 >= ListView1.Items.Count || ListView1.Items[k + 1].SubItems[1].Text == "") {
									break;
								} else {
									Interaction.MsgBox("新曲番「" + Conversions.ToString(k + 1) + "」の元曲番の指定がありません");
									return;
								}
							}
							int 元曲番;
							if (!int.TryParse(Strings.Trim(ListView1.Items[k].SubItems[1].Text), out 元曲番) || 元曲番 < 1) {
								Interaction.MsgBox("新曲番「" + Conversions.ToString(k + 1) + "」の元曲番が正しくありません");
								return;
							}
							TBL_ARA[TBL_CTR] = (byte)(元曲番 - 1);
							SndTime_TMP = 0;
							if (ListView1.Items[k].SubItems[2].Text == "") {
								ListView1.Items[k].SubItems[2].Text = Strings.Trim(デフォルト時間入力.Text);
								if (デフォルト時間入力.Text == "")
									ListView1.Items[k].SubItems[2].Text = "3:30";
							}
							InfoSPLITOP = new char[] { ':' };
							InfoSPLITDAT = Strings.Trim(ListView1.Items[k].SubItems[2].Text).Split(InfoSPLITOP);
							double 分数 = 0;
							int 秒数 = 0;
							if (InfoSPLITDAT.Length == 1 && !int.TryParse(Strings.Trim(InfoSPLITDAT[0]), out SndTime_TMP)
								|| InfoSPLITDAT.Length == 2 && !(double.TryParse(Strings.Trim(InfoSPLITDAT[0]), out 分数) && int.TryParse(Strings.Trim(InfoSPLITDAT[1]), out 秒数))) {
								Interaction.MsgBox("新曲番「" + Conversions.ToString(k + 1) + "」のプレイ時間が正しくありません");
								return;
							}
							if (InfoSPLITDAT.Length == 2)
								SndTime_TMP = (int)Math.Round(分数 * 60 + 秒数);
							TBL_ARA_H[TBL_CTR] = (byte)(SndTime_TMP / 256);
							TBL_ARA_L[TBL_CTR] = (byte)(SndTime_TMP & 0xFF);
							TBL_CTR = TBL_CTR + 1;
						}
						総曲数表示.Text = Conversions.ToString(TBL_CTR);
						k_1 = Module1.MemComp(NSF_HED, 112, INFO_MEMO, 0, 8);
						if (k_1 != 0)
							NSFFRISTF = 1;
						if (設定位置ボタン１.Checked)
							NSFフリーエリアアドレス = 4096 - (USR_SIZ + (TBL_CTR * 3));
						if (設定位置ボタン２.Checked) {
							NSFフリーエリアアドレス = 0x800;
						}
						if (設定位置ボタン３.Checked) {
							NSFフリーエリアアドレス = 0xC00;
						}
						if (設定位置ボタン４.Checked) {
							NSFフリーエリアアドレス = 0x400;
						}
						Module1.MemCopy2(Module1.NsfSngSeqChgV2, 0, ref NSF_USR, 0, USR_SIZ);
						Module1.MemCopy2(NSF_HED, 0, ref byteNSFファイルヘッダ, 0, USR_SIZ);
						byteNSFファイルヘッダ[6] = (byte)TBL_CTR;
						byteNSFファイルヘッダ[7] = 0x01;
						for (l = 0; l <= 31; l++) {
							byteNSFファイルヘッダ[14 + l] = 0;
						}
						for (l = 0; l <= 31; l++) {
							byteNSFファイルヘッダ[46 + l] = 0;
						}
						for (l = 0; l <= 31; l++) {
							byteNSFファイルヘッダ[78 + l] = 0;
						}
						byte[] 曲名byte;
						int kk;
						曲名byte = Encoding.GetEncoding("sjis").GetBytes(曲名表示入力.Text);
						for (kk = 0; kk <= 曲名byte.Length - 1; kk++) {
							if (kk == 31) {
								break;
							}
							byteNSFファイルヘッダ[14 + kk] = 曲名byte[kk];
						}
						byte[] アーティストbyte;
						アーティストbyte = Encoding.GetEncoding("sjis").GetBytes(アーティスト表示入力.Text);
						for (kk = 0; kk <= アーティストbyte.Length - 1; kk++) {
							if (kk == 31) {
								break;
							}
							byteNSFファイルヘッダ[46 + kk] = アーティストbyte[kk];
						}
						byte[] コピーライトbyte;
						コピーライトbyte = Encoding.GetEncoding("sjis").GetBytes(コピーライト表示入力.Text);
						for (kk = 0; kk <= コピーライトbyte.Length - 1; kk++) {
							if (kk == 31) {
								break;
							}
							byteNSFファイルヘッダ[78 + kk] = コピーライトbyte[kk];
						}
						if (NSFFRISTF == 0) {
							//新規
							if (NSF_LST_ADR + USR_SIZ + TBL_CTR * 3 > 0xFFFF) {
								NSF_INT_NEW_ADR = 0xFF80 - (TBL_CTR * 3);
							} else {
								NSF_INT_NEW_ADR = NSF_LOD_ADR + NSF_SIZ;
							}
							NSFフリーエリアアドレス = NSF_INT_NEW_ADR - NSF_LOD_ADR;
							NSF_SIZ = NSFフリーエリアアドレス + USR_SIZ + TBL_CTR * 3;
							byteNSFファイルヘッダ[10] = (byte)(NSF_INT_NEW_ADR & 0xFF);
							byteNSFファイルヘッダ[11] = (byte)(NSF_INT_NEW_ADR / 0x100);
							byteNSFファイルヘッダ[12] = (byte)(NSF_INT_NEW_ADR + 37 & 0xFF);
							byteNSFファイルヘッダ[13] = (byte)((NSF_INT_NEW_ADR + 37) / 0x100);
							NSF_USR[31] = (byte)(NSF_INT_NEW_ADR + USR_SIZ & 0xFF);
							NSF_USR[32] = (byte)((NSF_INT_NEW_ADR + USR_SIZ) / 0x100);
							NSF_USR[19] = (byte)(NSF_INT_NEW_ADR + USR_SIZ + TBL_CTR & 0xFF);
							NSF_USR[20] = (byte)((NSF_INT_NEW_ADR + USR_SIZ + TBL_CTR) / 0x100);
							NSF_USR[25] = (byte)(NSF_INT_NEW_ADR + USR_SIZ + TBL_CTR * 2 & 0xFF);
							NSF_USR[26] = (byte)((NSF_INT_NEW_ADR + USR_SIZ + TBL_CTR * 2) / 0x100);
							NSF_USR[34] = (byte)(NSF_INT_ADR & 0xFF);
							NSF_USR[35] = (byte)(NSF_INT_ADR / 0x100);
							NSF_USR[116] = (byte)(NSF_INT_NEW_ADR + 36 & 0xFF);
							NSF_USR[117] = (byte)((NSF_INT_NEW_ADR + 36) / 0x100);
							NSF_USR[123] = (byte)(NSF_INT_NEW_ADR & 0xFF);
							NSF_USR[124] = (byte)(NSF_INT_NEW_ADR / 0x100);
							NSF_USR[126] = (byte)(NSF_PLY_ADR & 0xFF);
							NSF_USR[127] = (byte)(NSF_PLY_ADR / 0x100);
							if (連続プレイモードチェック.Checked)
								NSF_USR[93] = 0xEA;
							else
								NSF_USR[93] = 0x60;
							NSF_USR[36] = (byte)TBL_CTR;
							Module1.MemCopy2(TBL_ARA, 0, ref NSF_USR, USR_SIZ, (int)TBL_CTR);
							Module1.MemCopy2(TBL_ARA_H, 0, ref NSF_USR, USR_SIZ + TBL_CTR, (int)TBL_CTR);
							Module1.MemCopy2(TBL_ARA_L, 0, ref NSF_USR, USR_SIZ + (TBL_CTR * 2), (int)TBL_CTR);
							Module1.MemCopy2(NSF_USR, 0, ref NSF_DAT, NSFフリーエリアアドレス, USR_SIZ + TBL_CTR * 3);
							//新規の場合
							fp_out = new FileStream(出力NSFファイルフルネーム, FileMode.Create, FileAccess.Write);
							fp_out.Write(byteNSFファイルヘッダ, 0, USR_SIZ);
							fp_out.Write(NSF_DAT, 0, NSF_SIZ);
							fp_out.Close();
						} else {
							fp_out = new FileStream(出力NSFファイルフルネーム, FileMode.Create, FileAccess.Write);
							PCMアドレス = NSF_INT_ADR;
							PCMページ = PCMアドレス >> 12;
							PCM開始ページ = NSF_HED[112 + (PCMページ - 8)];
							jj = (NSF_LOD_ADR & 0xFFF);
							if (jj != 0)
								jj = 4096 - jj;
							if ((jj == 0))
								jjj = PCM開始ページ * 4096;
							else
								jjj = (PCM開始ページ - 1) * 4096;
							NSF_INT_NEW_ADR = (NSF_INT_ADR & 0xF000) + NSFフリーエリアアドレス;
							NSFフリーエリアアドレス = jj + jjj + NSFフリーエリアアドレス;
							if (NSFフリーエリアアドレス + USR_SIZ + TBL_CTR * 3 > NSF_SIZ) {
								NSF_SIZ = NSFフリーエリアアドレス + USR_SIZ + TBL_CTR * 3;
							}
							NSF_USR[36] = (byte)TBL_CTR;
							byteNSFファイルヘッダ[10] = (byte)(NSF_INT_NEW_ADR & 0xFF);
							byteNSFファイルヘッダ[11] = (byte)(NSF_INT_NEW_ADR / 0x100);
							byteNSFファイルヘッダ[12] = (byte)(NSF_INT_NEW_ADR + 37 & 0xFF);
							byteNSFファイルヘッダ[13] = (byte)((NSF_INT_NEW_ADR + 37) / 0x100);
							NSF_USR[31] = (byte)(NSF_INT_NEW_ADR + USR_SIZ & 0xFF);
							NSF_USR[32] = (byte)((NSF_INT_NEW_ADR + USR_SIZ) / 0x100);
							NSF_USR[19] = (byte)(NSF_INT_NEW_ADR + USR_SIZ + TBL_CTR & 0xFF);
							NSF_USR[20] = (byte)((NSF_INT_NEW_ADR + USR_SIZ + TBL_CTR) / 0x100);
							NSF_USR[25] = (byte)(NSF_INT_NEW_ADR + USR_SIZ + TBL_CTR * 2 & 0xFF);
							NSF_USR[26] = (byte)((NSF_INT_NEW_ADR + USR_SIZ + TBL_CTR * 2) / 0x100);
							NSF_USR[34] = (byte)(NSF_INT_ADR & 0xFF);
							NSF_USR[35] = (byte)(NSF_INT_ADR / 0x100);
							NSF_USR[116] = (byte)(NSF_INT_NEW_ADR + 36 & 0xFF);
							NSF_USR[117] = (byte)((NSF_INT_NEW_ADR + 36) / 0x100);
							NSF_USR[123] = (byte)(NSF_INT_NEW_ADR & 0xFF);
							NSF_USR[124] = (byte)(NSF_INT_NEW_ADR / 0x100);
							NSF_USR[126] = (byte)(NSF_PLY_ADR & 0xFF);
							NSF_USR[127] = (byte)(NSF_PLY_ADR / 0x100);
							if (連続プレイモードチェック.Checked)
								NSF_USR[93] = 0xEA;
							else
								NSF_USR[93] = 0x60;
							Module1.MemCopy2(TBL_ARA, 0, ref NSF_USR, USR_SIZ, (int)TBL_CTR);
							Module1.MemCopy2(TBL_ARA_H, 0, ref NSF_USR, USR_SIZ + TBL_CTR, (int)TBL_CTR);
							Module1.MemCopy2(TBL_ARA_L, 0, ref NSF_USR, USR_SIZ + TBL_CTR * 2, (int)TBL_CTR);
							Module1.MemCopy2(NSF_USR, 0, ref NSF_DAT, NSFフリーエリアアドレス, USR_SIZ + TBL_CTR * 3);
							fp_out.Write(byteNSFファイルヘッダ, 0, USR_SIZ);
							fp_out.Write(NSF_DAT, 0, NSF_SIZ);
							fp_out.Close();
						}
						if (Module1.全リスト作成_SW == 0)
							Interaction.MsgBox("ファイル名「" + 出力NSFファイルフルネーム + "」の書込が終了しました");
					}
				}
			}
		}
		private void 入力NSFファイル名_DragDrop(object sender, DragEventArgs e)
		{
			NewLateBinding.LateSet(sender, null, "text", new object[1] {
				((string[])e.Data.GetData(DataFormats.FileDrop))[0]
			}, null, null);
		}

		private void 入力NSFファイル名_DragEnter(object sender, DragEventArgs e)
		{
			if (e.Data.GetDataPresent(DataFormats.FileDrop))
				e.Effect = DragDropEffects.Copy;
		}

		private void 出力NSFファイル名_DragDrop(object sender, DragEventArgs e)
		{
			NewLateBinding.LateSet(sender, null, "text", new object[1] {
				((string[])e.Data.GetData(DataFormats.FileDrop))[0]
			}, null, null);

		}


		private void 出力NSFファイル名_DragEnter(object sender, DragEventArgs e)
		{
			if (e.Data.GetDataPresent(DataFormats.FileDrop)) {
				e.Effect = DragDropEffects.Copy;
			}
		}

		private void Label13_Click(object sender, EventArgs e)
		{
		}

		private void 一括設定ボタン_Click(object sender, EventArgs e)
		{
			int k;
			string[] 文字割;
			string 文字;
			int 数字;
			if ((曲順設定入力.Text == "")) {
				Interaction.MsgBox("曲順設定入力でオリジナル曲番をカンマ(,)で区切って順に指定して下さい");
				return;
			}
			曲順設定入力.Text = Strings.Trim(曲順設定入力.Text);
			文字割 = 曲順設定入力.Text.Split(',');
			if (文字割.Length == 0) {
				Interaction.MsgBox("曲順設定入力でオリジナル曲番をカンマ(,)で区切って順に指定して下さい");
				return;
			}
			if (文字割.Length > ListView1.Items.Count) {
				Interaction.MsgBox("曲番の数が多すぎます(最大" + Conversions.ToString(ListView1.Items.Count) + ")");
				return;
			}
			for (k = 0; k <= 文字割.Length - 1; k++) {
				文字 = Strings.Trim(文字割[k]);
				数字 = 0;
				if ((int.TryParse(文字, out 数字))) {
					ListView1.Items[k].SubItems[1].Text = 文字;
					if ((ListView1.Items[k].SubItems[2].Text == "") && (デフォルト時間入力.Text != ""))
						ListView1.Items[k].SubItems[2].Text = デフォルト時間入力.Text;
				} else {
					Interaction.MsgBox("数値でない文字があります「" + 文字 + "」");
					return;
				}
			}
			for (k = 文字割.Length; k <= ListView1.Items.Count - 1; k++) {
				ListView1.Items[k].SubItems[1].Text = "";
			}
			Module1.リストビュー２色設定(ListView1, Color.Aquamarine, Color.LightYellow);
		}
		private void 入力NSFファイル名_DragDrop1(object sender, DragEventArgs e)
		{
			NewLateBinding.LateSet(sender, null, "text", new object[1] {
				((string[])e.Data.GetData(DataFormats.FileDrop))[0]
			}, null, null);
		}
		private void 入力NSFファイル名_DragEnter1(object sender, DragEventArgs e)
		{
			if (e.Data.GetDataPresent(DataFormats.FileDrop))
				e.Effect = DragDropEffects.Copy;
		}
		private void 曲番リスト情報取得ボタン_Click(object sender, EventArgs e)
		{
			// 曲番リスト情報取得
			// ＮＳＦファイル読込
			int j;
			byte[] NSF_HED, NSF_DAT;
			NSF_HED = new byte[USR_SIZ];
			NSF_DAT = new byte[1048576];
			int hensu1int, hensu2int, hensu4int, hensu7int;
			byte[] HENSU1BYTE, HENSU2BYTE, HENSU3BYTE;
			var hensu1 = new byte[65];
			var hensu2 = new byte[65];
			var hensu3 = new byte[65];
			string InfoF, 比較内文字列;
			if (出力NSFファイル名.Text == "") {
				Interaction.MsgBox("出力NSFファイル名が指定されていないので取得できません");
				return;
			}
			if (出力NSFファイル名.Text.Length < 4)
				出力NSFファイル名.Text = 出力NSFファイル名.Text + ".nsf";
			InfoF = Strings.Mid(出力NSFファイル名.Text, 出力NSFファイル名.Text.Length - 3);
			比較内文字列 = ".nsf";
			hensu7int = Strings.StrComp(InfoF, 比較内文字列, CompareMethod.Text);
			if (hensu7int != 0)
				出力NSFファイル名.Text = 出力NSFファイル名.Text + ".nsf";
			InfoF = System.IO.Path.GetFullPath(出力NSFファイル名.Text);
			if (!File.Exists(InfoF)) {
				Interaction.MsgBox("出力NSFファイル名が見つからないので取得できません");
			} else {
				FileStream fp_in;
				fp_in = new FileStream(InfoF, FileMode.Open, FileAccess.Read);//入力NSFを読込
				fp_in.Read(NSF_HED, 0, USR_SIZ);
				fp_in.Read(NSF_DAT, 0, 1048576);
				fp_in.Close();
				hensu2int = NSF_HED[6];
				hensu4int = NSF_HED[8] + NSF_HED[9] * 256;
				hensu1int = NSF_HED[10] + NSF_HED[11] * 256;
				hensu7int = hensu1int - hensu4int;
				if (NSF_DAT[hensu7int + 36] == hensu2int) {
					Module1.MemCopy2(NSF_DAT, hensu7int + USR_SIZ, ref hensu1, 0, hensu2int);
					Module1.MemCopy2(NSF_DAT, hensu7int + USR_SIZ + hensu2int, ref hensu2, 0, hensu2int);
					Module1.MemCopy2(NSF_DAT, hensu7int + USR_SIZ + hensu2int * 2, ref hensu3, 0, hensu2int);
					HENSU1BYTE = hensu1;
					HENSU2BYTE = hensu2;
					HENSU3BYTE = hensu3;
					for (j = 0; j <= hensu2int - 1; j++) {
						ListView1.Items[j].SubItems[1].Text = Conversions.ToString(HENSU1BYTE[j] + 1);
						hensu1int = 0;
						hensu1int = (HENSU2BYTE[j] * 256) + HENSU3BYTE[j];
						ListView1.Items[j].SubItems[2].Text = Conversions.ToString((hensu1int / 60)) + ":" + Conversions.ToString((hensu1int % 60));
					}
				} else {
					Interaction.MsgBox(出力NSFファイル名.Text + "には情報は見つかりません");
				}
			}
		}

		private void 行追加ToolStripMenuItem_Click(object sender, EventArgs e)
		{
			// 新規行作成
			int j, i;
			var lvi = new string[3] {
				Strings.Format(0, "0#"),
				"",
				""
			};
			ListViewItem lvi_NEW;
			for (j = 0; j <= ListView1.Items.Count - 1; j++) {
				if ((ListView1.Items[j].Selected)) {
					lvi[0] = Strings.Format(j, "0#");
					lvi[1] = "";
					lvi[2] = "";
					lvi_NEW = new ListViewItem(lvi);
					ListView1.Items.Insert(j, lvi_NEW);
					ListView1.Select();
					ListView1.Items[64].Remove();
					for (i = 0; i <= 63; i++) {
						ListView1.Items[i].SubItems[0].Text = Strings.Format(i + 1, "0#");
					}
					Module1.リストビュー２色設定(ListView1, Color.Aquamarine, Color.LightYellow);
					break;
				}
			}
		}

		private void 行削除ToolStripMenuItem_Click(object sender, EventArgs e)
		{
			int j, i;
			var lvi = new string[4];
			for (j = 0; j <= ListView1.Items.Count - 1; j++) {
				if ((ListView1.Items[j].Selected)) {
					// 削除行
					ListView1.Items[j].Remove();
					lvi[0] = Strings.Format(j + 1, "0#");
					lvi[1] = "";
					lvi[2] = "";
					lvi[3] = "";
					ListView1.Items.Add(new ListViewItem(lvi));
					for (i = 0; i <= 63; i++) {
						ListView1.Items[i].SubItems[0].Text = Strings.Format(i + 1, "0#");
					}
					Module1.リストビュー２色設定(ListView1, Color.Aquamarine, Color.LightYellow);
					break;
				}
			}
		}
		private void ListView1_DragDrop(object sender, DragEventArgs e)
		{
			if ((Module1.マウス下 == 1)) {
				Module1.ドラッグ送信 = 1;
				Point drop = ListView1.PointToClient(new Point(e.X, e.Y));
				ListView1_MouseUp(ListView1, new MouseEventArgs(MouseButtons.Left, 1, drop.X, drop.Y, 0));
			}
		}
		private void ListView1_DragEnter(object sender, DragEventArgs e)
		{
			if (e.Data.GetDataPresent(DataFormats.FileDrop)) {
				e.Effect = DragDropEffects.Copy;
			}
		}

		private void ListView1_ItemDrag(object sender, ItemDragEventArgs e)
		{
			int j;
			DataObject data;
			j = Conversions.ToInteger(NewLateBinding.LateGet(e.Item, null, "Index", new object[0], null, null, null));
			string[] docs = {
				ListView1.Items[j].SubItems[0].Text + "," + ListView1.Items[j].SubItems[1].Text + "," + ListView1.Items[j].SubItems[2].Text
			};

			Module1.ドラッグ送信番号 = Conversions.ToInteger(NewLateBinding.LateGet(e.Item, null, "Index", new object[0], null, null, null));
			Module1.ドラッグ送信 = 0;
            Timer2.Enabled = true;
			data = new DataObject(DataFormats.FileDrop, docs);
			ListView1.DoDragDrop(data, DragDropEffects.All);
		}
		private void ListView1_MouseClick(object sender, MouseEventArgs e)
		{
			int hensu1int = default, j;
			string hensu1, hensu2 = null;
			if ((Module1.mouse_right == 1))
				return;
			hensu1 = "";
			foreach (ListViewItem lvi in ListView1.SelectedItems) {
				hensu1 = lvi.SubItems[1].Text;
				hensu2 = lvi.SubItems[2].Text;
				hensu1int = lvi.Index;
			}
			string[] SPLIT_DAT = Interaction.InputBox("新曲番「" + Conversions.ToString(hensu1int + 1) + "」に対するNSFの元(オリジナル)曲番とプレイ時間(分:秒)をカンマで区切って入力して下さい", "オリジナル曲番設定", hensu1 + "," + hensu2).Split(',');
			if (SPLIT_DAT.Length == 1 && SPLIT_DAT[0] == "") {
				return;
			}
			if (SPLIT_DAT.Length > 2)
				Interaction.MsgBox("カンマが多すぎます");
			else {
				for (j = 1; j <= SPLIT_DAT.Length; j++) {
					ListView1.Items[hensu1int].SubItems[j].Text = Strings.Trim(SPLIT_DAT[j - 1]);
				}
			}
		}

		private void ListView1_MouseDown(object sender, MouseEventArgs e)
		{
			Module1.mouse_right = 0;
			Module1.mouse_left = 0;
			if (e.Button == MouseButtons.Right)
				Module1.mouse_right = 1;
			if (e.Button == MouseButtons.Left)
				Module1.mouse_left = 1;
			Module1.マウス右 = 0;
			Module1.マウス下 = 1;
			if (e.Button == MouseButtons.Right)
				Module1.マウス右 = 1;
			if (e.X < 16)
				Module1.マウス右 = 1;
		}

		private void ListView1_MouseMove(object sender, MouseEventArgs e)
		{
		}

		private void ListView1_MouseUp(object sender, MouseEventArgs e)
		{
			int j;
			ListViewItem NEW_ITEM, lvi;
			Module1.マウス下 = 0;
			Timer2.Enabled = false;
			if (Module1.ドラッグ送信 == 1) {
				lvi = (ListViewItem)NewLateBinding.LateGet(sender, null, "GetItemAt", new object[] {
					e.X,
					e.Y
				}, null, null, null);
				if (lvi != null) {
					Module1.ドラッグ受信番号 = lvi.Index;
				} else {
					Module1.ドラッグ受信番号 = ListView1.Items.Count;
				}
				Module1.ドラッグ送信 = 0;
				if (Module1.ドラッグ受信番号 == Module1.ドラッグ送信番号) {
					return;
				}
				int k;
				k = 0;
				if ((Module1.ドラッグ受信番号 < Module1.ドラッグ送信番号))
					k = Module1.ドラッグ受信番号;
				else {
					k = Module1.ドラッグ受信番号 - 1;
				}
				NEW_ITEM = ListView1.Items[Module1.ドラッグ送信番号];
				ListView1.Items.Remove(NEW_ITEM);
				if (Module1.ドラッグ受信番号 < ListView1.Items.Count) {
					ListView1.Items.Insert(k, NEW_ITEM);
				} else {
					ListView1.Items.Add(NEW_ITEM);
				}
				for (j = 0; j <= ListView1.Items.Count - 1; j++) {
					ListView1.Items[j].SubItems[0].Text = Strings.Format(j + 1, "000");
				}
			}
		}

		private void 行削除ToolStripMenuItem_MouseDown(object sender, MouseEventArgs e)
		{

		}

		private void プレイリストから読込ボタン_Click(object sender, EventArgs e)
		{
			string InfoS;
			int p;
			Encoding EncodeS = Encoding.GetEncoding(65001);
			var kkk = "bbb.pls";
			if (!File.Exists(kkk)) {
				Interaction.MsgBox("「" + kkk + "」が見つかりません");
				return;
			}
			StreamReader infoLoad = new StreamReader(kkk, EncodeS);
			int k;
			k = 0;
			while (infoLoad.Peek() >= 0) {
				InfoS = infoLoad.ReadLine();
				p = Microsoft.VisualBasic.Strings.InStr(InfoS, "::NSF", Microsoft.VisualBasic.CompareMethod.Text);
				if (p > 0) {
					var dd = Microsoft.VisualBasic.Strings.Mid(InfoS, p + 6, InfoS.Length - (p + 5));
					string[] SPLIT_DAT;
					SPLIT_DAT = Microsoft.VisualBasic.Strings.Split(dd, ",", -1, Microsoft.VisualBasic.CompareMethod.Text);
					ListView1.Items[k].SubItems[1].Text = Strings.Trim(SPLIT_DAT[0]);
					ListView1.Items[k].SubItems[2].Text = Strings.Trim(SPLIT_DAT[2]);
					ListView1.Items[k].SubItems[3].Text = Strings.Trim(SPLIT_DAT[1]);
					k = k + 1;
				}
			}
			総曲数表示.Text = Conversions.ToString(k);
			infoLoad.Close();
		}

		private void プレイリストへ書込ボタン_Click(object sender, EventArgs e)
		{
			int k;
			StreamWriter infoWrite;
			Encoding EncodeS = Encoding.GetEncoding(65001);//UTF-8
			var kkk = "CCC.pls";
			infoWrite = new StreamWriter(kkk, false, EncodeS);
			k = 0;
			infoWrite.WriteLine("[playlist]");
			infoWrite.WriteLine("NumberOfEntries=" + 総曲数表示.Text);
			int kk;
			for (kk = 0; kk <= int.Parse(総曲数表示.Text) - 1; kk++) {
				infoWrite.WriteLine("file" + Conversions.ToString(k + 1) + "=" + 出力NSFファイル名.Text + "::NSF," + ListView1.Items[k].SubItems[1].Text + "," + ListView1.Items[k].SubItems[3].Text + "," + ListView1.Items[k].SubItems[2].Text);
				k = k + 1;
			}
			infoWrite.Close();
		}

		private void 出力NSFファイル名_MouseDown(object sender, MouseEventArgs e)
		{
			// 出力NSFファイル名のドラッグ処理
			DataObject data;
			int p;
			string InfoF, 比較内文字列;
			var d = "";
			if (出力NSFファイル名.Text.Length < 4)
				出力NSFファイル名.Text = 出力NSFファイル名.Text + ".nsf";
			InfoF = Strings.Mid(出力NSFファイル名.Text, 出力NSFファイル名.Text.Length - 3);
			比較内文字列 = ".nsf";
			p = Strings.StrComp(InfoF, 比較内文字列, CompareMethod.Text);
			if ((p != 0))
				出力NSFファイル名.Text = 出力NSFファイル名.Text + ".nsf";
			d = System.IO.Path.GetFullPath(出力NSFファイル名.Text);
			string[] docs = {
				d
			};
			data = new DataObject(DataFormats.FileDrop, docs);
			object[] args = {
				data,
				DragDropEffects.Copy
			};
			object[] obj_args = args;
			bool[] array_temp_init = {
				true,
				false
			};
			bool[] Copy_Back = array_temp_init;
			NewLateBinding.LateCall(sender, null, "DoDragDrop", obj_args, null, null, Copy_Back, true);
			if (Copy_Back[0])
				data = (DataObject)Conversions.ChangeType(obj_args[0], typeof(DataObject));
		}

		private void 入力NSFファイル名_MouseDown(object sender, MouseEventArgs e)
		{
			// 入力NSFファイル名のドラッグ処理
			DataObject data;
			int p;
			string InfoF, 比較内文字列;
			var d = "";
			if (入力NSFファイル名.Text.Length < 4)
				入力NSFファイル名.Text = 入力NSFファイル名.Text + ".nsf";
			InfoF = Strings.Mid(入力NSFファイル名.Text, 入力NSFファイル名.Text.Length - 3);
			比較内文字列 = ".nsf";
			p = Strings.StrComp(InfoF, 比較内文字列, CompareMethod.Text);
			if ((p != 0))
				入力NSFファイル名.Text = 入力NSFファイル名.Text + ".nsf";
			d = System.IO.Path.GetFullPath(入力NSFファイル名.Text);
			string[] docs = {
				d
			};
			data = new DataObject(DataFormats.FileDrop, docs);
			object[] args = {
				data,
				DragDropEffects.Copy
			};
			object[] obj_args = args;
			bool[] array_temp_init = {
				true,
				false
			};
			bool[] Copy_Back = array_temp_init;
			NewLateBinding.LateCall(sender, null, "DoDragDrop", obj_args, null, null, Copy_Back, true);
			if (Copy_Back[0])
				data = (DataObject)Conversions.ChangeType(obj_args[0], typeof(DataObject));
		}

		private void 一括設定ボタン_KeyDown(object sender, KeyEventArgs e)
		{
			// Enter KEY
			if ((e.KeyData == Keys.Return))
				一括設定ボタン_Click(sender, e);
		}

		private void クリアボタン_Click(object sender, EventArgs e)
		{
			int j;
			for (j = 0; j <= ListView1.Items.Count - 1; j++) {
				ListView1.Items[j].SubItems[1].Text = "";
				ListView1.Items[j].SubItems[2].Text = "";
			}
		}
	}
}

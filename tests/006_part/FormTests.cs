/*
 * Drives the form end to end under Mono through reflection, with a real command line, real buttons
 * and real output files. Dialogs answers modal boxes from a timer. MakeNsf builds a four-song
 * tune, and Write sets an order and mode and then reads back the NSF the form writes. Cpu runs the
 * written driver to check which song plays and for how long. Parallel runs are disabled because
 * the tests share the temp folder, the static settings and the process's main arguments.
 */
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Configuration;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Text;
using System.Windows.Forms;
using Xunit;
using Form3 = ＮＳＦ曲番変更とプレイ時間設定.ＮＳＦ曲番変更とプレイ時間設定;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

/// <summary>Answers the modal dialogs (MsgBox, InputBox) from the form's own message loop and keeps their texts.</summary>
class Dialogs : IDisposable
{
	/// <summary>
	/// Each modal form's private msgbox_text if it has one, otherwise its title, in the order the
	/// boxes appeared.
	/// </summary>
	public readonly List<string> Texts = new List<string>();
	/// <summary>
	/// A string is typed into the dialog's first TextBox and then answered with OK. A DialogResult
	/// is used as is, and an empty queue answers OK.
	/// </summary>
	public readonly Queue<object> Answers = new Queue<object>();
	/// <summary>
	/// A Windows Forms timer ticks on the UI thread, so it keeps firing inside a modal box's own
	/// message loop; every 30 ms is often enough that a box is closed soon after it opens.
	/// </summary>
	readonly Timer timer = new Timer { Interval = 30, Enabled = true };

	public Dialogs()
	{
		timer.Tick += (s, e) => {
			// The list is snapshotted with ToArray because closing a form changes OpenForms during
			// the loop.
			foreach (var f in Application.OpenForms.Cast<Form>().Where(f => f.Modal).ToArray()) {
				var text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance);
				Texts.Add(text != null ? (string)text.GetValue(f) : f.Text);
				var answer = Answers.Count > 0 ? Answers.Dequeue() : DialogResult.OK;
				if (answer is string typed) {
					Controls(f).OfType<TextBox>().First().Text = typed;
					answer = DialogResult.OK;
				}
				// Setting DialogResult on a modal form closes it and returns that value from
				// ShowDialog.
				f.DialogResult = (DialogResult)answer;
			}
		};
	}

	/// <summary>
	/// Walks the control tree depth first, each parent before its children.
	/// </summary>
	public static IEnumerable<Control> Controls(Control c) => c.Controls.Cast<Control>().SelectMany(x => new[] { x }.Concat(Controls(x)));
	/// <summary>
	/// First throws if no control of that type carries the name, which makes a missing control fail
	/// the test.
	/// </summary>
	public static T Find<T>(Control form, string name) where T : Control => Controls(form).OfType<T>().First(x => x.Name == name);
	public void Dispose() => timer.Dispose();
}

public class FormTests
{
	/// <summary>
	/// All tests share this folder, so in.nsf and out.nsf are overwritten by each one.
	/// </summary>
	readonly string dir = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "006test")).FullName;

	/// <summary>An NSF of 4 songs at $8000: init stores A in $0300, play counts frames in $0301.</summary>
	string MakeNsf()
	{
		// Header per the NSF layout: version 1, 4 songs, start song 1, load and init at $8000,
		// play at $8004, title at offset 14 and artist at 46. The 8 code bytes after it are STA
		// $0300 / RTS and INC $0301 / RTS.
		var h = new byte[128];
		Encoding.ASCII.GetBytes("NESM\x1a").CopyTo(h, 0);
		h[5] = 1; h[6] = 4; h[7] = 1; h[9] = 0x80; h[11] = 0x80; h[12] = 4; h[13] = 0x80;
		Encoding.ASCII.GetBytes("Title").CopyTo(h, 14);
		Encoding.ASCII.GetBytes("Artist").CopyTo(h, 46);
		var file = Path.Combine(dir, "in.nsf");
		File.WriteAllBytes(file, h.Concat(new byte[] { 0x8D, 0x00, 0x03, 0x60, 0xEE, 0x01, 0x03, 0x60 }).ToArray());
		return file;
	}

	/// <summary>
	/// MySettings is internal, so the shared instance is fetched by reflection.
	/// </summary>
	static object Settings => typeof(Form3).Assembly.GetType("ＮＳＦ曲番変更とプレイ時間設定.My.MySettings").GetProperty("Default").GetValue(null);

	/// <summary>
	/// A Mono runtime function, resolved inside the running process, that sets the arguments that
	/// Environment.GetCommandLineArgs returns.
	/// </summary>
	[DllImport("__Internal")]
	static extern int mono_runtime_set_main_args(int argc, string[] argv);

	/// <summary>Starts the form with the program's command line: its exe, then the arguments.</summary>
	static Form3 Start(params string[] args)
	{
		// Element 0 is the program path, in the same shape as a real process's argument list.
		var argv = new[] { typeof(Form3).Assembly.Location }.Concat(args).ToArray();
		mono_runtime_set_main_args(argv.Length, argv);
		var project = typeof(Form3).Assembly.GetType("ＮＳＦ曲番変更とプレイ時間設定.My.MyProject");
		var app = project.GetField("Application").GetValue(null);
		// The application object is never Run here, so its non-public command line is set directly
		// to the bare arguments, without the exe.
		app.GetType().GetProperty("InternalCommandLine", BindingFlags.Instance | BindingFlags.NonPublic).SetValue(app, new ReadOnlyCollection<string>(args));
		var form = new Form3();
		form.Show();
		return form;
	}

	static ListView Rows(Form form) => Dialogs.Find<ListView>(form, "ListView1");
	/// <summary>
	/// Private handlers are invoked by name; an exception they throw arrives wrapped in
	/// TargetInvocationException.
	/// </summary>
	static void Call(Form form, string handler, params object[] args) =>
		typeof(Form3).GetMethod(handler, BindingFlags.Instance | BindingFlags.NonPublic).Invoke(form, args);

	/// <summary>
	/// The old output is deleted first so that ReadAllBytes fails instead of reading a stale file
	/// when the form writes nothing. The bulk set comes before the checkbox, so the order replaces
	/// the whole list before the write.
	/// </summary>
	byte[] Write(Form form, string order, bool continuous)
	{
		var output = Path.Combine(dir, "out.nsf");
		File.Delete(output);
		Dialogs.Find<TextBox>(form, "曲順設定入力").Text = order;
		Dialogs.Find<Button>(form, "一括設定ボタン").PerformClick();
		Dialogs.Find<CheckBox>(form, "連続プレイモードチェック").Checked = continuous;
		Dialogs.Find<TextBox>(form, "出力NSFファイル名").Text = output;
		Dialogs.Find<Button>(form, "出力NSFファイル名作成ボタン").PerformClick();
		return File.ReadAllBytes(output);
	}

	[Fact]
	public void StartTakesTheNsfAndADefaultTime()
	{
		((ApplicationSettingsBase)Settings)["デフォルト時間入力"] = "";
		using (var form = Start(MakeNsf())) {
			// MakeNsf rewrites the same file and returns the same path.
			Assert.Equal(MakeNsf(), Dialogs.Find<TextBox>(form, "入力NSFファイル名").Text);
			Assert.Equal("3:30", Dialogs.Find<TextBox>(form, "デフォルト時間入力").Text);
			Assert.Equal(64, Rows(form).Items.Count);
		}
	}

	[Fact]
	public void WritesTheDriverWithTheMapAndTimesAndReadsThemBack()
	{
		using (var dialogs = new Dialogs())
		using (var form = Start(MakeNsf())) {
			// 1:05 is 65 seconds, the value expected for each song at the end of the driver.
			Dialogs.Find<TextBox>(form, "デフォルト時間入力").Text = "1:05";
			var nsf = Write(form, "3,1", true);
			const int NEW = 0x8008, at = 128 + 8;
			// The order 3,1 makes 2 songs, starting at song 1.
			Assert.Equal(new byte[] { 2, 1 }, new[] { nsf[6], nsf[7] });
			Assert.Equal("Title", Encoding.ASCII.GetString(nsf, 14, 5));
			// Init now points at the driver, $8008 (NEW), just after the tune's 8 bytes, and play
			// at $802D.
			Assert.Equal(new byte[] { 0x08, 0x80, 0x2D, 0x80 }, nsf.Skip(10).Take(4));
			// The driver opens with STA $7FFC.
			Assert.Equal(new byte[] { 0x8D, 0xFC, 0x7F }, nsf.Skip(at).Take(3));
			Assert.Equal(new byte[] { 0x8A, 0x80 }, nsf.Skip(at + 19).Take(2));
			Assert.Equal(new byte[] { 0x8C, 0x80 }, nsf.Skip(at + 25).Take(2));
			// 4C 00 80 is JMP $8000, into the tune's own init.
			Assert.Equal(new byte[] { 0x88, 0x80, 0x4C, 0x00, 0x80, 2 }, nsf.Skip(at + 31).Take(6));
			// 0xEA is the NOP expected at this spot when continuous mode is on.
			Assert.Equal(0xEA, nsf[at + 93]);
			Assert.Equal(new byte[] { (NEW + 36) & 255, 0x80 }, nsf.Skip(at + 116).Take(2));
			// 4C 04 80 is JMP $8004, into the tune's own play routine.
			Assert.Equal(new byte[] { 0x08, 0x80, 0x4C, 0x04, 0x80 }, nsf.Skip(at + 123).Take(5));
			// From driver offset 128 the file ends with 2, 0, 0, 0 and then one time byte per
			// song.
			Assert.Equal(new byte[] { 2, 0, 0, 0, 65, 65 }, nsf.Skip(at + 128));

			Dialogs.Find<Button>(form, "クリアボタン").PerformClick();
			Assert.Equal("", Rows(form).Items[0].SubItems[1].Text);
			Dialogs.Find<Button>(form, "曲番リスト情報取得ボタン").PerformClick();
			// Seconds come back without zero padding: 65 seconds reads as 1:5.
			Assert.Equal(new[] { "3", "1:5", "1", "1:5" }, Rows(form).Items.Cast<ListViewItem>().Take(2).SelectMany(r => new[] { r.SubItems[1].Text, r.SubItems[2].Text }));
		}
	}

	[Fact]
	public void ABulkSetReplacesTheWholeOrderAndBadRowsAreRefused()
	{
		using (var dialogs = new Dialogs())
		using (var form = Start(MakeNsf())) {
			Write(form, "1,2,3,4", true);
			// This time survives the next bulk set and comes out as the byte 1 in the first time
			// slot, at driver offset 132.
			Rows(form).Items[0].SubItems[2].Text = "0.01:00";
			var nsf = Write(form, "3,1", true);
			Assert.Equal(2, nsf[6]);
			Assert.Equal(1, nsf[128 + 8 + 128 + 4]);

			// 65 entries are one past the 64-row limit, so the bulk set is refused with a message.
			Dialogs.Find<TextBox>(form, "曲順設定入力").Text = string.Join(",", Enumerable.Repeat("1", 65));
			Dialogs.Find<Button>(form, "一括設定ボタン").PerformClick();
			Assert.Equal("曲番の数が多すぎます(最大64)", dialogs.Texts.Last());

			var output = Path.Combine(dir, "out.nsf");
			File.Delete(output);
			// A bad song number and then a bad time are each refused, each with its own message,
			// and neither press writes a file.
			Rows(form).Items[0].SubItems[1].Text = "x";
			Dialogs.Find<Button>(form, "出力NSFファイル名作成ボタン").PerformClick();
			Rows(form).Items[0].SubItems[1].Text = "3";
			Rows(form).Items[0].SubItems[2].Text = "abc";
			Dialogs.Find<Button>(form, "出力NSFファイル名作成ボタン").PerformClick();
			Assert.Equal(new[] { "新曲番「1」の元曲番が正しくありません", "新曲番「1」のプレイ時間が正しくありません" }, dialogs.Texts.Skip(dialogs.Texts.Count - 2));
			Assert.False(File.Exists(output));
		}
	}

	[Fact]
	public void EditsTheListByClickEnterAndContextMenu()
	{
		using (var dialogs = new Dialogs())
		using (var form = Start(MakeNsf())) {
			var rows = Rows(form);
			rows.Items[1].Selected = true;
			// The click opens an input box for the selected row; "4,0:07" fills both its song and
			// its time.
			dialogs.Answers.Enqueue("4,0:07");
			Call(form, "ListView1_MouseClick", rows, new MouseEventArgs(MouseButtons.Left, 1, 20, 20, 0));
			Assert.Equal(new[] { "4", "0:07" }, new[] { rows.Items[1].SubItems[1].Text, rows.Items[1].SubItems[2].Text });
			dialogs.Answers.Enqueue(DialogResult.Cancel);
			Call(form, "ListView1_MouseClick", rows, new MouseEventArgs(MouseButtons.Left, 1, 20, 20, 0));
			Assert.Equal(new[] { "4", "0:07" }, new[] { rows.Items[1].SubItems[1].Text, rows.Items[1].SubItems[2].Text });

			Dialogs.Find<TextBox>(form, "曲順設定入力").Text = "2, 3";
			// Return on the bulk-set button does what a click does, and the space after the comma
			// is accepted.
			Call(form, "一括設定ボタン_KeyDown", null, new KeyEventArgs(Keys.Return));
			Assert.Equal(new[] { "2", "3" }, new[] { rows.Items[0].SubItems[1].Text, rows.Items[1].SubItems[1].Text });

			rows.Items[0].Selected = true;
			Call(form, "行追加ToolStripMenuItem_Click", null, EventArgs.Empty);
			// A row added above the selection pushes the rest down while the list stays at 64
			// rows.
			Assert.Equal(new[] { "", "2", "3" }, rows.Items.Cast<ListViewItem>().Take(3).Select(r => r.SubItems[1].Text));
			Assert.Equal(64, rows.Items.Count);
			// Only row 0 stays selected, so just that one row is deleted.
			rows.Items[1].Selected = false;
			rows.Items[0].Selected = true;
			Call(form, "行削除ToolStripMenuItem_Click", null, EventArgs.Empty);
			Assert.Equal(new[] { "2", "3" }, rows.Items.Cast<ListViewItem>().Take(2).Select(r => r.SubItems[1].Text));
			Assert.Equal(64, rows.Items.Count);
		}
	}

	[Fact]
	public void ADraggedRowMovesToWhereItIsDropped()
	{
		using (var form = Start(MakeNsf())) {
			var rows = Rows(form);
			for (int i = 0; i < 3; i++) rows.Items[i].SubItems[1].Text = (i + 1).ToString();
			// The press lands 2 pixels inside row 0, the row that is then dragged.
			Call(form, "ListView1_MouseDown", rows, new MouseEventArgs(MouseButtons.Left, 1, 30, rows.Items[0].Bounds.Y + 2, 0));
			// The button's release, queued first, ends Mono's drag loop; the drop on row 3 follows.
			var xplat = typeof(Control).Assembly.GetType("System.Windows.Forms.XplatUI");
			var msg = xplat.Assembly.GetType("System.Windows.Forms.Msg");
			xplat.GetMethod("PostMessage", BindingFlags.Static | BindingFlags.NonPublic, null, new[] { typeof(IntPtr), msg, typeof(IntPtr), typeof(IntPtr) }, null)
				.Invoke(null, new[] { rows.Handle, Enum.ToObject(msg, 0x202), IntPtr.Zero, IntPtr.Zero });
			// ItemDrag starts the drag and returns once the posted release ends the loop; DragDrop
			// then takes screen coordinates.
			Call(form, "ListView1_ItemDrag", rows, new ItemDragEventArgs(MouseButtons.Left, rows.Items[0]));
			var drop = rows.PointToScreen(new System.Drawing.Point(30, rows.Items[2].Bounds.Y + 2));
			Call(form, "ListView1_DragDrop", rows, new DragEventArgs(null, 0, drop.X, drop.Y, DragDropEffects.Copy, DragDropEffects.Copy));
			// Dropping row 0's "1" on the third row leaves the rows as 2, 1, 3.
			Assert.Equal(new[] { "2", "1", "3" }, rows.Items.Cast<ListViewItem>().Take(3).Select(r => r.SubItems[1].Text));
		}
	}

	[Theory]
	[InlineData(true)]
	[InlineData(false)]
	public void TheDriverPlaysTheMappedSongForItsTime(bool continuous)
	{
		byte[] nsf;
		using (var dialogs = new Dialogs())
		using (var form = Start(MakeNsf())) {
			// 0:02 is 2 seconds, 120 play calls at 60 per second.
			Dialogs.Find<TextBox>(form, "デフォルト時間入力").Text = "0:02";
			nsf = Write(form, "3,1", continuous);
		}
		var cpu = new Cpu();
		// The body goes to $8000, the load address in the header.
		Array.Copy(nsf, 128, cpu.Memory, 0x8000, nsf.Length - 128);
		// A is 0, the first new song, which the driver maps to the tune's song 3, stored as 2 at
		// $0300.
		cpu.Call(nsf[10] | nsf[11] << 8, 0);
		Assert.Equal(2, cpu.Memory[0x300]);
		// Any nonzero value works here; the test only checks whether the driver clears it.
		cpu.Memory[0x4015] = 0x0F;
		for (int frame = 0; frame < 120; frame++) cpu.Call(nsf[12] | nsf[13] << 8, 0);
		// Through frame 120 the tune plays every call, and $4015 is left alone.
		Assert.Equal(new byte[] { 2, 120, 0x0F }, new[] { cpu.Memory[0x300], cpu.Memory[0x301], cpu.Memory[0x4015] });
		cpu.Call(nsf[12] | nsf[13] << 8, 0);
		// Call 121 clears $4015. In continuous mode it starts the next song (the tune's song 1,
		// stored as 0) and plays that frame; otherwise it stops calling the tune, and the counter
		// stays at 120.
		Assert.Equal(new byte[] { (byte)(continuous ? 0 : 2), (byte)(continuous ? 121 : 120), 0 }, new[] { cpu.Memory[0x300], cpu.Memory[0x301], cpu.Memory[0x4015] });
		cpu.Call(nsf[12] | nsf[13] << 8, 0);
		// Continuous play keeps counting; a stopped song stays silent at 120.
		Assert.Equal(continuous ? 122 : 120, cpu.Memory[0x301]);
	}

	[Fact]
	public void SettingsComeBackAfterSaving()
	{
		// Uses the real settings file under the user's application-data folder.
		var settings = (ApplicationSettingsBase)Settings;
		settings["出力NSFファイル名"] = "/music/出力.nsf";
		settings.Save();
		settings["出力NSFファイル名"] = "";
		// Reload drops the blank value in memory and reads the saved one back from the file.
		settings.Reload();
		Assert.Equal("/music/出力.nsf", settings["出力NSFファイル名"]);
	}
}

/// <summary>Just the 6502 instructions that the driver and the test's tune use.</summary>
class Cpu
{
	/// <summary>
	/// 64 KB address space; the stack lives at $0100-$01FF.
	/// </summary>
	public readonly byte[] Memory = new byte[0x10000];
	/// <summary>
	/// Registers persist between calls, and only the Z and C flags are modelled.
	/// </summary>
	int a, x, y, pc, sp = 0xFF;
	bool z, c;

	/// <summary>
	/// Little-endian, so bytes 04 80 read as $8004.
	/// </summary>
	int Word(int at) => Memory[at] | Memory[at + 1] << 8;
	/// <summary>
	/// Keeps the low 8 bits and sets Z; there is no N flag.
	/// </summary>
	int Set(int v) { v &= 255; z = v == 0; return v; }
	void Push(int v) => Memory[0x100 + sp--] = (byte)v;
	int Pull() => Memory[0x100 + ++sp];

	public void Call(int address, int songA)
	{
		// Pushing $FF then $FE makes the outermost RTS pull $FFFE and add 1, giving $FFFF, the
		// stop marker.
		a = songA; Push(0xFF); Push(0xFE); pc = address;
		// 10,000 steps stop a looping program without an error.
		for (int steps = 0; steps < 10000 && pc != 0xFFFF; steps++) {
			// Operand bytes are read ahead for every opcode, even one-byte ones.
			int op = Memory[pc], abs = Word(pc + 1), imm = Memory[pc + 1];
			// The target is relative to the next instruction, signed: an offset of $FE from $8000
			// gives $8000.
			int branch = pc + 2 + (sbyte)Memory[pc + 1];
			switch (op) {
			case 0x8D: Memory[abs] = (byte)a; pc += 3; break;
			case 0xA8: y = Set(a); pc++; break;
			case 0xA9: a = Set(imm); pc += 2; break;
			case 0xA2: x = Set(imm); pc += 2; break;
			case 0xAD: a = Set(Memory[abs]); pc += 3; break;
			case 0xB9: a = Set(Memory[abs + y]); pc += 3; break;
			case 0x0D: a = Set(a | Memory[abs]); pc += 3; break;
			case 0xEE: Memory[abs] = (byte)Set(Memory[abs] + 1); pc += 3; break;
			case 0xCE: Memory[abs] = (byte)Set(Memory[abs] - 1); pc += 3; break;
			case 0xC9: c = a >= imm; z = a == imm; pc += 2; break;
			case 0xCD: c = a >= Memory[abs]; z = a == Memory[abs]; pc += 3; break;
			// ADC with carry in and out; there is no decimal mode or overflow flag.
			case 0x69: int sum = a + imm + (c ? 1 : 0); c = sum > 255; a = Set(sum); pc += 2; break;
			case 0x18: c = false; pc++; break;
			case 0xEA: pc++; break;
			case 0xF0: pc = z ? branch : pc + 2; break;
			case 0xD0: pc = !z ? branch : pc + 2; break;
			case 0x90: pc = !c ? branch : pc + 2; break;
			case 0x4C: pc = abs; break;
			// As on the 6502, JSR pushes the address of its own last byte, high byte first, and
			// RTS adds 1.
			case 0x20: Push((pc + 2) >> 8); Push(pc + 2); pc = abs; break;
			case 0x60: pc = (Pull() | Pull() << 8) + 1; if (pc == 0xFFFF) return; break;
			// Any opcode outside this set stops the test with the opcode and its address.
			default: throw new InvalidOperationException($"opcode {op:X2} at {pc:X4}");
			}
		}
	}
}

// Stand-ins for the COM servers that the programs call and that Mono has not: Shell32's folder
// items (Shell32), and Windows Script Host's WScript.Shell (IWshRuntimeLibrary), whose shortcuts are
// written as real Windows shell-link (.lnk) files. Only the members that the programs call.
using System;
using System.IO;
using System.Runtime.InteropServices;
using System.Text;

namespace Shell32
{
	public class ShellClass
	{
		public Folder NameSpace(object folder) => new Folder((string)folder);
	}

	public class Folder
	{
		readonly string path;
		public Folder(string path) { this.path = path; }

		public FolderItem ParseName(string name) => File.Exists(System.IO.Path.Combine(path, name)) ? new FolderItem(System.IO.Path.Combine(path, name)) : null;

		/// <summary>Column 0 is the name; this stand-in keeps no other details.</summary>
		public string GetDetailsOf(object item, int column) => column == 0 && item is FolderItem f ? System.IO.Path.GetFileName(f.Path) : "";
	}

	public class FolderItem
	{
		public FolderItem(string path) { Path = path; }
		public string Path { get; }
	}
}

namespace IWshRuntimeLibrary
{
	public interface IWshShortcut
	{
		string TargetPath { get; set; }
		string Arguments { get; set; }
		string WorkingDirectory { get; set; }
		string Hotkey { get; set; }
		int WindowStyle { get; set; }
		string Description { get; set; }
		string IconLocation { get; set; }
		void Save();
	}

	[ProgId("WScript.Shell")]
	public class WshShellClass
	{
		public object CreateShortcut(string PathLink) => new WshShortcut(PathLink);
	}

	public class WshShortcut : IWshShortcut
	{
		readonly string link;
		public WshShortcut(string link) { this.link = link; }
		public string TargetPath { get; set; } = "";
		public string Arguments { get; set; } = "";
		public string WorkingDirectory { get; set; } = "";
		public string Hotkey { get; set; } = "";
		public int WindowStyle { get; set; } = 1;
		public string Description { get; set; } = "";
		public string IconLocation { get; set; } = "";

		/// <summary>
		/// Writes the shell link: the header, a LinkInfo with the target as local base path (ANSI and
		/// Unicode), then the description, working folder, arguments and icon as Unicode strings.
		/// </summary>
		public void Save()
		{
			var icon = IconLocation.Split(',');
			var strings = new[] { Description, WorkingDirectory, Arguments, icon[0] };
			int flags = 0x2 | 0x80;                                     // HasLinkInfo, IsUnicode
			for (int i = 0; i < strings.Length; i++)
				if (strings[i] != "") flags |= new[] { 0x4, 0x10, 0x20, 0x40 }[i];
			var ansi = Encoding.UTF8.GetBytes(TargetPath + "\0");
			var unicode = Encoding.Unicode.GetBytes(TargetPath + "\0");
			using (var w = new BinaryWriter(File.Create(link))) {
				w.Write(0x4C);
				w.Write(new Guid("00021401-0000-0000-C000-000000000046").ToByteArray());
				w.Write(flags);
				w.Write(0x20);                                          // FILE_ATTRIBUTE_ARCHIVE
				w.Write(new byte[24]);                                  // creation, access, write times
				w.Write(File.Exists(TargetPath) ? (int)new FileInfo(TargetPath).Length : 0);
				w.Write(icon.Length > 1 ? int.Parse(icon[1]) : 0);
				w.Write(WindowStyle);
				w.Write(new byte[12]);                                  // hot key, reserved
				const int header = 0x24, volume = 0x11;
				w.Write(header + volume + ansi.Length + 1 + unicode.Length + 2);
				w.Write(header);
				w.Write(1);                                             // VolumeIDAndLocalBasePath
				w.Write(header);
				w.Write(header + volume);
				w.Write(0);
				w.Write(header + volume + ansi.Length);                 // common path suffix
				w.Write(header + volume + ansi.Length + 1);             // local base path, Unicode
				w.Write(header + volume + ansi.Length + 1 + unicode.Length);
				w.Write(volume); w.Write(3); w.Write(0); w.Write(0x10); w.Write((byte)0);
				w.Write(ansi); w.Write((byte)0); w.Write(unicode); w.Write((short)0);
				foreach (var s in strings)
					if (s != "") { w.Write((short)s.Length); w.Write(Encoding.Unicode.GetBytes(s)); }
				w.Write(0);
			}
		}
	}
}

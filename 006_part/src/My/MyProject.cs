/*
 * Sets up the application object, its settings and its resources. Main hands the command line to
 * WindowsFormsApplicationBase.Run, which creates the main form and saves the settings on shutdown.
 * MySettings points every property at SettingsFileProvider, which reads and rewrites one XML file
 * under the user's application-data folder, keyed by setting name. The resource class reads an
 * embedded byte array by name from the assembly's resources.
 */
using System;
using System.Configuration;
using System.IO;
using System.Linq;
using System.Xml.Linq;
using Microsoft.VisualBasic.ApplicationServices;

// The My pieces that Visual Basic makes by itself and this C# program calls: the application with
// its command line and start form, the settings that the form binds, and the resources.
namespace ＮＳＦ曲番変更とプレイ時間設定.My
{
	internal class MyApplication : WindowsFormsApplicationBase
	{
		protected override void OnCreateMainForm()
		{
			// Run calls this to get the form that it shows and whose closing ends the application.
			MainForm = new ＮＳＦ曲番変更とプレイ時間設定();
		}

		protected override void OnShutdown()
		{
			// Saving comes before the base shutdown so that values edited during the session reach
			// the file.
			MySettings.Default.Save();
			base.OnShutdown();
		}
	}

	internal static class MyProject
	{
		public static readonly MyApplication Application = new MyApplication();

		[STAThread]
		public static void Main(string[] args)
		{
			Application.Run(args);
		}
	}

	internal sealed class MySettings : ApplicationSettingsBase
	{
		/// <summary>
		/// Synchronized wraps the single shared instance so that access from several threads is
		/// locked.
		/// </summary>
		public static MySettings Default { get; } = (MySettings)Synchronized(new MySettings());

		public MySettings()
		{
			// Without this loop each property would keep the default provider that
			// ApplicationSettingsBase picks; setting it per property routes every load and save
			// through the XML file.
			var provider = new SettingsFileProvider();
			Providers.Add(provider);
			foreach (SettingsProperty p in Properties)
				p.Provider = provider;
		}

		[UserScopedSetting, DefaultSettingValue("")]
		public string デフォルト時間入力 { get => (string)this["デフォルト時間入力"]; set => this["デフォルト時間入力"] = value; }

		[UserScopedSetting, DefaultSettingValue("")]
		public string 入力NSFファイル名 { get => (string)this["入力NSFファイル名"]; set => this["入力NSFファイル名"] = value; }

		[UserScopedSetting, DefaultSettingValue("")]
		public string 曲順設定入力 { get => (string)this["曲順設定入力"]; set => this["曲順設定入力"] = value; }

		[UserScopedSetting, DefaultSettingValue("")]
		public string 出力NSFファイル名 { get => (string)this["出力NSFファイル名"]; set => this["出力NSFファイル名"] = value; }
	}

	/// <summary>
	/// Keeps the settings in an XML file of its own (the C# form of the VB parts' SettingsFileProvider):
	/// Mono's user.config reader refuses the full-width first letter of the settings class's name.
	/// </summary>
	internal class SettingsFileProvider : SettingsProvider
	{
		/// <summary>
		/// Initialize gives the provider its Name; ProviderBase accepts this call only once per
		/// instance.
		/// </summary>
		public SettingsFileProvider() { Initialize(nameof(SettingsFileProvider), null); }

		public override string ApplicationName { get; set; } = typeof(SettingsFileProvider).Assembly.GetName().Name;

		/// <summary>
		/// With an assembly named App, the file is ApplicationData/App/settings.xml; changing
		/// ApplicationName moves the file.
		/// </summary>
		string FileName => Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), ApplicationName, "settings.xml");

		public override SettingsPropertyValueCollection GetPropertyValues(SettingsContext context, SettingsPropertyCollection collection)
		{
			// A missing file acts as an empty root, so every property falls back to its
			// DefaultSettingValue.
			var saved = File.Exists(FileName) ? XElement.Load(FileName) : new XElement("settings");
			var values = new SettingsPropertyValueCollection();
			foreach (SettingsProperty p in collection) {
				var value = new SettingsPropertyValue(p);
				// The first setting element whose name attribute matches wins, and later
				// duplicates are ignored. A property with no match gets no SerializedValue, so its
				// default applies.
				var setting = saved.Elements("setting").FirstOrDefault(x => (string)x.Attribute("name") == p.Name);
				if (setting != null) value.SerializedValue = setting.Value;
				values.Add(value);
			}
			return values;
		}

		public override void SetPropertyValues(SettingsContext context, SettingsPropertyValueCollection collection)
		{
			// The folder is created first because XElement.Save does not create directories. The
			// whole file is then rewritten from the given collection, dropping any setting not in
			// it.
			Directory.CreateDirectory(Path.GetDirectoryName(FileName));
			new XElement("settings", collection.Cast<SettingsPropertyValue>()
				.Select(v => new XElement("setting", new XAttribute("name", v.Name), v.SerializedValue))).Save(FileName);
		}
	}
}

namespace ＮＳＦ曲番変更とプレイ時間設定.My.Resources
{
	internal static class Resources
	{
		static readonly System.Resources.ResourceManager ResourceManager =
			new System.Resources.ResourceManager("ＮＳＦ曲番変更とプレイ時間設定.Resources", typeof(Resources).Assembly);

		/// <summary>
		/// Each access looks the object up again and casts it; a missing resource yields null.
		/// </summary>
		internal static byte[] NsfSngSeqChgV2 => (byte[])ResourceManager.GetObject("NsfSngSeqChgV2");
	}
}

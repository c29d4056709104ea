// Stand-in for the Windows registry tools Regback.exe and Regrest.exe, which 005 embeds and runs
// (this one program is embedded under both names and acts by the name it is started under).
//   Regback <file> machine|users <hive>             saves the key tree HKLM|HKU\<hive> to <file>
//   Regrest <file> <oldfile> machine|users <hive>   saves the tree to <oldfile>, then puts <file> in its place
// It works on Mono's own registry; the file holds the tree's values and subkeys (BinaryWriter).
using System;
using System.IO;
using Microsoft.Win32;

static class RegTools
{
    static int Main(string[] args)
    {
        bool restore = Path.GetFileName(System.Reflection.Assembly.GetEntryAssembly().Location.Replace('\\', '/'))
            .Equals("Regrest.exe", StringComparison.OrdinalIgnoreCase);
        if (args.Length != (restore ? 4 : 3)) { Console.Error.WriteLine("usage: Regback file machine|users hive / Regrest file oldfile machine|users hive"); return 2; }
        RegistryKey root = args[args.Length - 2].ToLowerInvariant() == "users" ? Registry.Users : Registry.LocalMachine;
        string hive = args[args.Length - 1];
        Save(root, hive, restore ? args[1] : args[0]);
        if (!restore) return 0;
        using (var r = new BinaryReader(File.OpenRead(args[0])))
        {
            if (root.OpenSubKey(hive) != null) root.DeleteSubKeyTree(hive);
            using (var key = root.CreateSubKey(hive)) Load(key, r);
        }
        return 0;
    }

    static void Save(RegistryKey root, string hive, string file)
    {
        using (var w = new BinaryWriter(File.Create(file)))
        using (var key = root.OpenSubKey(hive))
            Save(key, w);
    }

    // A missing key is saved as an empty tree.
    static void Save(RegistryKey key, BinaryWriter w)
    {
        string[] names = key == null ? new string[0] : key.GetValueNames();
        w.Write(names.Length);
        foreach (string n in names)
        {
            var kind = key.GetValueKind(n);
            object v = key.GetValue(n, null, RegistryValueOptions.DoNotExpandEnvironmentNames);
            w.Write(n); w.Write((int)kind);
            switch (kind)
            {
                case RegistryValueKind.DWord: w.Write((int)v); break;
                case RegistryValueKind.QWord: w.Write((long)v); break;
                case RegistryValueKind.Binary: w.Write(((byte[])v).Length); w.Write((byte[])v); break;
                case RegistryValueKind.MultiString: w.Write(((string[])v).Length); foreach (string s in (string[])v) w.Write(s); break;
                default: w.Write(v.ToString()); break;
            }
        }
        string[] subs = key == null ? new string[0] : key.GetSubKeyNames();
        w.Write(subs.Length);
        foreach (string s in subs)
        {
            w.Write(s);
            using (var sub = key.OpenSubKey(s)) Save(sub, w);
        }
    }

    static void Load(RegistryKey key, BinaryReader r)
    {
        for (int i = r.ReadInt32(); i > 0; i--)
        {
            string n = r.ReadString();
            var kind = (RegistryValueKind)r.ReadInt32();
            object v;
            switch (kind)
            {
                case RegistryValueKind.DWord: v = r.ReadInt32(); break;
                case RegistryValueKind.QWord: v = r.ReadInt64(); break;
                case RegistryValueKind.Binary: v = r.ReadBytes(r.ReadInt32()); break;
                case RegistryValueKind.MultiString: var a = new string[r.ReadInt32()]; for (int j = 0; j < a.Length; j++) a[j] = r.ReadString(); v = a; break;
                default: v = r.ReadString(); break;
            }
            key.SetValue(n, v, kind);
        }
        for (int i = r.ReadInt32(); i > 0; i--)
            using (var sub = key.CreateSubKey(r.ReadString())) Load(sub, r);
    }
}

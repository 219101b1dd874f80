/*
 * Moves a legacy installation's project files and settings into the user's Documents folder. Main
 * finds settings.ini (the argument folder first, then the Program Files locations) and stops if it
 * is already marked as migrated. It then passes the default project, the ten recent and ten listed
 * projects, and every .fp file under the argument folder to ProcessFPFile. ProcessFPFile copies
 * qualifying files and records each old-to-new path in a shared dictionary. Main then copies
 * settings.ini to Documents and rewrites the project paths in that copy from the dictionary.
 */
using System;
using System.Collections.Generic;

using System.IO;
using System.Globalization;
using FastPaste.Ini;

namespace STDL6Migrate
{
    public static class Program
    {
        static string OriginalInstallationPath = "";
        static bool OriginalInstallationPathUsed = false;

        public static int Main(string[] args)
        {
            if (args.Length > 0)
                OriginalInstallationPath = args[0];
            // Directory.Exists is false for the empty default, so without a usable argument every
            // later use of the argument folder is skipped.
            OriginalInstallationPathUsed = OriginalInstallationPath != null && Directory.Exists(OriginalInstallationPath);
            string sFPINI = Path.Combine(OriginalInstallationPath, "settings.ini");

            // An unusable argument forces the fixed fallbacks, which are tried in order; if none
            // of them exists the result is -1.
            if (!File.Exists(sFPINI) || !OriginalInstallationPathUsed)
            {
                sFPINI = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles), "FastPaste\\settings.ini");
                if (!File.Exists(sFPINI))
                {
                    sFPINI = @"C:\Program Files\FastPaste\settings.ini";
                    if (!File.Exists(sFPINI))
                    {
                        sFPINI = @"C:\Program Files (x86)\FastPaste\settings.ini";
                        if (!File.Exists(sFPINI))
                            return -1;
                    }
                }
            }
            IniFile ini = new IniFile(sFPINI);
            // A completed run writes this flag into the source settings, so running again does
            // nothing.
            if (ini.ReadValue("FastPaste3", "AlreadyMigratedToFastPaste3") == "true")
            {
                return -1;
            }

            Dictionary<string, string> dictSTDLFiles = new Dictionary<string, string>();
            string sDefaultProject = ini.ReadValue("FastPaste", "DefaultProjectName");
            string sDefaultProjectPath = ini.ReadValue("FastPaste", "DefaultProjectPath");
            string sDefaultDB = Path.Combine(sDefaultProjectPath, sDefaultProject);
            // If the configured default project is missing, a file with the same name directly in
            // the argument folder is used instead.
            if (!File.Exists(sDefaultDB) && OriginalInstallationPathUsed && File.Exists(Path.Combine(OriginalInstallationPath, sDefaultProject)))
                sDefaultDB = Path.Combine(OriginalInstallationPath, sDefaultProject);
            bool bDefaultDB = File.Exists(sDefaultDB);
            ProcessFPFile(sDefaultDB, dictSTDLFiles, bDefaultDB);
            for (int i = 1; i <= 10; i++) // for each recent project
            {
                // ProcessFPFile rejects empty entries and missing files, so unused slots are
                // harmless.
                ProcessFPFile(ini.ReadValue("FastPaste", "RecentProject" + i.ToString(CultureInfo.InvariantCulture)), dictSTDLFiles, false);
                ProcessFPFile(ini.ReadValue("FastProjects", "FastProject" + i.ToString(CultureInfo.InvariantCulture)), dictSTDLFiles, false);
            }
            if (OriginalInstallationPathUsed)
            {
                // The recursive scan finds projects that are not listed in settings; files already
                // copied from the lists are skipped by the dictionary check.
                string[] arrFiles = Directory.GetFiles(OriginalInstallationPath, "*.fp", SearchOption.AllDirectories);
                foreach (string file in arrFiles)
                {
                    ProcessFPFile(file, dictSTDLFiles, false);
                }
            }

            string sMyDocs = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "FastPaste\\settings.ini");
            try
            {
                // Any failure returns -1, leaves the project files already copied in place, and
                // leaves the source settings unflagged.
                File.Copy(sFPINI, sMyDocs, true);
            }
            catch
            {
                return -1;
            }

            // The flag is written to the source file after the copy was taken, so the Documents
            // copy does not carry it.
            ini.WriteValue("FastPaste3", "AlreadyMigratedToFastPaste3", "true");
            ini = new IniFile(sMyDocs);


            // sDefaultDB was the first path processed, so if it was copied it is a key with
            // exactly this spelling.
            if (dictSTDLFiles.ContainsKey(sDefaultDB))
            {
                ini.WriteValue("FastPaste", "DefaultProjectName", Path.GetFileName(dictSTDLFiles[sDefaultDB]));
                ini.WriteValue("FastPaste", "DefaultProjectPath", Path.GetDirectoryName(dictSTDLFiles[sDefaultDB]));
            }
            for (int i = 1; i <= 10; i++) // for each recent project
            {
                string s = ini.ReadValue("FastPaste", "RecentProject" + i.ToString(CultureInfo.InvariantCulture));
                if (!string.IsNullOrEmpty(s))
                {
                    foreach (string sKey in dictSTDLFiles.Keys)
                    {
                        // Settings entries may differ in case from the keys; a match is replaced
                        // with the new Documents path.
                        if (sKey.ToUpperInvariant() == s.ToUpperInvariant())
                            ini.WriteValue("FastPaste", "RecentProject" + i.ToString(CultureInfo.InvariantCulture), dictSTDLFiles[sKey]);
                    }
                }
                s = ini.ReadValue("FastProjects", "FastProject" + i.ToString(CultureInfo.InvariantCulture));
                if (!string.IsNullOrEmpty(s))
                {
                    foreach (string sKey in dictSTDLFiles.Keys)
                    {
                        if (sKey.ToUpperInvariant() == s.ToUpperInvariant())
                            ini.WriteValue("FastProjects", "FastProject" + i.ToString(CultureInfo.InvariantCulture), dictSTDLFiles[sKey]);
                    }
                }
            }
            return 0;
        }

        /// <summary>
        /// Returns true when the file is copied now or was copied earlier. Returns false for empty,
        /// missing or disallowed paths, when no free name is found, or when the copy fails. Only a
        /// fresh copy adds a dictionary entry.
        /// </summary>
        static bool ProcessFPFile(string sFile, Dictionary<string, string> dictSTDLFiles, bool bDefaultDB)
        {
            if (string.IsNullOrEmpty(sFile))
                return false;
            if (!File.Exists(sFile))
                return false;

            // only copy stdl6 files that are in the Program Files directory
            bool bCopy = false;
            // IndexOf returning 0 is a case-insensitive starts-with test.
            if (OriginalInstallationPathUsed && sFile.IndexOf(OriginalInstallationPath, StringComparison.InvariantCultureIgnoreCase) == 0)
                bCopy = true;
            if (sFile.IndexOf(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles), StringComparison.InvariantCultureIgnoreCase) == 0)
                bCopy = true;
            if (!bCopy)
                return false;

            // copy to "\\Users\\<user>\\Documents\\FastPaste\\<file>"
            string sNewFile = null;
            // check that this file hasn't already been copied
            foreach (string sKey in dictSTDLFiles.Keys)
            {
                if (sKey.ToUpperInvariant() == sFile.ToUpperInvariant())
                    return true; // this file already copied. return - this is OK.
            }

            // Every copy lands in one folder under its file name alone, so same-named files from
            // different folders are separated by GetUniqueFileName.
            sNewFile = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "FastPaste\\" + Path.GetFileName(sFile));
            sNewFile = GetUniqueFileName(sNewFile);
            if (sNewFile == null)
                return false; // error, didn't find a unique filename

            try
            {
                if (!Directory.Exists(Path.GetDirectoryName(sNewFile)))
                    Directory.CreateDirectory(Path.GetDirectoryName(sNewFile));
                File.Copy(sFile, sNewFile);
            }
            catch
            {
                return false;
            }

            // The key is the original path exactly as given; Main matches settings entries against
            // it.
            dictSTDLFiles.Add(sFile, sNewFile);
            return true;
        }

        static DateTime dtNow = DateTime.Now;
        /// <summary>
        /// Returns the name unchanged if it is free; otherwise it appends a counter. For example,
        /// if proj.fp is taken it tries proj (1).fp, then proj (2).fp, up to 999, and then returns
        /// null.
        /// </summary>
        static string GetUniqueFileName(string strFileName)
        {
            if (!File.Exists(strFileName) && !Directory.Exists(strFileName))
                return strFileName;
            string sName = Path.GetFileNameWithoutExtension(strFileName);
            string sPath = Path.Combine(Path.GetDirectoryName(strFileName), sName);

            for (int i = 1; i <= 999; i++)
            {
                // With an empty base name, such as .fp, the space is left out, giving (1).fp.
                string sNewName = sPath + (sName != "" ? " " : "") + "(" + i.ToString() + ")" + Path.GetExtension(strFileName);
                if (!File.Exists(sNewName) && !Directory.Exists(sNewName))
                    return sNewName;
            }
            return null;
        }
    }
}

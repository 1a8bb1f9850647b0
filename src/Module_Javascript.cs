using Microsoft.VisualBasic;
using System;

static class Module_Javascript
{
    /// <summary>
    /// Opened once, writable, when the class is first used. Each is null if the subkey does not
    /// exist under the current user, and the methods treat that as an unsupported computer.
    /// </summary>
    static Microsoft.Win32.RegistryKey key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(@"Software\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_BROWSER_EMULATION", true);
    static Microsoft.Win32.RegistryKey keyLocalFiles = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(@"Software\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_LOCALMACHINE_LOCKDOWN\Settings\LOCALMACHINE_CD_UNLOCK", true);
    static Microsoft.Win32.RegistryKey keyMyComputer = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(@"Software\Microsoft\Windows\CurrentVersion\Internet Settings\Zones\0", true);
    static string notWorkingText = @"JavaScript無効化機能は使用できないコンピューターです";

    public static void Javascript_Disable()
    {
        // All three keys must exist. The first missing one ends the call before anything is
        // written, so these checks never leave the keys half changed.
        if (key == null)
        {
            My.MyProject.Forms.RankingChecker.Label_Info.Text = notWorkingText;
            return;
        }
        if (keyLocalFiles == null)
        {
            My.MyProject.Forms.RankingChecker.Label_Info.Text = notWorkingText;
            return;
        }
        if (keyMyComputer == null)
        {
            My.MyProject.Forms.RankingChecker.Label_Info.Text = notWorkingText;
            return;
        }

        try
        {
            // The string value is converted to a DWORD number. The writes run in order, so a
            // failure on a later key leaves the earlier keys already changed.
            key.SetValue("1400", "1400", Microsoft.Win32.RegistryValueKind.DWord);

            keyLocalFiles.SetValue("1400", "1400", Microsoft.Win32.RegistryValueKind.DWord);

            keyMyComputer.SetValue("1400", "1400", Microsoft.Win32.RegistryValueKind.DWord);
        }
        catch (Exception ex)
        {
            // The exception is shown to the user and not rethrown, so callers cannot tell that a
            // write failed.
            Interaction.MsgBox(ex, MsgBoxStyle.OkOnly);
        }
    }

    public static void Javascript_Enable()
    {
        if (key == null)
        {
            My.MyProject.Forms.RankingChecker.Label_Info.Text = notWorkingText;
            return;
        }
        if (keyLocalFiles == null)
        {
            My.MyProject.Forms.RankingChecker.Label_Info.Text = notWorkingText;
            return;
        }
        if (keyMyComputer == null)
        {
            My.MyProject.Forms.RankingChecker.Label_Info.Text = notWorkingText;
            return;
        }

        try
        {
            // This writes the same value names as Javascript_Disable, with 0 as the DWORD.
            key.SetValue("1400", "0", Microsoft.Win32.RegistryValueKind.DWord);

            keyLocalFiles.SetValue("1400", "0", Microsoft.Win32.RegistryValueKind.DWord);

            keyMyComputer.SetValue("1400", "0", Microsoft.Win32.RegistryValueKind.DWord);
        }
        catch (Exception ex)
        {
            Interaction.MsgBox(ex, MsgBoxStyle.OkOnly);
        }
    }
}

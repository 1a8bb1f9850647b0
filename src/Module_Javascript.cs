using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;

static class Module_Javascript
{
    /// <summary>
    /// Opened once, writable, when the class is first used. Each is null if the subkey does not
    /// exist under the current user, and the methods treat that as an unsupported computer.
    /// </summary>
    static object key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(@"Software\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_BROWSER_EMULATION", true);
    static object keyLocalFiles = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(@"Software\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_LOCALMACHINE_LOCKDOWN\Settings\LOCALMACHINE_CD_UNLOCK", true);
    static object keyMyComputer = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(@"Software\Microsoft\Windows\CurrentVersion\Internet Settings\Zones\0", true);
    static object notWorkingText = @"JavaScript無効化機能は使用できないコンピューターです";

    public static void Javascript_Disable()
    {
        // All three keys must exist. The first missing one ends the call before anything is
        // written, so these checks never leave the keys half changed.
        if (key == null)
        {
            My.MyProject.Forms.RankingChecker.Label_Info.Text = Conversions.ToString(notWorkingText);
            return;
        }
        if (keyLocalFiles == null)
        {
            My.MyProject.Forms.RankingChecker.Label_Info.Text = Conversions.ToString(notWorkingText);
            return;
        }
        if (keyMyComputer == null)
        {
            My.MyProject.Forms.RankingChecker.Label_Info.Text = Conversions.ToString(notWorkingText);
            return;
        }

        try
        {
            // This is a late-bound call to SetValue. The integer 1400 becomes the value name
            // "1400", and the string value is converted to a DWORD number. The writes run in
            // order, so a failure on a later key leaves the earlier keys already changed.
            NewLateBinding.LateCall(key, null, "SetValue", new object[] { 1400, "1400", Microsoft.Win32.RegistryValueKind.DWord }, null, null, null, true);

            NewLateBinding.LateCall(keyLocalFiles, null, "SetValue", new object[] { 1400, "1400", Microsoft.Win32.RegistryValueKind.DWord }, null, null, null, true);

            NewLateBinding.LateCall(keyMyComputer, null, "SetValue", new object[] { 1400, "1400", Microsoft.Win32.RegistryValueKind.DWord }, null, null, null, true);
        }
        catch (Exception ex)
        {
            var e = ex;
            // The exception is shown to the user and not rethrown, so callers cannot tell that a
            // write failed.
            Interaction.MsgBox(e, MsgBoxStyle.OkOnly);
        }
    }

    public static void Javascript_Enable()
    {
        if (key == null)
        {
            My.MyProject.Forms.RankingChecker.Label_Info.Text = Conversions.ToString(notWorkingText);
            return;
        }
        if (keyLocalFiles == null)
        {
            My.MyProject.Forms.RankingChecker.Label_Info.Text = Conversions.ToString(notWorkingText);
            return;
        }
        if (keyMyComputer == null)
        {
            My.MyProject.Forms.RankingChecker.Label_Info.Text = Conversions.ToString(notWorkingText);
            return;
        }

        try
        {
            // This writes the same value names as Javascript_Disable, with 0 as the DWORD.
            NewLateBinding.LateCall(key, null, "SetValue", new object[] { 1400, "0", Microsoft.Win32.RegistryValueKind.DWord }, null, null, null, true);

            NewLateBinding.LateCall(keyLocalFiles, null, "SetValue", new object[] { 1400, "0", Microsoft.Win32.RegistryValueKind.DWord }, null, null, null, true);

            NewLateBinding.LateCall(keyMyComputer, null, "SetValue", new object[] { 1400, "0", Microsoft.Win32.RegistryValueKind.DWord }, null, null, null, true);
        }
        catch (Exception ex)
        {
            var e = ex;
            Interaction.MsgBox(e, MsgBoxStyle.OkOnly);
        }
    }
}

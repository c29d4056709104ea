using Microsoft.Win32;
using Xunit;

public class AutoPlayTests
{
    const string HandlersKey = @"SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\AutoplayHandlers\CancelAutoplay\CLSID";

    [Fact]
    public void DisAllowAndAllowAutoPlay_WriteAndRemoveTheCancelValue()
    {
        // Windows holds this key; Mono's emulated registry starts without it.
        Registry.LocalMachine.CreateSubKey(HandlersKey).Close();
        string name = QueryCancelAutoPlay.Program.clsidQueryCancelAutoPlay.ToString().ToUpper();

        QueryCancelAutoPlay.Program.DisAllowAutoPlay();
        using (RegistryKey key = Registry.LocalMachine.OpenSubKey(HandlersKey))
            Assert.Contains(name, key.GetValueNames());

        QueryCancelAutoPlay.Program.AllowAutoPlay();
        using (RegistryKey key = Registry.LocalMachine.OpenSubKey(HandlersKey))
            Assert.DoesNotContain(name, key.GetValueNames());
    }
}

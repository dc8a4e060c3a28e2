// Stand-in for the ZK fingerprint SDK's COM interop type zkonline.AFXOnlineMain, with only the
// members the ZK program calls. The SDK's COM object itself is a device driver that can't be had
// here (and Mono can't activate COM objects), so the ZK program is built and not run.
namespace zkonline
{
    public interface AFXOnlineMain
    {
        bool SetLanguageFile(string fileName);
        string FPEngineVersion { get; set; }
        bool Register();
        string GetRegFingerTemplate(int pin);
    }
}

/*
 * Creates a COM object from a fixed class ID, sets its language file and engine version, and
 * registers it. It then prints the registered finger template for each pin.
 */
using System;
using System.Runtime.InteropServices;
using zkonline;

namespace ZK { 
    class Program {
        private static AFXOnlineMain ZK;
        static void Main(string[] args) { 
            ZK = (AFXOnlineMain)Activator.CreateInstance(Type.GetTypeFromCLSID(
                                        new Guid("A318A9AC-E75F-424C-9364-6B40A848FC6B")));
            ZK.SetLanguageFile("zkonline.en");
            ZK.FPEngineVersion = "10";
            ZK.Register();

            // The upper bound of 11 is exclusive, so pins 1 to 10 are queried; a null result still
            // prints an empty line, keeping one output line per pin.
            for (int pin = 1; pin < 11; pin++) { 
                string rslt = ZK.GetRegFingerTemplate(pin);
                Console.WriteLine( rslt == null ? "" : rslt );
            }
        }
    }
}

// Stand-in for the vendor's web service (Service1), which can't be had here: a WCF ServiceHost
// on BasicHttpBinding at http://127.0.0.1:<port>/Service1/ with the contract's names, serving
// only the operations the program calls outside its sign-in check. It has no ads, knows no user
// and registers nobody (a sign-in stand-in refuses); shared laws it keeps, one line a row, in
// share.txt in its data folder.
// Options: --port N (8733), --data FOLDER (service1-data).
using System;
using System.Data;
using System.IO;
using System.Linq;
using System.ServiceModel;
using System.Threading;

[ServiceContract(Namespace = "http://tempuri.org/", Name = "IService1")]
public interface IService1
{
    [OperationContract] DataTable GetAdTable(int adtype);
    [OperationContract] DataTable GetUsers_ByUname(string uname);
    [OperationContract] bool Register_User(DataTable dt);
    [OperationContract] bool chang_pwd(DataTable dt);
    [OperationContract] bool Set_share(DataTable dt);
}

[ServiceBehavior(InstanceContextMode = InstanceContextMode.Single, ConcurrencyMode = ConcurrencyMode.Single)]
public class Service1 : IService1
{
    public static string DataFolder = "service1-data";

    public DataTable GetAdTable(int adtype) => null;

    public DataTable GetUsers_ByUname(string uname)
    {
        var users = new DataTable("users");
        foreach (var c in new[] { "id", "uname", "pwd" }) users.Columns.Add(c);
        return users;
    }

    public bool Register_User(DataTable dt) => false;

    public bool chang_pwd(DataTable dt) => false;

    public bool Set_share(DataTable dt)
    {
        Directory.CreateDirectory(DataFolder);
        var lines = dt.Rows.Cast<DataRow>().Select(r => string.Join("\t", r.ItemArray.Select(v => Convert.ToString(v).Replace("\t", " ").Replace("\r", " ").Replace("\n", " "))));
        File.AppendAllLines(Path.Combine(DataFolder, "share.txt"), lines);
        return true;
    }
}

static class Program
{
    static void Main(string[] args)
    {
        int port = 8733;
        for (int i = 0; i + 1 < args.Length; i += 2)
        {
            if (args[i] == "--port") port = int.Parse(args[i + 1]);
            else if (args[i] == "--data") Service1.DataFolder = args[i + 1];
        }
        var host = new ServiceHost(new Service1(), new Uri($"http://127.0.0.1:{port}/Service1/"));
        host.AddServiceEndpoint(typeof(IService1), new BasicHttpBinding { MaxReceivedMessageSize = 64 * 1024 * 1024 }, "");
        host.Open();
        Console.WriteLine($"service1 stand-in listening on http://127.0.0.1:{port}/Service1/");
        Thread.Sleep(Timeout.Infinite);
    }
}

// Stand-in for the ETABS v17 program that loads the envelope plug-in. It builds a model whose load
// combinations are the names on its command line, registers itself as the running ETABS, starts
// the plug-in and runs until the plug-in calls Finish. It then prints each combination with its
// type and members and exits with the status that Finish passed.
using System;
using System.Text;
using System.Windows.Forms;

public class Host : ETABSv17.cPluginCallback
{
    public int Status = -1;
    ApplicationContext context;

    public void Finish(int iVal)
    {
        Status = iVal;
        context?.ExitThread();
    }

    [STAThread]
    static int Main(string[] args)
    {
        var host = new Host();
        ETABSv17.cSapModel model = host.Start(args);
        host.context = new ApplicationContext();
        Application.Run(host.context);
        Console.Write(Report(model));
        return host.Status;
    }

    public ETABSv17.cSapModel Start(string[] comboNames)
    {
        var model = new ETABSv17.cSapModel();
        foreach (string name in comboNames) model.RespCombo.Add(name, 0);
        ETABSv17.cOAPI.Running["CSI.ETABS.API.ETABSObject"] = new ETABSv17.cOAPI(model);
        ETABSv17.cPluginCallback callback = this;
        new EnveComboCreator.cPlugin().Main(ref model, ref callback);
        return model;
    }

    public static string Report(ETABSv17.cSapModel model)
    {
        var text = new StringBuilder();
        foreach (var combo in model.RespCombo.Combos)
        {
            text.AppendLine(combo.Name + "  type " + combo.Type);
            foreach (var member in combo.Members)
                text.AppendLine("    " + member.Type + "  " + member.Name + "  " + member.SF);
        }
        return text.ToString();
    }
}

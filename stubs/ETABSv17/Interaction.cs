// Stand-in for the two members of Microsoft.VisualBasic.Interaction that the envelope plug-in
// calls. Mono's GetObject has no running-object table and always throws, so this one returns the
// stand-in ETABS that registered under the ProgId. Being in the global namespace, it is found
// before the plug-in's `using Microsoft.VisualBasic;`.
using System;
using Microsoft.VisualBasic;

public static class Interaction
{
    public static object GetObject(string PathName = null, string Class = null)
    {
        if (Class != null && ETABSv17.cOAPI.Running.TryGetValue(Class, out ETABSv17.cOAPI running))
            return running;
        throw new Exception("Cannot create ActiveX component.");
    }

    public static MsgBoxResult MsgBox(object Prompt, MsgBoxStyle Buttons = MsgBoxStyle.OkOnly, object Title = null)
    {
        return Microsoft.VisualBasic.Interaction.MsgBox(Prompt, Buttons, Title);
    }
}

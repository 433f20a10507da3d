namespace EnveComboCreator
{
    /// <summary>
    /// The class ETABS creates when the plug-in starts. Main hands the model and the callback to a
    /// new Form1 and shows it.
    /// </summary>
    public class cPlugin
    {
        public void Main(ref ETABSv17.cSapModel SapModel, ref ETABSv17.cPluginCallback ISapPlugin)
        {
            cPlugin plugin = this;
            Form1 form = new Form1();
            form.setParentPluginObject(ref plugin);
            form.setSapModel(ref SapModel, ref ISapPlugin);
            form.Show();
        }
    }
}

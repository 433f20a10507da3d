// Stand-in for the ETABS v17 API (namespace ETABSv17), which is not to be had here. It holds only
// what the envelope plug-in calls: a model whose load combinations each have a name, a combination
// type and a list of (type, name, scale factor) members.
using System.Collections.Generic;

namespace ETABSv17
{
    public enum eCNameType { LoadCombo = 1 }

    /// <summary>Handed to the plug-in by the host, which learns from Finish that the plug-in ended.</summary>
    public interface cPluginCallback
    {
        void Finish(int iVal);
    }

    /// <summary>A running ETABS, found by Interaction.GetObject under the ProgId it registered.</summary>
    public class cOAPI
    {
        internal static readonly Dictionary<string, cOAPI> Running = new Dictionary<string, cOAPI>();

        public cOAPI(cSapModel sapModel) { SapModel = sapModel; }

        public cSapModel SapModel { get; }
    }

    public class cSapModel
    {
        public cCombo RespCombo { get; } = new cCombo();
    }

    public class cCombo
    {
        internal class Combo
        {
            public string Name;
            public int Type;
            public List<(eCNameType Type, string Name, double SF)> Members = new List<(eCNameType, string, double)>();
        }

        internal readonly List<Combo> Combos = new List<Combo>();

        public int GetNameList(ref int NumberNames, ref string[] MyName)
        {
            NumberNames = Combos.Count;
            MyName = Combos.ConvertAll(c => c.Name).ToArray();
            return 0;
        }

        /// <summary>Adds an empty combination; an empty or existing name is refused.</summary>
        public int Add(string Name, int ComboType)
        {
            if (string.IsNullOrEmpty(Name) || Find(Name) != null) return 1;
            Combos.Add(new Combo { Name = Name, Type = ComboType });
            return 0;
        }

        public int SetCaseList(string Name, ref eCNameType CNameType, string CName, double SF)
        {
            Combo combo = Find(Name);
            if (combo == null) return 1;
            combo.Members.Add((CNameType, CName, SF));
            return 0;
        }

        Combo Find(string name) { return Combos.Find(c => c.Name == name); }
    }
}

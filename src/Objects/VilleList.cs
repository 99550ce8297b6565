using System;
using System.Collections.ObjectModel;
using System.IO;
using System.Xml.Linq;

namespace TestMembre.Objects
{
    public class VilleList : ObservableCollection<Ville>
    {
        /// <summary>
        /// Fills this list with the cities of Membres.xml, read from the program's folder.
        /// </summary>
        public void GetList()
        {
            XDocument doc = XDocument.Load(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Membres.xml"));
            foreach (XElement e in doc.Root.Elements("Ville"))
                Add(new Ville { ID = (String)e.Attribute("ID"), Nom = (String)e.Attribute("Nom"), CodePostal = (String)e.Attribute("CodePostal") });
        }
    }
}

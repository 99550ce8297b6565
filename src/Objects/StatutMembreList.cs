/*
 * Holds one static observable collection of member statuses, which GetList returns to every
 * caller.
 */
using System.Collections.ObjectModel;

namespace TestMembre.Objects
{
    public class StatutMembreList : ObservableCollection<StatutMembre>
    {
        static StatutMembreList list = new StatutMembreList();

        public static StatutMembreList GetList()
        {
            return list;
        }
    }
}

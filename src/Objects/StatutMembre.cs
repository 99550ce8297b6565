/*
 * Represents a member status whose ID and label both start as the given text. Each setter raises
 * PropertyChanged with the property's name, even when the value is unchanged, so bound views
 * refresh.
 */
using System;
using System.ComponentModel;

namespace TestMembre.Objects
{
    public class StatutMembre : INotifyPropertyChanged
    {
        public StatutMembre(String libelle)
        {
            ID = libelle;
            Libelle = libelle;
        }

        private String m_ID;
        public String ID {
            get { return m_ID; }
            set {
                m_ID = value;
                OnPropertyChanged("ID");
            }
        }
        private String m_Libelle;
        public String Libelle {
            get { return m_Libelle; }
            set {
                m_Libelle = value;
                OnPropertyChanged("Libelle");
            }
        }

        public event PropertyChangedEventHandler PropertyChanged;
        protected void OnPropertyChanged(string name) {
            // Copying the event to a local first keeps the null check and the call on the same
            // delegate, even if subscribers change in between.
            PropertyChangedEventHandler handler = this.PropertyChanged;
            if (handler != null)
                handler(this, new PropertyChangedEventArgs(name));
        }

    }
}

' Window for browsing members. On load it fills a status list with four fixed entries, loads the
' member and city lists and binds them to the list box and the two combo boxes. Selecting a member
' refreshes the city view and writes that member's city, status and postal-code binding state into
' a text block. Typing a postal code replaces the city view's filter with one built from the typed
' text.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Data
Imports System.Windows.Documents

Namespace TestMembre
Partial Class Window1

    Private MaMembreList As MembreList = New MembreList
    Private MaVilleList As VilleList = New VilleList
    Private MyVilleFiltre As VilleByCPFiltre
    ''' <summary>
    ''' This is the default view of the city list, which cboVille also uses once its ItemsSource is
    ''' set, so filtering here narrows that combo box.
    ''' </summary>
    Private MyViewVille As ListCollectionView = CollectionViewSource.GetDefaultView(MaVilleList)
    Private MaStatutList As StatutMembreList = New StatutMembreList

    Private BindingCP As Binding

    Public Sub New()
        InitializeComponent()
        ' Attached after InitializeComponent, because the text box exists only once the markup is
        ' loaded.
        AddHandler txtCodePostal.TextChanged, AddressOf txtCodePostal_TextChanged
    End Sub

    Private Sub btnFermer_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnFermer.Click
        Me.Close()
    End Sub

    Private Sub Membres_Loaded(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles Me.Loaded
        'Statut
        MaStatutList.Add(New StatutMembre("Employé"))
        MaStatutList.Add(New StatutMembre("Joueur"))
        MaStatutList.Add(New StatutMembre("Membre honoraire"))
        MaStatutList.Add(New StatutMembre("Membre non joueur"))

        MaMembreList.GetList()
        MaVilleList.GetList()
        Me.lstMembres.ItemsSource = MaMembreList

        Me.cboStatut.ItemsSource = MaStatutList
        Me.cboVille.ItemsSource = MaVilleList

        ' Reports whether the postal code binding is already active when the window loads.
        Me.txtTest.Inlines.Add(New Run("Binding = " & BindingOperations.GetBindingExpression(Me.txtCodePostal, TextBox.TextProperty).Status.ToString))
        Me.txtTest.Inlines.Add(New LineBreak)

        BindingCP = BindingOperations.GetBinding(Me.txtCodePostal, TextBox.TextProperty)


    End Sub

    Private Sub lstMembres_SelectionChanged(ByVal sender As System.Object, ByVal e As System.Windows.Controls.SelectionChangedEventArgs) Handles lstMembres.SelectionChanged
        ' Re-runs the current city filter for the newly selected member.
        MyViewVille.Refresh()

        ' Clearing Text empties the earlier inlines, so each selection shows only its own lines.
        Me.txtTest.Text = String.Empty

        Me.txtTest.Inlines.Add(New Run(CType(Me.lstMembres.SelectedItem, Membre).Nom))
        Me.txtTest.Inlines.Add(New LineBreak)
        Me.txtTest.Inlines.Add(New Run("Ville.ID = " & CType(Me.lstMembres.SelectedItem, Membre).Ville.ID))
        Me.txtTest.Inlines.Add(New LineBreak)
        Me.txtTest.Inlines.Add(New Run("Ville.Nom = " & CType(Me.lstMembres.SelectedItem, Membre).Ville.Nom))
        Me.txtTest.Inlines.Add(New LineBreak)
        Me.txtTest.Inlines.Add(New Run("Ville.CodePostal = " & CType(Me.lstMembres.SelectedItem, Membre).Ville.CodePostal))
        Me.txtTest.Inlines.Add(New LineBreak)
        Me.txtTest.Inlines.Add(New Run("---------------------------------------"))
        Me.txtTest.Inlines.Add(New LineBreak)
        Me.txtTest.Inlines.Add(New Run("Statut.ID = " & CType(Me.lstMembres.SelectedItem, Membre).Statut.ID))
        Me.txtTest.Inlines.Add(New LineBreak)
        Me.txtTest.Inlines.Add(New Run("Statut.Libelle = " & CType(Me.lstMembres.SelectedItem, Membre).Statut.Libelle))
        Me.txtTest.Inlines.Add(New LineBreak)

        Me.txtTest.Inlines.Add(New Run("Binding = " & BindingOperations.GetBindingExpression(Me.txtCodePostal, TextBox.TextProperty).Status.ToString))
        Me.txtTest.Inlines.Add(New LineBreak)
        Me.txtTest.Inlines.Add(New Run("Binding = " & BindingOperations.GetBindingExpression(Me.txtCodePostal, TextBox.TextProperty).ToString))
        Me.txtTest.Inlines.Add(New LineBreak)


    End Sub

    Private Sub txtCodePostal_TextChanged(ByVal sender As System.Object, ByVal e As System.Windows.Controls.TextChangedEventArgs)
        ' A new filter object is built on each keystroke from the full current text. Assigning
        ' Filter makes the view re-filter at once.
        MyVilleFiltre = New VilleByCPFiltre(Me.txtCodePostal.Text)
        MyViewVille.Filter = AddressOf MyVilleFiltre.Filtrer
    End Sub

End Class
End Namespace

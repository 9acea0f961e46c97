' Binds fixed choice lists to a ComboBox through an in-memory DataTable, with an integer "ID"
' column as the value and a text column as the display. Labels start from resources and are
' replaced by hard-coded text when the current culture name is exactly "en", "es", "fr" or "de".
' The category list's selected ID is what AggiungiDiscussione sends as the category of a new
' discussion.
Option Compare Text

Namespace IxneToCommunity
Module CommModule

    ''' <summary>
    ''' IDs 1 to 7 are fixed per category whatever the language; tutte adds an ID 0 "all" row,
    ''' placed last so it shows at the bottom of the list.
    ''' </summary>
    Sub CaricaCategorieInCombobox(ByVal ComboBox1 As System.Windows.Forms.ComboBox, Optional tutte As Boolean = True)

        Dim TutteStr As String = My.Resources.commmodule_01
        Dim TratStr As String = My.Resources.commmodule_02
        Dim ProdStr As String = My.Resources.commmodule_03
        Dim MacStr As String = My.Resources.commmodule_04
        Dim CollStr As String = My.Resources.commmodule_05
        Dim USIxneToStr As String = My.Resources.commmodule_06
        Dim BurocrStr As String = My.Resources.commmodule_07
        Dim AltroStr As String = My.Resources.commmodule_08

        If Threading.Thread.CurrentThread.CurrentCulture.Name.ToString = "en" Then
            TutteStr = "All"
            TratStr = "Tips on treatments"
            ProdStr = "Product Recommender"
            MacStr = "Let's talk about the aesthetic machines"
            CollStr = "Proposals for collaboration"
            USIxneToStr = "Use IxneTo"
            BurocrStr = "Bbureaucratic problems"
            AltroStr = "Other"
        ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name.ToString = "es" Then
            TutteStr = "Todos"
            TratStr = "Consejos sobre tratamientos"
            ProdStr = "Recomendación de productos"
            MacStr = "Vamos a hablar de las máquinas de estética"
            CollStr = "Las propuestas de colaboración"
            USIxneToStr = "Utilizar IxneTo"
            BurocrStr = "Problemas burocráticos"
            AltroStr = "Otros"
        ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name.ToString = "fr" Then
            TutteStr = "Tous"
            TratStr = "Conseils sur les traitements"
            ProdStr = "Recommender produit"
            MacStr = "Parlons des machines esthétiques"
            CollStr = "Les propositions de collaboration"
            USIxneToStr = "Utiliser IxneTo"
            BurocrStr = "Problèmes bureaucratiques"
            AltroStr = "Autres"
        ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name.ToString = "de" Then
            TutteStr = "Alle"
            TratStr = "Tipps für Behandlungen"
            ProdStr = "Product Recommender"
            MacStr = "Lassen Sie uns über die ästhetischen Maschinen sprechen"
            CollStr = "Vorschläge für die Zusammenarbeit"
            USIxneToStr = "verwenden IxneTo"
            BurocrStr = "bürokratische Probleme"
            AltroStr = "Sonstige"
        End If
        ' Typing ID as Integer makes SelectedValue an Integer, while the untyped Categoria column
        ' holds strings.
        Dim t As New DataTable
        t.Columns.Add("ID", GetType(Integer))
        t.Columns.Add("Categoria")
        t.Rows.Add(1, TratStr)
        t.Rows.Add(2, ProdStr)
        t.Rows.Add(3, MacStr)
        t.Rows.Add(4, CollStr)
        t.Rows.Add(5, USIxneToStr)
        t.Rows.Add(6, BurocrStr)
        t.Rows.Add(7, AltroStr)
        ' Callers that filter pass the default True and get 0 for "all"; callers that create
        ' content pass False.
        If tutte = True Then
            t.Rows.Add(0, TutteStr)
        End If

        ' The table is bound first and then ValueMember and DisplayMember are set, so
        ' SelectedValue returns the ID and the list shows the label.
        ComboBox1.DataSource = t
        ComboBox1.ValueMember = "ID"
        ComboBox1.DisplayMember = "Categoria"
    End Sub


    ''' <summary>
    ''' Only the "all" label follows the culture; the language names are fixed text, and the ID 0
    ''' "all" row is always added last.
    ''' </summary>
    Sub CaricaLingueInCombobox(ByVal ComboBox1 As System.Windows.Forms.ComboBox)

        Dim TutteStr As String = My.Resources.commmodule_09
        If Threading.Thread.CurrentThread.CurrentCulture.Name.ToString = "en" Then
            TutteStr = "All"
        ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name.ToString = "es" Then
            TutteStr = "Todos"
        ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name.ToString = "fr" Then
            TutteStr = "Tous"
        ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name.ToString = "de" Then
            TutteStr = "Alle"
        End If
        Dim t As New DataTable
        t.Columns.Add("ID", GetType(Integer))
        t.Columns.Add("Lingua")
        ' The IDs run from 1 to 5 in the order Italian, English, Spanish, French, German.
        t.Rows.Add(1, "Italiano")
        t.Rows.Add(2, "English")
        t.Rows.Add(3, "Spanish")
        t.Rows.Add(4, "French")
        t.Rows.Add(5, "Deutsch")
        t.Rows.Add(0, TutteStr)
        ComboBox1.DataSource = t
        ComboBox1.ValueMember = "ID"
        ComboBox1.DisplayMember = "Lingua"
    End Sub

End Module
End Namespace

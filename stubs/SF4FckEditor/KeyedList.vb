' Stand-in for SF4FckEditor.KeyedList: an ordered list of key/value pairs (Add, the default Item
' by key, Keys in the order added), with which WebDesign hands the editor its link list.
'
' It is declared inside a module on purpose. VB finds a type nested in a module by its qualified
' name (SF4FckEditor.KeyedList, as WebDesign writes it), but for a bare name it prefers a type
' that an imported namespace holds directly. ProductPanel.OptionsAndCommands.vb imports both SF4FckEditor and
' PelradexLibrary.Collections and writes a bare KeyedList, which so stays PelradexLibrary's.

Public Module FckLists

    Public Class KeyedList
        Inherits System.Collections.Specialized.OrderedDictionary
    End Class

End Module

' Models one option set: a name, a custom flag, an exclude flag and a list of option names mapped
' to prices. The XML constructor reads all of these from a node through populateMe. rebuildNode
' writes them back into a node in the same attribute layout, so a set that is read and then
' rebuilt keeps its data. The name-only constructor builds an empty set without touching XML.
' GetXMLExclude and GetXMLCustom turn the flags into the "1" or "0" attribute strings, and
' GetLabel gives the display text.
Imports PelradexLibrary.Collections
Imports System.Xml

Namespace Classes
    Friend Class OptionDetails



        Private _name As String = ""
        Private _custom As Boolean = False
        Private _exclude As Boolean = False
        ''' <summary>
        ''' Keys are option names and values are their price text, both taken from the option
        ''' elements' attributes.
        ''' </summary>
        Private _options As KeyedList
        Private myDoc As XmlDocument
        Private myFileName As String = ""

        Friend Property Options() As KeyedList
            Get
                Return _options
            End Get
            Set(ByVal Value As KeyedList)
                _options = Value
            End Set
        End Property

        Friend Property Name() As String
            Get
                Return _name
            End Get
            Set(ByVal Value As String)
                _name = Value
            End Set
        End Property

        Friend Property CustomList() As Boolean
            Get
                Return _custom
            End Get
            Set(ByVal Value As Boolean)
                _custom = Value
            End Set
        End Property

        Friend Property Excluded() As Boolean
            Get
                Return _exclude
            End Get
            Set(ByVal Value As Boolean)
                _exclude = Value
            End Set
        End Property

        ''' <summary>
        ''' Options must exist before populateMe runs, because populateMe adds each child option to
        ''' it.
        ''' </summary>
        Friend Sub New(ByVal _myNode As XmlNode, ByVal _myDoc As XmlDocument, ByVal _fileName As String)
            myDoc = _myDoc
            myFileName = _fileName
            Options = New KeyedList
            populateMe(_myNode)
        End Sub

        Friend Sub New(ByVal _name As String)
            'Note we don't load options here so this is an option list without options
            Name = _name
            CustomList = False
            Excluded = False
            Options = New KeyedList
        End Sub


        Friend Sub populateMe(ByVal _myNode As XmlNode)
            'basically load all data from source
            'the option nodes etc.
            Dim workingFile As String = myFileName
            Dim aNode As XmlNode = Nothing
            ' Any exception, such as one from a node with no attribute collection, is swallowed
            ' here, so whatever was read before it stays in place and loading ends quietly.
            Try
                aNode = _myNode.Attributes.GetNamedItem("name")
                If Not aNode Is Nothing Then
                    Name = aNode.Value
                End If

                aNode = _myNode.Attributes.GetNamedItem("custom")
                If Not aNode Is Nothing Then
                    ' Only the exact string "1" sets the flag, and "0", "true" or any other value
                    ' clears it. A missing attribute leaves the current value alone.
                    CustomList = aNode.Value = "1"
                End If


                aNode = _myNode.Attributes.GetNamedItem("exclude")
                If Not aNode Is Nothing Then
                    Excluded = aNode.Value = "1"
                End If

                ' Each child needs both name and price attributes. A child without them is skipped
                ' and the loading goes on.
                For Each _nNode As XmlNode In _myNode.ChildNodes
                    'These nodes will be Options of this Optionset
                    If _nNode.Attributes Is Nothing Then Continue For
                    Dim nameNode As XmlNode = _nNode.Attributes.GetNamedItem("name")
                    Dim priceNode As XmlNode = _nNode.Attributes.GetNamedItem("price")
                    If nameNode Is Nothing OrElse priceNode Is Nothing Then Continue For
                    Options.Add(nameNode.Value, priceNode.Value)
                Next

            Catch ex As Exception
            End Try


        End Sub

        ''' <summary>
        ''' RemoveAll drops every attribute and child of the node first, so the rebuilt node holds
        ''' only what this object has.
        ''' </summary>
        Friend Sub rebuildNode(ByRef _inNode As XmlNode, ByVal doc As XmlDocument)
            _inNode.RemoveAll()

            'So first write the main node
            'exclude -> "0"or "1"
            'custom -> "0" or "1"

            Dim tempAttribute As XmlAttribute

            tempAttribute = doc.CreateAttribute("name")
            tempAttribute.Value = Name
            _inNode.Attributes.Append(tempAttribute)

            tempAttribute = doc.CreateAttribute("exclude")
            ' Flags are written as "1" or "0", which populateMe reads back as True and False.
            tempAttribute.Value = Me.GetXMLExclude
            _inNode.Attributes.Append(tempAttribute)

            tempAttribute = doc.CreateAttribute("custom")
            tempAttribute.Value = Me.GetXMLCustom
            _inNode.Attributes.Append(tempAttribute)

            'First store all our kids
            Dim tempNode As XmlNode = Nothing
            tempAttribute = Nothing
            If Not Options Is Nothing Then

                For Each Child As DictionaryEntry In Options

                    ' Each entry becomes an option element with name and price attributes, the
                    ' same shape populateMe reads.
                    tempNode = doc.CreateElement("option")

                    'First add attributes
                    tempAttribute = doc.CreateAttribute("name")
                    tempAttribute.Value = Child.Key.ToString
                    tempNode.Attributes.Append(tempAttribute)

                    tempAttribute = doc.CreateAttribute("price")
                    tempAttribute.Value = Child.Value
                    tempNode.Attributes.Append(tempAttribute)
                    _inNode.AppendChild(tempNode)

                Next
            End If

        End Sub

        Friend Function GetXMLExclude() As String
            If Excluded Then
                Return "1"
            End If
            Return "0"
        End Function

        Friend Function GetXMLCustom() As String
            If CustomList Then
                Return "1"
            End If
            Return "0"
        End Function

        ''' <summary>
        ''' Custom sets get the "{Custom}" prefix, and an empty name shows as "&lt;None&gt;". A
        ''' custom set named Size gives "{Custom}Size", and an unnamed plain set gives
        ''' "&lt;None&gt;".
        ''' </summary>
        Friend Function GetLabel() As String
            Dim _result As String = ""
            If CustomList Then
                _result += "{Custom}"
            End If
            If Name = "" Then
                _result += "<None>"
            Else
                _result += Name
            End If
            Return _result
        End Function
    End Class
End Namespace

' Holds one zone's shipping-price settings, loaded from an element of an XML document and written
' back into such an element. The XML constructor keeps the document and file name, then populateMe
' copies attributes and child elements into fields and fills five key/value lists from the
' splicing containers. Money attributes are stored in the XML as hundredths and held here as whole
' units. rebuildNode reverses this into a given element but does not save it. Between loading and
' rebuilding, callers change state through the get/set pairs, the two splice flags and the splice
' list accessors.
Imports PelradexLibrary.SessionFactory
Imports PelradexLibrary.Tool

Namespace Classes
    ''' <summary>
    ''' An instance comes either from XML through the first constructor or from a title with fixed
    ''' defaults through the second. Only the first sets myDoc and myFileName.
    ''' </summary>
    Friend Class ZoneDetails
        Dim title As String
        Dim description As String
        ''' <summary>
        ''' Neither populateMe nor rebuildNode touches this field, so it only changes through
        ''' setPrice and is not persisted.
        ''' </summary>
        Dim price As Double
        Dim taxRate As String
        ''' <summary>
        ''' Money fields are held in whole units. populateMe divides the attribute by 100 and
        ''' rebuildNode multiplies back, so peritem="250" loads as 2.5 and is written again as
        ''' "250".
        ''' </summary>
        Dim fixedPrice As Double
        ''' <summary>
        ''' perweight and percartweight are only reached through their setters and getters. Neither
        ''' is read from the XML or written by rebuildNode.
        ''' </summary>
        Dim perweight As Double
        Dim percartweight As Double
        Dim percentRate As Double
        Dim perBasket As Double
        Dim minPrice As Double
        Dim maxPrice As Double
        Dim minThreshold As Double
        Dim maxThreshold As Double
        Dim enabled As Boolean
        Dim tax_exempt As Boolean
        ''' <summary>
        ''' These are parallel lists used by getValueByWeight: the entry at index i of weights pairs
        ''' with index i of weightValues. populateMe does not fill them.
        ''' </summary>
        Dim weights As New ArrayList
        Dim weightValues As New ArrayList
        ''' <summary>
        ''' This is the document that owns the zone element. createWeight builds nodes in it, and
        ''' the maintain upgrade saves it to myFileName. Both fields are left unset by the title
        ''' constructor.
        ''' </summary>
        Dim myDoc As Xml.XmlDocument
        Dim myFileName As String = ""
        Dim _policy As String = ""
        ''' <summary>
        ''' Each list holds the key/value strings of one splicing container. populateMe adds to them
        ''' and rebuildNode writes them back as item elements.
        ''' </summary>
        Dim _peritemlist As PelradexLibrary.Collections.KeyedList
        Dim _percartlist As PelradexLibrary.Collections.KeyedList
        Dim _perpercentlist As PelradexLibrary.Collections.KeyedList
        Dim _perweightlist As PelradexLibrary.Collections.KeyedList
        Dim _percartweightlist As PelradexLibrary.Collections.KeyedList
        Dim _isitemspliced As Boolean = False
        Dim _isbasketspliced As Boolean = False

        Public Property policy() As String
            Get
                Return _policy
            End Get

            Set(ByVal value As String)
                _policy = value
            End Set

        End Property

        ''' <summary>
        ''' The lists are created before populateMe because its splice loops add to them. populateMe
        ''' may also append to _myNode and save the whole document to _fileName, so building an
        ''' instance can write the file.
        ''' </summary>
        Friend Sub New(ByVal _myNode As Xml.XmlNode, ByVal _myDoc As Xml.XmlDocument, ByVal _fileName As String)
            myDoc = _myDoc
            myFileName = _fileName
            _peritemlist = New PelradexLibrary.Collections.KeyedList
            _percartlist = New PelradexLibrary.Collections.KeyedList
            _perpercentlist = New PelradexLibrary.Collections.KeyedList
            _perweightlist = New PelradexLibrary.Collections.KeyedList
            _percartweightlist = New PelradexLibrary.Collections.KeyedList
            populateMe(_myNode)
        End Sub

        ''' <summary>
        ''' Matching uses ArrayList.Contains, which compares with Equals, so the list must hold
        ''' strings exactly equal to _weight. For example, weights {"5","10"} with weightValues
        ''' {"40","70"} gives "70" for "10", and "No price available" for "10.0".
        ''' </summary>
        Friend Function getValueByWeight(ByVal _weight As String) As String
            If weights.Contains(_weight) = True Then
                Dim _price As String = weightValues.Item(weights.IndexOf(_weight))
                Return weightValues.Item(weights.IndexOf(_weight))
            Else
                Return "No price available"
            End If
        End Function

        ''' <summary>
        ''' This constructor builds a zone without XML. rebuildNode still works on it because it
        ''' takes its own document argument, but myDoc stays Nothing.
        ''' </summary>
        Friend Sub New(ByVal _title As String)
            title = _title
            description = ""
            price = 0.0#
            taxRate = ""
            fixedPrice = 0.0#
            percentRate = 0.0#
            minPrice = 0.0#
            ' These defaults are whole units, so rebuildNode would write maxshipping price "10000"
            ' and threshold "15000".
            maxPrice = 100.0#
            minThreshold = 0.0#
            maxThreshold = 150.0#
            tax_exempt = False
            enabled = True
            weights = New ArrayList
            weightValues = New ArrayList
            policy = ""
            _peritemlist = New PelradexLibrary.Collections.KeyedList
            _percartlist = New PelradexLibrary.Collections.KeyedList
            _perpercentlist = New PelradexLibrary.Collections.KeyedList
            _perweightlist = New PelradexLibrary.Collections.KeyedList
            _percartweightlist = New PelradexLibrary.Collections.KeyedList
        End Sub

        ''' <summary>
        ''' The title, peritem, taxrate, taxexempt and enabled attributes and the description,
        ''' maxshipping and minshipping children are required. A missing one makes GetNamedItem or
        ''' SelectSingleNode return Nothing, the next member access throws, and nothing here catches
        ''' it.
        ''' </summary>
        Friend Sub populateMe(ByVal _myNode As Xml.XmlNode)
            Dim _fileName As String = myFileName

            title = _myNode.Attributes.GetNamedItem("title").Value
            ' For example, peritem="125" gives fixedPrice 1.25. A non-numeric value throws from
            ' Double.Parse.
            fixedPrice = Double.Parse(_myNode.Attributes.GetNamedItem("peritem").Value) / 100
            taxRate = _myNode.Attributes.GetNamedItem("taxrate").Value

            ' Only "0" clears the flag; any other text, including "false", sets it.
            If _myNode.Attributes.GetNamedItem("taxexempt").Value = "0" Then
                tax_exempt = False
            Else
                tax_exempt = True
            End If
            ' A missing optional attribute makes .Value throw on Nothing. The Catch turns that, or
            ' an unparsable number, into 0.
            Try
                percentRate = Double.Parse(_myNode.Attributes.GetNamedItem("perpercent").Value) / 100
            Catch ex As Exception
                percentRate = 0.0#
            End Try

            Try
                perBasket = Double.Parse(_myNode.Attributes.GetNamedItem("perbasket").Value) / 100
            Catch ex As Exception
                perBasket = 0.0#
            End Try

            ' This test is the reverse of taxexempt: only "1" enables, and any other text
            ' disables.
            If _myNode.Attributes.GetNamedItem("enabled").Value = "1" Then
                enabled = True
            Else
                enabled = False
            End If

            ' A zone loaded without a policy attribute gets "peritem", while the title constructor
            ' leaves policy empty.
            Try
                policy = _myNode.Attributes.GetNamedItem("policy").Value
            Catch ex As Exception
                policy = "peritem"
            End Try

            Try
                ' Only the exact text "1" turns splicing on; a missing attribute leaves it off.
                isItemSpliced = _myNode.Attributes.GetNamedItem("itemsplice").Value = "1"
            Catch ex As Exception
                isItemSpliced = False
            End Try
            Try
                isBasketSpliced = _myNode.Attributes.GetNamedItem("basketsplice").Value = "1"
            Catch ex As Exception
                isBasketSpliced = False
            End Try

            Dim _tempnode As Xml.XmlNode
            ' The thresholds and prices use the same divide-by-100 scale, so threshold="15000"
            ' loads as 150.
            _tempnode = _myNode.SelectSingleNode("description")
            description = _tempnode.InnerText

            _tempnode = _myNode.SelectSingleNode("maxshipping")
            maxThreshold = Double.Parse(_tempnode.Attributes.GetNamedItem("threshold").Value) / 100
            maxPrice = Double.Parse(_tempnode.Attributes.GetNamedItem("price").Value) / 100

            _tempnode = _myNode.SelectSingleNode("minshipping")
            minThreshold = Double.Parse(_tempnode.Attributes.GetNamedItem("threshold").Value) / 100
            minPrice = Double.Parse(_tempnode.Attributes.GetNamedItem("price").Value) / 100

            'rebuild entirely the node if "maintain" is not present
            Dim _maintain As String = -1
            ' When there is no maintain child, _maintnode is Nothing and reading InnerText throws.
            ' That jump into the Catch is what triggers the one-time rebuild of the weights table.
            Try
                Dim _maintnode As Xml.XmlNode = _myNode.SelectSingleNode("maintain")
                _maintain = _maintnode.InnerText.ToString
            Catch ex As Exception
                ' The upgrade adds maintain="0" so later loads take the Try path and keep the
                ' stored table. It needs a weights child to exist; otherwise RemoveAll throws from
                ' inside the Catch and the constructor fails.
                Dim newEl As Xml.XmlNode = myDoc.CreateElement("maintain")
                newEl.InnerText = "0"
                _myNode.AppendChild(newEl)
                _tempnode = _myNode.SelectSingleNode("weights")
                ' RemoveAll drops the weights element's attributes as well as its children before
                ' the fixed default table is appended in key order.
                _tempnode.RemoveAll()
                _tempnode.AppendChild(createWeight("100", "93"))
                _tempnode.AppendChild(createWeight("150", "130"))
                _tempnode.AppendChild(createWeight("200", "167"))
                _tempnode.AppendChild(createWeight("250", "204"))
                _tempnode.AppendChild(createWeight("300", "241"))
                _tempnode.AppendChild(createWeight("350", "278"))
                _tempnode.AppendChild(createWeight("400", "315"))
                _tempnode.AppendChild(createWeight("450", "352"))
                _tempnode.AppendChild(createWeight("500", "389"))
                _tempnode.AppendChild(createWeight("550", "426"))
                _tempnode.AppendChild(createWeight("600", "463"))
                _tempnode.AppendChild(createWeight("650", "500"))
                _tempnode.AppendChild(createWeight("700", "537"))
                _tempnode.AppendChild(createWeight("750", "574"))
                _tempnode.AppendChild(createWeight("800", "611"))
                _tempnode.AppendChild(createWeight("850", "648"))
                _tempnode.AppendChild(createWeight("900", "685"))
                _tempnode.AppendChild(createWeight("950", "722"))
                _tempnode.AppendChild(createWeight("1000", "759"))
                _tempnode.AppendChild(createWeight("1050", "796"))
                _tempnode.AppendChild(createWeight("1100", "833"))
                _tempnode.AppendChild(createWeight("1150", "870"))
                _tempnode.AppendChild(createWeight("1200", "907"))
                _tempnode.AppendChild(createWeight("1250", "944"))
                _tempnode.AppendChild(createWeight("1300", "981"))
                _tempnode.AppendChild(createWeight("1350", "1018"))
                _tempnode.AppendChild(createWeight("1400", "1055"))
                _tempnode.AppendChild(createWeight("1450", "1092"))
                _tempnode.AppendChild(createWeight("1500", "1129"))
                _tempnode.AppendChild(createWeight("1550", "1166"))
                _tempnode.AppendChild(createWeight("1600", "1203"))
                _tempnode.AppendChild(createWeight("1650", "1240"))
                _tempnode.AppendChild(createWeight("1700", "1277"))
                _tempnode.AppendChild(createWeight("1750", "1314"))
                _tempnode.AppendChild(createWeight("1800", "1351"))
                _tempnode.AppendChild(createWeight("1850", "1388"))
                _tempnode.AppendChild(createWeight("1900", "1425"))
                _tempnode.AppendChild(createWeight("1950", "1462"))
                _tempnode.AppendChild(createWeight("2000", "1499"))
                ' The save runs during construction and writes the whole document. This happens
                ' before the weight splice loop below, so _perweightlist is filled from the new
                ' defaults.
                myDoc.Save(myFileName)
            End Try


            'Creating an item splice
            Try
                ' Each splicing container is optional: if it is missing, SelectSingleNode returns
                ' Nothing and the loop throws at once, leaving the list empty. A child without key
                ' or value stops the loop silently, keeping the entries already added.
                Dim _itemsplicingnode As Xml.XmlNode
                _itemsplicingnode = _myNode.SelectSingleNode("pricesplicing")
                For Each _thisnode As Xml.XmlNode In _itemsplicingnode.ChildNodes
                    Dim _itemName As String
                    Dim _price As String
                    _itemName = _thisnode.Attributes.GetNamedItem("key").Value
                    _price = _thisnode.Attributes.GetNamedItem("value").Value
                    _peritemlist.Add(_itemName, _price)
                Next
            Catch ex As Exception
            End Try
            'Creating an Percentage splice
            Try
                Dim _itemsplicingnode As Xml.XmlNode
                ' This uses the same pattern, reading from percentagesplicing into
                ' _perpercentlist. Child element names are not checked, only their key and value
                ' attributes.
                _itemsplicingnode = _myNode.SelectSingleNode("percentagesplicing")
                For Each _thisnode As Xml.XmlNode In _itemsplicingnode.ChildNodes
                    Dim _itemName As String
                    Dim _price As String
                    _itemName = _thisnode.Attributes.GetNamedItem("key").Value
                    _price = _thisnode.Attributes.GetNamedItem("value").Value
                    _perpercentlist.Add(_itemName, _price)
                Next
            Catch ex As Exception
            End Try
            'Creating an Basket splice
            Try
                Dim _itemsplicingnode As Xml.XmlNode
                ' cartsplicing feeds _percartlist, which GetBasketSplice exposes.
                _itemsplicingnode = _myNode.SelectSingleNode("cartsplicing")
                For Each _thisnode As Xml.XmlNode In _itemsplicingnode.ChildNodes
                    Dim _itemName As String
                    Dim _price As String
                    _itemName = _thisnode.Attributes.GetNamedItem("key").Value
                    _price = _thisnode.Attributes.GetNamedItem("value").Value
                    _percartlist.Add(_itemName, _price)
                Next
            Catch ex As Exception
            End Try
            'Creating an Weight splice
            Try
                Dim _itemsplicingnode As Xml.XmlNode
                ' Both the default weight elements and the item elements written by rebuildNode
                ' carry key and value attributes, so either form loads here.
                _itemsplicingnode = _myNode.SelectSingleNode("weights")
                For Each _thisnode As Xml.XmlNode In _itemsplicingnode.ChildNodes
                    Dim _itemName As String
                    Dim _price As String
                    _itemName = _thisnode.Attributes.GetNamedItem("key").Value
                    _price = _thisnode.Attributes.GetNamedItem("value").Value
                    _perweightlist.Add(_itemName, _price)
                Next
            Catch ex As Exception
            End Try
            'Creating an Cartweight splice
            Try
                Dim _itemsplicingnode As Xml.XmlNode
                ' cartweights is optional like the other containers; without it _percartweightlist
                ' stays empty.
                _itemsplicingnode = _myNode.SelectSingleNode("cartweights")
                For Each _thisnode As Xml.XmlNode In _itemsplicingnode.ChildNodes
                    Dim _itemName As String
                    Dim _price As String
                    _itemName = _thisnode.Attributes.GetNamedItem("key").Value
                    _price = _thisnode.Attributes.GetNamedItem("value").Value
                    _percartweightlist.Add(_itemName, _price)
                Next
            Catch ex As Exception
            End Try

        End Sub

        ''' <summary>
        ''' Builds a "weight" element with "key" and "value" attributes in myDoc. It is called
        ''' only by the "maintain" upgrade in populateMe.
        ''' </summary>
        Private Function createWeight(ByVal _weight As String, ByVal _price As String) As Xml.XmlNode
            Dim _node As Xml.XmlNode
            _node = myDoc.CreateElement("weight")
            Dim newAtt As Xml.XmlAttribute
            newAtt = myDoc.CreateAttribute("key")
            newAtt.Value = _weight
            _node.Attributes.Append(newAtt)

            newAtt = myDoc.CreateAttribute("value")
            newAtt.Value = _price
            _node.Attributes.Append(newAtt)
            Return _node
        End Function

        Private Function createItem(ByVal _weight As String, ByVal _price As String) As Xml.XmlNode
            Dim _node As Xml.XmlNode
            _node = myDoc.CreateElement("pricesplice")
            Dim newAtt As Xml.XmlAttribute
            newAtt = myDoc.CreateAttribute("limit")
            newAtt.Value = _weight
            _node.Attributes.Append(newAtt)

            newAtt = myDoc.CreateAttribute("price")
            newAtt.Value = _price
            _node.Attributes.Append(newAtt)
            Return _node
        End Function

        ''' <summary>
        ''' Writes the current state into an existing zone element. Every attribute set here, and
        ''' the description, minshipping and maxshipping children, must already exist, or
        ''' GetNamedItem or SelectSingleNode returns Nothing and the assignment throws. The maintain
        ''' child and the weights/weightValues lists are not written.
        ''' </summary>
        Friend Sub rebuildNode(ByRef _inNode As Xml.XmlNode, ByVal doc As Xml.XmlDocument)
            _inNode.Attributes.GetNamedItem("title").Value = title
            ' This reverses the load scaling: fixedPrice 1.25 becomes 125 and is written as "125".
            Dim _price As Double = fixedPrice * 100

            _inNode.Attributes.GetNamedItem("peritem").Value = _price.ToString
            _price = perBasket * 100
            _inNode.Attributes.GetNamedItem("perbasket").Value = _price.ToString

            _inNode.Attributes.GetNamedItem("taxrate").Value = taxRate
            _price = perBasket * 100
            _inNode.Attributes.GetNamedItem("perbasket").Value = _price.ToString
            _price = percentRate * 100
            _inNode.Attributes.GetNamedItem("perpercent").Value = _price.ToString


            ' The policy is written as is, so an empty policy from the title constructor becomes
            ' an empty attribute.
            _inNode.Attributes.GetNamedItem("policy").Value = policy

            If isItemSpliced Then
                _inNode.Attributes.GetNamedItem("itemsplice").Value = "1"
            Else
                _inNode.Attributes.GetNamedItem("itemsplice").Value = "0"
            End If

            If isBasketSpliced Then
                _inNode.Attributes.GetNamedItem("basketsplice").Value = "1"
            Else
                _inNode.Attributes.GetNamedItem("basketsplice").Value = "0"
            End If

            If tax_exempt = False Then
                _inNode.Attributes.GetNamedItem("taxexempt").Value = "0"
            Else
                _inNode.Attributes.GetNamedItem("taxexempt").Value = "1"
            End If

            If enabled = True Then
                _inNode.Attributes.GetNamedItem("enabled").Value = "1"
            Else
                _inNode.Attributes.GetNamedItem("enabled").Value = "0"
            End If

            ' description must be an existing child; its text is replaced, not appended to.
            _inNode.SelectSingleNode("description").InnerText = description
            _price = minPrice * 100
            _inNode.SelectSingleNode("minshipping").Attributes.GetNamedItem("price").Value = _price.ToString
            _price = maxPrice * 100
            _inNode.SelectSingleNode("maxshipping").Attributes.GetNamedItem("price").Value = _price.ToString
            _price = minThreshold * 100
            _inNode.SelectSingleNode("minshipping").Attributes.GetNamedItem("threshold").Value = _price.ToString
            _price = maxThreshold * 100
            _inNode.SelectSingleNode("maxshipping").Attributes.GetNamedItem("threshold").Value = _price.ToString

            Dim _newNode As Xml.XmlNode = Nothing
            Dim _newAtt As Xml.XmlAttribute = Nothing

            ' If the container exists, RemoveAll clears its children and attributes. If it is
            ' missing, RemoveAll on Nothing throws and the Catch appends a new empty one. In both
            ' cases the later SelectSingleNode calls find exactly one container.
            Try
                _inNode.SelectSingleNode("pricesplicing").RemoveAll()
            Catch ex As Exception
                _newNode = doc.CreateElement("pricesplicing")
                _inNode.AppendChild(_newNode)
            End Try

            ' A list set to Nothing through SetItemSplice leaves the container present but empty.
            If Not _peritemlist Is Nothing Then
                For Each _item As DictionaryEntry In _peritemlist
                    _newNode = doc.CreateElement("item")
                    _newAtt = doc.CreateAttribute("key")
                    ' TrimStart removes leading spaces from keys, so " 10" is written as "10".
                    _newAtt.Value = _item.Key.ToString.TrimStart()
                    _newNode.Attributes.Append(_newAtt)

                    _newAtt = doc.CreateAttribute("value")
                    _newAtt.Value = _item.Value
                    _newNode.Attributes.Append(_newAtt)
                    _inNode.SelectSingleNode("pricesplicing").AppendChild(_newNode)
                Next

            End If

            'Rebuild percentage splicing
            Try
                ' This uses the same clear-or-create step as pricesplicing, so the container
                ' always exists before items are appended.
                _inNode.SelectSingleNode("percentagesplicing").RemoveAll()
            Catch ex As Exception
                _newNode = doc.CreateElement("percentagesplicing")
                _inNode.AppendChild(_newNode)
            End Try

            ' If _perpercentlist is Nothing, percentagesplicing is written empty.
            If Not _perpercentlist Is Nothing Then
                For Each _item As DictionaryEntry In _perpercentlist
                    _newNode = doc.CreateElement("item")
                    _newAtt = doc.CreateAttribute("key")
                    _newAtt.Value = _item.Key.ToString.TrimStart()
                    _newNode.Attributes.Append(_newAtt)

                    _newAtt = doc.CreateAttribute("value")
                    _newAtt.Value = _item.Value
                    _newNode.Attributes.Append(_newAtt)
                    _inNode.SelectSingleNode("percentagesplicing").AppendChild(_newNode)
                Next

            End If


            'Rebuild basket splicing
            Try
                ' cartsplicing is handled the same way: it is cleared or created, then refilled
                ' from _percartlist.
                _inNode.SelectSingleNode("cartsplicing").RemoveAll()
            Catch ex As Exception
                _newNode = doc.CreateElement("cartsplicing")
                _inNode.AppendChild(_newNode)
            End Try
            If Not _percartlist Is Nothing Then
                For Each _item As DictionaryEntry In _percartlist
                    _newNode = doc.CreateElement("item")
                    _newAtt = doc.CreateAttribute("key")
                    _newAtt.Value = _item.Key.ToString.TrimStart()
                    _newNode.Attributes.Append(_newAtt)

                    _newAtt = doc.CreateAttribute("value")
                    _newAtt.Value = _item.Value
                    _newNode.Attributes.Append(_newAtt)
                    _inNode.SelectSingleNode("cartsplicing").AppendChild(_newNode)
                Next
            End If

            'Rebuild Weight splicing

            Try
                ' The weights table is rewritten as item elements instead of the weight elements
                ' the maintain upgrade creates; populateMe reads both alike.
                _inNode.SelectSingleNode("weights").RemoveAll()
            Catch ex As Exception
                _newNode = doc.CreateElement("weights")
                _inNode.AppendChild(_newNode)
            End Try


            ' The refill comes from _perweightlist, not from the weights ArrayList field.
            If Not _perweightlist Is Nothing Then
                For Each _item As DictionaryEntry In _perweightlist
                    _newNode = doc.CreateElement("item")
                    _newAtt = doc.CreateAttribute("key")
                    _newAtt.Value = _item.Key.ToString.TrimStart()
                    _newNode.Attributes.Append(_newAtt)

                    _newAtt = doc.CreateAttribute("value")
                    _newAtt.Value = _item.Value
                    _newNode.Attributes.Append(_newAtt)
                    _inNode.SelectSingleNode("weights").AppendChild(_newNode)
                Next

            End If


            'Rebuild carweight splicing

            Try
                ' cartweights is handled the same way as the other containers: it is cleared or
                ' created, then refilled from _percartweightlist.
                _inNode.SelectSingleNode("cartweights").RemoveAll()
            Catch ex As Exception
                _newNode = doc.CreateElement("cartweights")
                _inNode.AppendChild(_newNode)
            End Try


            If Not _percartweightlist Is Nothing Then
                For Each _item As DictionaryEntry In _percartweightlist
                    _newNode = doc.CreateElement("item")
                    _newAtt = doc.CreateAttribute("key")
                    _newAtt.Value = _item.Key.ToString.TrimStart()
                    _newNode.Attributes.Append(_newAtt)

                    _newAtt = doc.CreateAttribute("value")
                    _newAtt.Value = _item.Value
                    _newNode.Attributes.Append(_newAtt)
                    _inNode.SelectSingleNode("cartweights").AppendChild(_newNode)
                Next
            End If
        End Sub

        Friend Function getTitle() As String
            Return title
        End Function

        Friend Sub setTitle(ByVal _title As String)
            title = _title
        End Sub

        Friend Function getTaxRate() As String
            Return taxRate
        End Function

        Friend Sub setTaxRate(ByVal _rate As String)
            taxRate = _rate
        End Sub

        Friend Function getPercentRate() As Double
            Return percentRate
        End Function

        ''' <summary>
        ''' The rate is expected on the loaded scale, because rebuildNode multiplies it by 100; 0.15
        ''' is written as "15".
        ''' </summary>
        Friend Sub setPercentRate(ByVal _rate As Double)
            percentRate = _rate
        End Sub

        Friend Function getTaxExempt() As Boolean
            Return tax_exempt
        End Function

        Friend Sub setTaxExempt(ByVal _tax_exempt As Boolean)
            tax_exempt = _tax_exempt
        End Sub

        Friend Function getFixedPrice() As Double
            Return fixedPrice
        End Function

        ''' <summary>
        ''' Like the other money setters, this takes whole units and does not validate the value.
        ''' </summary>
        Friend Sub setFixedPrice(ByVal _fixedPrice As Double)
            fixedPrice = _fixedPrice
        End Sub

        Friend Function getPrice() As Double
            Return price
        End Function

        Friend Sub setPrice(ByVal _price As Double)
            price = _price
        End Sub

        Friend Function getPerWeight() As Double
            Return perweight
        End Function

        Friend Sub setPerWeight(ByVal _price As Double)
            perweight = _price
        End Sub
        'PerCartWeight
        Friend Function getPerCartWeight() As Double
            Return percartweight
        End Function

        Friend Sub setPerCartWeight(ByVal _price As Double)
            percartweight = _price
        End Sub
        'PerBasket
        Friend Function getPerBasket() As Double
            Return perBasket
        End Function

        Friend Sub setPerBasket(ByVal _price As Double)
            perBasket = _price
        End Sub

        Friend Function getEnabled() As Boolean
            Return enabled
        End Function

        Friend Sub setEnabled(ByVal _enabled As Boolean)
            enabled = _enabled
        End Sub

        Friend Function getDescription() As String
            Return description
        End Function

        Friend Sub setDescription(ByVal _description As String)
            description = _description
        End Sub

        Friend Function getMinPrice() As Double
            Return minPrice
        End Function

        ''' <summary>
        ''' minPrice and the thresholds below use the same whole-unit scale, and no ordering between
        ''' min and max is enforced.
        ''' </summary>
        Friend Sub setMinPrice(ByVal _value As Double)
            minPrice = _value
        End Sub

        Friend Function getMaxPrice() As Double
            Return maxPrice
        End Function

        Friend Sub setMaxPrice(ByVal _value As Double)
            maxPrice = _value
        End Sub

        Friend Function getMinThreshold() As Double
            Return minThreshold
        End Function

        Friend Sub setMinThreshold(ByVal _rate As Double)
            minThreshold = _rate
        End Sub

        Friend Function getMaxThreshold() As Double
            Return maxThreshold
        End Function

        Friend Sub setMaxThreshold(ByVal _value As Double)
            maxThreshold = _value
        End Sub

        Friend Function getWeights() As ArrayList
            Return weights
        End Function

        ''' <summary>
        ''' Replacing weights without replacing weightValues to match breaks the index pairing that
        ''' getValueByWeight relies on.
        ''' </summary>
        Friend Sub setWeights(ByVal _weights As ArrayList)
            weights = _weights
        End Sub

        Friend Function getWeightValues() As ArrayList
            Return weightValues
        End Function

        Friend Sub setWeightValues(ByVal _weightValues As ArrayList)
            weightValues = _weightValues
        End Sub

        'Splicing settings
        Friend Property isItemSpliced() As Boolean
            Get
                Return _isitemspliced
            End Get

            Set(ByVal value As Boolean)
                _isitemspliced = value
            End Set
        End Property

        Friend Property isBasketSpliced() As Boolean
            Get
                Return _isbasketspliced
            End Get

            Set(ByVal value As Boolean)
                _isbasketspliced = value
            End Set
        End Property

        ''' <summary>
        ''' The splice getters return the fields themselves, so entries added or removed through the
        ''' result show up in the next rebuildNode.
        ''' </summary>
        Friend Function GetItemSplice() As PelradexLibrary.Collections.KeyedList
            Return _peritemlist
        End Function

        Friend Function GetBasketSplice() As PelradexLibrary.Collections.KeyedList
            Return _percartlist
        End Function

        Friend Function GetPercSplice() As PelradexLibrary.Collections.KeyedList
            Return _perpercentlist
        End Function

        Friend Function GetWeightSplice() As PelradexLibrary.Collections.KeyedList
            Return _perweightlist
        End Function
        Friend Function GetCartWeightSplice() As PelradexLibrary.Collections.KeyedList
            Return _percartweightlist
        End Function

        ''' <summary>
        ''' Any of these setters may be given Nothing, and rebuildNode then writes that container
        ''' empty.
        ''' </summary>
        Friend Sub SetItemSplice(ByVal _list As PelradexLibrary.Collections.KeyedList)
            _peritemlist = _list
        End Sub
        Friend Sub SetBasketSplice(ByVal _list As PelradexLibrary.Collections.KeyedList)
            _percartlist = _list
        End Sub
        Friend Sub SetPercSplice(ByVal _list As PelradexLibrary.Collections.KeyedList)
            _perpercentlist = _list
        End Sub
        Friend Sub SetWeightSplice(ByVal _list As PelradexLibrary.Collections.KeyedList)
            _perweightlist = _list
        End Sub
        Friend Sub SetCartWeightSplice(ByVal _list As PelradexLibrary.Collections.KeyedList)
            _percartweightlist = _list
        End Sub
    End Class
End Namespace

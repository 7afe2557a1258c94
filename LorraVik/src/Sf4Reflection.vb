Imports System.Reflection

''' <summary>
''' Reflection helpers that move property values by name. Every failure is swallowed, so the caller
''' gets no signal.
''' </summary>
Module Sf4Reflection

    Public Sub DuplicateControls(ByRef Sender As Object, ByRef Receiver As Object)
        Dim instanceType As Type
        Dim child As Object
        For Each child In Sender.controls
            instanceType = child.GetType
        Next
    End Sub

    '
    ' Dimensions are my term scheme for transfering property or process data between objects.
    '
    Public Sub DuplicateDimensionsData(ByRef DimensionsSender As Object, ByRef DimensionsReceiver As Object)

        'duplicates all  fields that are in common with the two objects.
        'duplicate all data between classes with only it's properties defined

        Dim DimensionsChildType, DimensionsParentType As Type
        Dim CurrentSndrProp, CurrentRcvrProp As PropertyInfo
        DimensionsChildType = DimensionsSender.GetType
        Dim DimensionsSenderProperties As PropertyInfo() = DimensionsChildType.GetProperties
        Dim currentProperty As PropertyInfo
        DimensionsParentType = DimensionsReceiver.GetType
        Dim ElementObjectValue, NewDimensionsPropertyValue As Object
        ' Each property is tried on its own; a failure skips only that property.
        For Each currentProperty In DimensionsSenderProperties ' the properties of the object
            Try
                'returns the matching properties of the Receiver and the Sender
                CurrentRcvrProp = DimensionsParentType.GetProperty(currentProperty.Name)
                CurrentSndrProp = DimensionsChildType.GetProperty(currentProperty.Name)
                'returns the value from the Sender
                ElementObjectValue = CurrentSndrProp.GetValue(DimensionsSender, Nothing)
                'Used to convert the value for the properties from one type to another.
                Dim TypeForAssignment As Type = CurrentRcvrProp.PropertyType
                ' Convert.ChangeType needs IConvertible values. Nothing converts to Nothing for
                ' reference types but throws for value types, so such values are skipped.
                NewDimensionsPropertyValue = Convert.ChangeType(ElementObjectValue, TypeForAssignment)
                'if we are set to receive the new value, assign it to the receiver
                If CurrentRcvrProp.CanWrite Then
                    CurrentRcvrProp.SetValue(DimensionsReceiver, NewDimensionsPropertyValue, Nothing)
                End If
            Catch ex As Exception
            End Try
        Next
    End Sub

    '
    ' Dimensions are my term scheme for transfering property or process data between objects.
    '
    Public Sub CopyProperty(ByRef DimensionsSender As Object, ByRef DimensionsReceiver As Object, ByVal PropertyName As String)


        'duplicate data between classes with fields that want to access eachother's data.
        Dim DimensionsChildType As Type = DimensionsSender.GetType
        Dim DimensionsParentType As Type = DimensionsReceiver.GetType
        Dim CurrentSndrProp As PropertyInfo
        Dim CurrentRcvrProp As PropertyInfo
        Dim DimensionsSenderProperties As PropertyInfo()
        Dim ElementObjectValue As Object
        DimensionsSenderProperties = DimensionsChildType.GetProperties
        Dim NewDimensionsPropertyValue As Object
        ' Any failure, such as a missing property or a failed conversion, leaves the receiver
        ' unchanged.
        Try
            'returns the property from the Receiver
            CurrentRcvrProp = DimensionsParentType.GetProperty(PropertyName)
            Dim TypeForAssignment As Type = CurrentRcvrProp.PropertyType
            'Read the value from the property of the Sender
            CurrentSndrProp = DimensionsChildType.GetProperty(PropertyName)
            ElementObjectValue = CurrentSndrProp.GetValue(DimensionsSender, Nothing)
            'Used to convert the value for the properties from one type to another.
            NewDimensionsPropertyValue = Convert.ChangeType(ElementObjectValue, TypeForAssignment)
            'if we are set to receive the new value, assign it to the receiver
            If CurrentRcvrProp.CanWrite Then
                CurrentRcvrProp.SetValue(DimensionsReceiver, NewDimensionsPropertyValue, Nothing)
            End If
        Catch ex As Exception
        End Try
    End Sub
    '
    ' Dimensions are my term scheme for transfering property or process data between objects.
    '
    Public Sub SetProperty(ByRef DimensionsReceiver As Object, ByVal PropertyName As String, ByVal DimensionsPropertyValue As Object)

        'create proc to change a property value
        Dim TypeForAssignmentToReceiver As Type = DimensionsReceiver.GetType
        Dim CurrentRcvrProp As PropertyInfo
        Dim NewDimensionsPropertyValue As Object
        Try
            'returns the property from the Receiver
            CurrentRcvrProp = TypeForAssignmentToReceiver.GetProperty(PropertyName)
            ' The data classes keep their fields in Friend properties and SetX methods (the import wizard's names).
            If CurrentRcvrProp Is Nothing Then CurrentRcvrProp = TypeForAssignmentToReceiver.GetProperty(PropertyName, BindingFlags.Instance Or BindingFlags.NonPublic)
            If CurrentRcvrProp Is Nothing Then
                Dim setter As MethodInfo = TypeForAssignmentToReceiver.GetMethod(PropertyName, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                setter.Invoke(DimensionsReceiver, New Object() {Convert.ChangeType(DimensionsPropertyValue, setter.GetParameters()(0).ParameterType)})
                Exit Sub
            End If
            'Used to convert the value for the properties from one type to another.
            Dim type_ As Type = CurrentRcvrProp.PropertyType
            ' The value is converted to the property's type, e.g. "42" for an Integer property
            ' becomes 42; "abc" throws and nothing is set.
            NewDimensionsPropertyValue = Convert.ChangeType(DimensionsPropertyValue, type_)
            'Set the new Value in the Receiver
            'if we are set to receive the new value, assign it to the receiver
            If CurrentRcvrProp.CanWrite Then
                CurrentRcvrProp.SetValue(DimensionsReceiver, NewDimensionsPropertyValue, Nothing)
            End If


        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' "None" tells the full overload to use the receiver's own name.
    ''' </summary>
    Public Sub SetText(ByRef DimensionsReceiver As Object, ByVal PropertyName As String, ByVal DimensionsPropertyValue As Object, ByVal FormName As String)
        SetText(DimensionsReceiver, PropertyName, DimensionsPropertyValue, FormName, "None")
    End Sub
    ''' <summary>
    ''' The receiver must expose name and text members, which are read by late binding. The text set
    ''' is GoLang.FindText's result, set without conversion.
    ''' </summary>
    Public Sub SetText(ByRef DimensionsReceiver As Object, ByVal PropertyName As String, ByVal DimensionsPropertyValue As Object, ByVal FormName As String, ByVal ObjectName As String)


        'create proc to change a property value if it has a LangText property.
        Dim TypeForAssignmentToReceiver As Type = DimensionsReceiver.GetType
        Dim CurrentRcvrProp As PropertyInfo
        Try
            'returns the property from the Receiver
            CurrentRcvrProp = TypeForAssignmentToReceiver.GetProperty(PropertyName)

            'Set the new Value in the Receiver
            'if we are set to receive the new value, assign it to the receiver
            If CurrentRcvrProp.CanWrite Then
                'first we need to Get our From's pointer to the text data.
                If ObjectName = "None" Then
                    DimensionsPropertyValue = GoLang.FindText(FormName, DimensionsReceiver.name, DimensionsReceiver.text)
                Else
                    DimensionsPropertyValue = GoLang.FindText(FormName, ObjectName, DimensionsReceiver.text)
                End If
                CurrentRcvrProp.SetValue(DimensionsReceiver, DimensionsPropertyValue, Nothing)
            End If


        Catch ex As Exception
        End Try

    End Sub
    '
    ' Dimensions are my term scheme for transfering property or process data between objects.
    '
    Public Sub GetProperty(ByRef DimensionsReceiver As Object, ByVal PropertyName As String, ByRef DimensionsPropertyValue As Object)

        'create proc to return the propert value

        Dim DimensionsParentType As Type = DimensionsReceiver.GetType
        Dim CurrentSndrProp As PropertyInfo
        Dim ElementObjectValue As Object
        Dim TypeForAssignment As Type
        Try
            'returns local property from the Receiver
            CurrentSndrProp = DimensionsParentType.GetProperty(PropertyName)
            'first check the type of the propertyName
            If DimensionsPropertyValue Is Nothing Then
                TypeForAssignment = CurrentSndrProp.PropertyType
            Else
                TypeForAssignment = DimensionsPropertyValue.GetType
            End If

            ' For an unreadable property the value stays Nothing, which throws for value types and
            ' leaves the caller's value as it was.
            If CurrentSndrProp.CanRead Then
                'Read the value from the Receiver
                ElementObjectValue = CurrentSndrProp.GetValue(DimensionsReceiver, Nothing)
            End If
            ' convert the value to the requested type.
            DimensionsPropertyValue = Convert.ChangeType(ElementObjectValue, TypeForAssignment)


        Catch ex As Exception

        End Try

    End Sub


End Module

Imports Microsoft.VisualBasic.FileIO

''' <summary>
''' Parameter definitions: names such as "Pb-03", the text the lists show for a register value,
''' the model's .par file and its table of running status items.
''' </summary>
Module Module_Parameter

    'Running status items of every model: register (hex text), description and magnification
    Private ReadOnly StatusItems(,) As String = {
        {"1001", "Running frequency (Hz)", "100"},
        {"1002", "Setting frequency (Hz)", "100"},
        {"1003", "DC bus voltage (V)", "10"},
        {"1004", "Output voltage (V)", "1"},
        {"1005", "Output current (A)", "100"},
        {"1006", "Output power (kW)", "10"},
        {"1007", "Output torque (%)", "10"},
        {"1008", "Running speed (rpm)", "1"},
        {"1009", "DI input state", "1"},
        {"100A", "DO output state", "1"}}

    ''' <summary>
    ''' Splits a parameter name: "P", the group as one hex digit, "-" or ".", then the index.
    ''' "Pb-03" gives group 11, index 3.
    ''' </summary>
    Public Sub DropGroupIndex(ByVal name As String, ByRef group As Short, ByRef index As Short)
        name = Trim(name)
        group = CShort(Val("&H" & Mid(name, 2, 1)))
        index = CShort(Val(Mid(name, 4)))
    End Sub

    'The number a text stands for in a parameter's display style: hex for style 1 (the trailing "&"
    'keeps four digits above 7FFF positive), decimal otherwise, unrounded
    Function StyledValue(ByVal text As String, ByVal style As Short) As Double
        Return If(style = 1, Val("&H" & Trim(text) & "&"), Val(Trim(text)))
    End Function

    'A value divided by its magnification, with as many decimals as the magnification has zeros
    Function ScaleValue(ByVal value As Integer, ByVal exponent As Integer) As String
        If exponent <= 1 Then Return value.ToString()
        Return Format(value / exponent, "0." & New String("0"c, Len(CStr(exponent)) - 1))
    End Function

    ''' <summary>
    ''' The text the lists show for a raw register value of CurrentDrive's parameter.
    ''' </summary>
    Public Function GenValue(ByVal group As Short, ByVal index As Short, ByVal raw As Integer) As String
        If CurrentDrive.Para Is Nothing Then Return raw.ToString()
        With CurrentDrive.Para(group, index)
            Select Case .Style
                Case 1
                    Return raw.ToString("X" & Len(.DefaultValue))
                Case 2
                    Return raw.ToString(New String("0"c, Len(.DefaultValue)))
                Case Else
                    If .Signed = 1 And raw > &H7FFF Then raw -= &H10000
                    Return ScaleValue(raw, .Exponent)
            End Select
        End With
    End Function

    ''' <summary>
    ''' Loads the model's parameter definitions from its .par file in the program folder.
    ''' </summary>
    Public Function ReadParameterInfoFromFile(ByVal model As String) As Parameter(,)
        Dim Para(255, 100) As Parameter
        Dim group, index As Short
        Dim fileName As String = If(model = "KE600A", KE600ParaFile, KE300ParaFile)

        Using reader As New TextFieldParser(sWorkPath & fileName)
            reader.SetDelimiters(",")
            Do While Not reader.EndOfData
                Dim row() As String = reader.ReadFields()
                If row(0) <> "Address code" Then
                    DropGroupIndex(row(1), group, index)
                    With Para(group, index)
                        .Addr = row(0)
                        .ParaName = row(1)
                        .Desc = row(2)
                        .MemoryValue = row(3)
                        .DefaultValue = row(4)
                        .Exponent = CShort(row(5))
                        .CanWrite = CShort(row(6))
                        .Signed = CShort(row(7))
                        .Style = CShort(row(8))
                        .Min = row(9)
                        .Max = row(10)
                        .Common = row(11)
                        .Group = group
                    End With
                End If
            Loop
        End Using
        Return Para
    End Function

    ''' <summary>
    ''' A drive's 40 status slots, the used ones from 0 without gaps.
    ''' </summary>
    Public Function InitialStatusArray(ByVal model As String) As Parameter()
        Dim Status(39) As Parameter
        For i As Integer = 0 To StatusItems.GetUpperBound(0)
            Status(i).Addr = StatusItems(i, 0)
            Status(i).Desc = StatusItems(i, 1)
            Status(i).Exponent = CShort(StatusItems(i, 2))
        Next
        Return Status
    End Function

End Module

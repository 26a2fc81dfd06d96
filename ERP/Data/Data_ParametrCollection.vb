Imports System.Data.Common

Namespace Data

    ''' <summary>
    ''' One command parameter: Name always starts with '@'; Value Nothing is sent as DBNull.
    ''' </summary>
    Public Class Data_Parametr
        Public Property Name As String
        Public Property Type As SqlDbType
        Public Property Value As Object
        Public Property IS_Output As Boolean
        ''' <summary>0 lets the provider size the parameter from its value.</summary>
        Public Property Size As Integer
    End Class

    ''' <summary>
    ''' The parameters the program hands to the data layer. Names come with or without '@' and in any
    ''' case; one name stands once (a later Add replaces the earlier value).
    ''' </summary>
    Public Class Data_ParametrCollection
        Implements IEnumerable(Of Data_Parametr)

        Private ReadOnly Items As New List(Of Data_Parametr)

        Public Sub Add(ByVal Name As String, ByVal Type As SqlDbType, ByVal Value As Object, Optional ByVal IS_Output As Boolean = False, Optional ByVal Size As Integer = 0)
            If Not Name.StartsWith("@") Then Name = "@" & Name
            If TypeOf Value Is DBNull Then Value = Nothing
            Dim P As Data_Parametr = Item(Name)
            If P Is Nothing Then
                P = New Data_Parametr With {.Name = Name}
                Items.Add(P)
            End If
            P.Type = Type : P.Value = Value : P.IS_Output = IS_Output : P.Size = Size
        End Sub

        ''' <summary>The parameter of that name ('@' optional, any case), or Nothing.</summary>
        Default Public ReadOnly Property Item(ByVal Name As String) As Data_Parametr
            Get
                If Not Name.StartsWith("@") Then Name = "@" & Name
                Return Items.Find(Function(P) String.Equals(P.Name, Name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        ''' <summary>
        ''' Adds every parameter to a provider command: a SqlCommand gets the SqlDbType itself, any
        ''' other provider the matching DbType. An empty text for a column that is not text (a box
        ''' left empty) goes as NULL.
        ''' </summary>
        Public Sub Fill_Command(ByVal Command As DbCommand)
            For Each P As Data_Parametr In Items
                Dim DP As DbParameter = Command.CreateParameter()
                DP.ParameterName = P.Name
                If TypeOf DP Is Global.System.Data.SqlClient.SqlParameter Then
                    CType(DP, Global.System.Data.SqlClient.SqlParameter).SqlDbType = P.Type
                Else
                    DP.DbType = New Global.System.Data.SqlClient.SqlParameter With {.SqlDbType = P.Type}.DbType
                End If
                If P.IS_Output Then DP.Direction = ParameterDirection.InputOutput
                If P.Size > 0 Then DP.Size = P.Size
                DP.Value = If(P.Value, DBNull.Value)
                If "".Equals(P.Value) AndAlso Not {SqlDbType.VarChar, SqlDbType.NVarChar, SqlDbType.Char, SqlDbType.NChar, SqlDbType.Text, SqlDbType.NText}.Contains(P.Type) Then DP.Value = DBNull.Value
                Command.Parameters.Add(DP)
            Next
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of Data_Parametr) Implements IEnumerable(Of Data_Parametr).GetEnumerator
            Return Items.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function
    End Class

    ''' <summary>Named by an Imports of the program (Form_P_MeasurementUnits.vb); it has no members.</summary>
    Public Class Od_SQL
    End Class

End Namespace

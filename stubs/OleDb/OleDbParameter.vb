' Stand-in for System.Data.OleDb (Jet/OLE DB is not available here): parameters, bound by
' position as OLE DB does, whatever their names.
Namespace Global.System.Data.OleDb

    Friend Class OleDbParameter
        Inherits Common.DbParameter

        Private mNombre As String
        Private mColumna As String
        Private mValor As Object
        Private mTamano As Integer
        Private mDireccion As ParameterDirection = ParameterDirection.Input
        Private mVersion As DataRowVersion = DataRowVersion.Current
        Private mNulable As Boolean
        Private mMapeoNulo As Boolean
        Private mTipo As OleDbType = OleDbType.VarWChar

        ''' <summary>
        ''' The type stays VarWChar whatever the value is, whereas the public class infers its
        ''' OleDbType from the value given.
        ''' </summary>
        Public Sub New(ByVal nombre As String, ByVal valor As Object)
            mNombre = nombre
            mValor = valor
        End Sub

        Public Sub New(ByVal nombre As String, ByVal tipo As OleDbType, ByVal tamano As Integer, ByVal columna As String)
            mNombre = nombre
            mTipo = tipo
            mTamano = tamano
            mColumna = columna
        End Sub

        ''' <summary>
        ''' Precision and scale are taken but dropped in this stub, while the public class keeps
        ''' them in Precision and Scale.
        ''' </summary>
        Public Sub New(ByVal nombre As String, ByVal tipo As OleDbType, ByVal tamano As Integer, ByVal direccion As ParameterDirection, _
                       ByVal nulable As Boolean, ByVal precision As Byte, ByVal escala As Byte, ByVal columna As String, _
                       ByVal version As DataRowVersion, ByVal valor As Object)
            Me.New(nombre, tipo, tamano, columna)
            mDireccion = direccion
            mNulable = nulable
            mVersion = version
            mValor = valor
        End Sub

        ''' <summary>
        ''' Setting DbType does nothing here, and reading it maps only four OleDbType values, with
        ''' every other type read as String; in the public class, setting DbType also changes
        ''' OleDbType to match.
        ''' </summary>
        Public Overrides Property DbType() As DbType
            Get
                Select Case mTipo
                    Case OleDbType.SmallInt : Return DbType.Int16
                    Case OleDbType.Integer : Return DbType.Int32
                    Case OleDbType.Double : Return DbType.Double
                    Case OleDbType.DBDate : Return DbType.DateTime
                    Case Else : Return DbType.String
                End Select
            End Get
            Set(ByVal value As DbType)
            End Set
        End Property

        ''' <summary>
        ''' This does nothing in this stub, whereas the public class sets the type back to the one
        ''' inferred from Value.
        ''' </summary>
        Public Overrides Sub ResetDbType()
        End Sub

        Public Overrides Property Direction() As ParameterDirection
            Get
                Return mDireccion
            End Get
            Set(ByVal value As ParameterDirection)
                mDireccion = value
            End Set
        End Property

        Public Overrides Property IsNullable() As Boolean
            Get
                Return mNulable
            End Get
            Set(ByVal value As Boolean)
                mNulable = value
            End Set
        End Property

        Public Overrides Property ParameterName() As String
            Get
                Return mNombre
            End Get
            Set(ByVal value As String)
                mNombre = value
            End Set
        End Property

        Public Overrides Property Size() As Integer
            Get
                Return mTamano
            End Get
            Set(ByVal value As Integer)
                mTamano = value
            End Set
        End Property

        Public Overrides Property SourceColumn() As String
            Get
                Return mColumna
            End Get
            Set(ByVal value As String)
                mColumna = value
            End Set
        End Property

        Public Overrides Property SourceColumnNullMapping() As Boolean
            Get
                Return mMapeoNulo
            End Get
            Set(ByVal value As Boolean)
                mMapeoNulo = value
            End Set
        End Property

        Public Overrides Property SourceVersion() As DataRowVersion
            Get
                Return mVersion
            End Get
            Set(ByVal value As DataRowVersion)
                mVersion = value
            End Set
        End Property

        Public Overrides Property Value() As Object
            Get
                Return mValor
            End Get
            Set(ByVal value As Object)
                mValor = value
            End Set
        End Property

    End Class

    Friend Class OleDbParameterCollection
        Inherits Common.DbParameterCollection

        Private mLista As New List(Of OleDbParameter)

        ''' <summary>
        ''' Nothing checks the parameter here, so Nothing, or a parameter already held by another
        ''' collection, is stored, where the public class throws.
        ''' </summary>
        Public Overloads Function Add(ByVal parametro As OleDbParameter) As OleDbParameter
            mLista.Add(parametro)
            Return parametro
        End Function

        Public Overloads Overrides Function Add(ByVal value As Object) As Integer
            mLista.Add(CType(value, OleDbParameter))
            Return mLista.Count - 1
        End Function

        Public Overrides Sub AddRange(ByVal values As Array)
            For Each parametro As OleDbParameter In values
                mLista.Add(parametro)
            Next
        End Sub

        Public Overrides Sub Clear()
            mLista.Clear()
        End Sub

        Public Overrides Function Contains(ByVal value As Object) As Boolean
            Return mLista.Contains(CType(value, OleDbParameter))
        End Function

        Public Overrides Function Contains(ByVal value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(ByVal array As Array, ByVal index As Integer)
            CType(mLista, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides ReadOnly Property Count() As Integer
            Get
                Return mLista.Count
            End Get
        End Property

        Public Overrides Function GetEnumerator() As IEnumerator
            Return mLista.GetEnumerator()
        End Function

        Protected Overrides Function GetParameter(ByVal index As Integer) As Common.DbParameter
            Return mLista(index)
        End Function

        Protected Overrides Function GetParameter(ByVal parameterName As String) As Common.DbParameter
            Return mLista(IndexOf(parameterName))
        End Function

        Public Overrides Function IndexOf(ByVal value As Object) As Integer
            Return mLista.IndexOf(CType(value, OleDbParameter))
        End Function

        Public Overrides Function IndexOf(ByVal parameterName As String) As Integer
            Return mLista.FindIndex(Function(p) p.ParameterName = parameterName)
        End Function

        Public Overrides Sub Insert(ByVal index As Integer, ByVal value As Object)
            mLista.Insert(index, CType(value, OleDbParameter))
        End Sub

        Public Overrides Sub Remove(ByVal value As Object)
            mLista.Remove(CType(value, OleDbParameter))
        End Sub

        Public Overrides Sub RemoveAt(ByVal index As Integer)
            mLista.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(ByVal parameterName As String)
            mLista.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Sub SetParameter(ByVal index As Integer, ByVal value As Common.DbParameter)
            mLista(index) = CType(value, OleDbParameter)
        End Sub

        Protected Overrides Sub SetParameter(ByVal parameterName As String, ByVal value As Common.DbParameter)
            mLista(IndexOf(parameterName)) = CType(value, OleDbParameter)
        End Sub

        Public Overrides ReadOnly Property SyncRoot() As Object
            Get
                Return mLista
            End Get
        End Property

    End Class

End Namespace

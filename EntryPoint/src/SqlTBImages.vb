' Describes the Images table, which holds one picture per user keyed by IdUser. It stores,
' replaces, loads and deletes that picture through the shared _userDB. The picture bytes travel as
' the @myP parameter of type Image, while the user id is written into the SQL text with single
' quotes doubled. selectImage turns the stored bytes back into a System.Drawing.Image.
Imports System.Data.SqlServerCe
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.IO

Module SqlTBImages

    ''' <summary>
    ''' Class statica che descrive la struttura della table Images nel 
    ''' database Users 
    ''' </summary>
    Public Class Table_Images


       Public enum ColumnsPosition
            IdUser
            Image
        End Enum

        Public Const tableName As String = "Images"
        Public Const IdUser As String = "IdUser"
        Public Const Image As String = "Image"

        Public Const nameTWCIdUser As String = tableName & "." & IdUser
        Public Const nameTWCImage As String = tableName & "." & Image

        Public Const nameTWAC As String = tableName & ".*"

        Private Shared allData() As String = {IdUser, Image}
        Private Const SqlImages As String = "Create Table Images (IdUser nvarchar(32) PRIMARY KEY, Image image);"

        Public Shared ReadOnly Property _AllColumnsName() As String()
            Get
                Return DirectCast(allData.Clone(), String())
            End Get
        End Property
        Public Shared ReadOnly Property _SqlImages() As String
            Get
                Return CType(SqlImages.Clone(), String)
            End Get
        End Property

    End Class

    Public Function addNewImage(ByRef idUser As String, ByRef imgByteData() As Byte) As ManagementDbFile.DbSdf.ExecuteNonQueryMessage

        Dim s As String
        ' IdUser is the primary key, so a second insert for the same user is rejected by the
        ' database; an existing picture is replaced through updateImage instead.
        s = String.Format("INSERT INTO Images VALUES('{0}', @myP)", Replace(idUser, "'", "''"))
        Dim c As New SqlCeCommand(s)
        ' The bytes are sent as a parameter instead of being written into the SQL text;
        ' SqlDbType.Image matches the column's image type.
        c.Parameters.Add("@myP", SqlDbType.Image).Value = imgByteData
        Return ShareData.dbGestione._userDB.executeNonQuery(c)

    End Function

    Public Function updateImage(ByRef idUser As String, ByRef imgByteData() As Byte) As ManagementDbFile.DbSdf.ExecuteNonQueryMessage

        Dim s As String
        s = String.Format("update Images set Image = @myP where IdUser = '{0}'", Replace(idUser, "'", "''"))
        Dim c As New SqlCeCommand(s)
        c.Parameters.Add("@myP", SqlDbType.Image).Value = imgByteData
        Return ShareData.dbGestione._userDB.executeNonQuery(c)

    End Function
    Public Function selectImage(ByRef idUser As String) As Object
        Dim s As String
        Dim c As SqlCeCommand
        Dim r As SqlCeDataReader

        s = String.Format("Select * From Images Where IdUser = '{0}'", Replace(idUser, "'", "''"))
        c = New SqlCeCommand(s)
        ' The reader comes from _userDB, and the Finally block closes it on every exit path,
        ' including exceptions.
        r = ShareData.dbGestione._userDB.executeReader(c)
        Try
            If r.Read() Then
                ' The column is read by name and cast to a Byte array.
                Dim img() As Byte = DirectCast(r("Image"), Byte())
                Dim ms As New MemoryStream(img)

                ' The MemoryStream is not closed because Image.FromStream needs its stream for as
                ' long as the image is used.
                Return Image.FromStream(ms)
            Else
                Return Nothing
            End If
        Finally
            r.Close()
        End Try

    End Function
    Public Function removeImage(ByVal id As String) As ManagementDbFile.DbSdf.ExecuteNonQueryMessage
        Dim s As String
        Dim i As ManagementDbFile.DbSdf.ExecuteNonQueryMessage
        ' Removes the picture for that user id and returns the status from executeNonQuery
        ' unchanged.
        s = String.Format("delete Images where IdUser = '{0}';", Replace(id, "'", "''"))
        i = ShareData.dbGestione._userDB.executeNonQuery(s)
        Return i
    End Function

End Module

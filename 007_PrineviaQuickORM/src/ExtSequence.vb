' Hands out increasing integers per name from a shared Sequences table. The table is created on
' construction if it is missing, and a row for the name is added on first use. Each value comes
' from an UPDATE that increments the count and returns the new value in one statement.
Imports System
Imports System.Xml.Linq

Public Class ExtSequence
  Implements IDbSequence

  Private fDb As IDbContext
  Private fName As String

  Public Sub New(db As IDbContext,
                 name As String)
    MyBase.New()
    fDb = db
    fName = name
    Me.Init()
  End Sub

  Private Sub Init()
    Dim xml As New XElement("xml")
    xml.Add(
      "
      IF OBJECT_ID (N'Sequences', N'U') IS NULL
      BEGIN
        CREATE TABLE Sequences (SequenceName VARCHAR(128) PRIMARY KEY, SequenceValue INT)
      END
    ")
    Dim sql As String = xml.Value
    sql = String.Format(sql, fName)
    fDb.ExecuteNonQuery(sql)
  End Sub

  Public Function GetNext() As Integer Implements IDbSequence.GetNext
    Dim sql As String
    ' XElement serves only as a holder for the multi-line SQL text, and xml.Value reads that text
    ' back.
    Dim xml As New XElement("xml")
    xml.Add(
      "
      UPDATE Sequences
      SET SequenceValue = SequenceValue + 1
      OUTPUT inserted.SequenceValue
      WHERE (SequenceName = @p0)
    ")
    sql = xml.Value
    Dim row As DataRow = fDb.GetFirstDataRow(sql, fName)
    ' No row comes back when the name is new; a row starting at 0 is inserted, and the retry then
    ' returns 1.
    If row IsNot Nothing Then
      Return CInt(row.Item(0))
    Else
      sql = "INSERT INTO Sequences (SequenceName, SequenceValue) VALUES (@p0, 0)"
      fDb.ExecuteNonQuery(sql, fName)
      Return GetNext()
    End If
  End Function

End Class

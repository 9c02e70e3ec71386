/*
 * Hands out increasing integers per name from a Sequences table, creating that name's row on first
 * use.
 */
using System.Data;

namespace Prinevia.Common.Data
{
  public class Sequence
  {
    private IDbSession DbSession;
    private string Name;

    public Sequence(IDbSession dbSession, string name)
    {
      DbSession = dbSession;
      Name = name;
    }

    private void Init()
    {
      string commandText = @"
        IF OBJECT_ID(N'Sequences', N'U') IS NULL
        BEGIN
          CREATE TABLE Sequences(SequenceName VARCHAR(128) PRIMARY KEY, SequenceValue INT)
        END";

      DbSession.ExecuteNonQuery(commandText);
    }

    public int GetNext()
    {      
      string commandText = @"
        UPDATE Sequences
        SET SequenceValue = SequenceValue + 1
        OUTPUT inserted.SequenceValue
        WHERE (SequenceName = @p0)";

      // The OUTPUT clause returns the value after the increment, so a row comes back only when the
      // name already exists.
      DataRow dr = DbSession.GetFirstDataRow(commandText, Name);
      if (dr != null)
      {
        return (int) dr[0];
      }
      else
      {
        // A new name starts at 0, and the recursive call increments it, so the first value
        // returned is 1.
        commandText = "INSERT INTO Sequences (SequenceName, SequenceValue) VALUES (@p0, 0)";
        DbSession.ExecuteNonQuery(commandText, Name);
        return GetNext();
      }
    }
  }
}

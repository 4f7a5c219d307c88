Imports System.IO
Imports CometaClass
Imports Xunit

''' <summary>
''' A new archive for each test: a SQLite file under the .mdb name in a temp folder, with tables
''' made by Jet DDL through Database.Execute and rows added through Tabella.
''' </summary>
Public MustInherit Class Archivio
    Implements IDisposable

    ''' <summary>
    ''' Shared by the constructor and every test, and closed in Dispose.
    ''' </summary>
    Protected Db As New Database
    ''' <summary>
    ''' A random folder name under the temp path gives each test instance its own archive, removed
    ''' with all its contents in Dispose.
    ''' </summary>
    Private ReadOnly Cartella As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Protected Sub New()
        Directory.CreateDirectory(Cartella)
        ' The file is created empty before Db.Open, which takes the file name and the folder
        ' (ending in a separator) as separate arguments.
        File.WriteAllBytes(Path.Combine(Cartella, "Prova.mdb"), New Byte() {})
        Db.Open("Prova.mdb", Cartella & Path.DirectorySeparatorChar, False)
        ' ID is a COUNTER, so the towns added below get 1 and 2 in insertion order, and the
        ' clients' Comune values point at them.
        Db.Execute("CREATE TABLE Comuni ([ID] COUNTER, [Descrizione] TEXT(50), CONSTRAINT PrimaryKey PRIMARY KEY ([ID]))")
        Db.Execute("CREATE TABLE Clienti ([Codice] LONG NOT NULL, [Nome] TEXT(50), [Nato] DATETIME, [Attivo] YESNO, [Comune] LONG, CONSTRAINT PrimaryKey PRIMARY KEY ([Codice]))")
        ' A second index on the birth date, which Seek_su_un_altro_indice_per_data selects by name
        ' instead of the primary key.
        Db.Execute("CREATE INDEX Nascita ON Clienti ([Nato])")
        For Each c In {"Roma", "Milano"}
            Dim t = Db.OpenTable("Comuni")
            t.AddNew()
            t("Descrizione") = c
            t.Update()
        Next
        ' Each array holds the five columns in declaration order: Codice, Nome, Nato, Attivo,
        ' Comune. Carla's DBNull Comune leaves her without a match in the left joins.
        For Each c In {({1, "Anna", #3/15/1980#, True, 1}), ({2, "Bruno", #7/1/1975#, False, 2}), ({3, "Carla", #1/31/1990#, True, DBNull.Value}), ({4, "Dario", #12/24/1985#, False, 1})}
            Dim t = Db.OpenTable("Clienti", "")
            t.AddNew()
            For i = 0 To 4
                ' Fields are set by ordinal, so the arrays must follow the CREATE TABLE column
                ' order.
                t(i) = c(i)
            Next
            t.Update()
        Next
    End Sub

    Protected Function Cliente(codice As Integer) As Tabella
        Dim t = Db.OpenTable("Clienti")
        t.Index = "Primarykey"
        ' Seek positions the table on the matching row or sets NoMatch; Cliente(99) finds none.
        t.Seek("=", codice)
        Return t
    End Function

    Protected Function Conta(sql As String) As Object
        ' Returns the first column of the current row, so callers pass single-value queries such
        ' as COUNT(*).
        Return Db.OpenRecordset(sql)(0)
    End Function

    ''' <summary>Both sides as Object, so the value's type counts too.</summary>
    Protected Shared Sub Uguale(atteso As Object, valore As Object)
        Assert.Equal(atteso, valore)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Db.Close()
        ' The database is closed first so its file is not in use when the folder is deleted.
        Directory.Delete(Cartella, True)
    End Sub
End Class

Public Class Tabelle
    Inherits Archivio

    <Fact> Public Sub Seek_trova_la_chiave()
        Dim t = Cliente(3)
        Assert.False(t.NoMatch)
        Uguale("Carla", t("Nome"))
        Uguale(#1/31/1990#, t("Nato"))
    End Sub

    <Fact> Public Sub Seek_senza_riga_da_NoMatch()
        Assert.True(Cliente(99).NoMatch)
    End Sub

    <Fact> Public Sub Seek_su_un_altro_indice_per_data()
        Dim t = Db.OpenTable("Clienti")
        t.Index = "Nascita"
        t.Seek("=", #7/1/1975#)
        Uguale(2, t("Codice"))
    End Sub

    <Fact> Public Sub MoveNext_e_MovePrevious_ricaricano_oltre_la_finestra()
        Dim t = Cliente(2)
        ' After Seek the table reports one row, yet moving must still reach codes 3 and 4 and come
        ' back to 1 in key order.
        Uguale(1, t.RecordCount)
        t.MoveNext()
        Uguale(3, t("Codice"))
        t.MoveNext()
        Uguale(4, t("Codice"))
        t.MovePrevious()
        ' 4 to 3 to 2.
        t.MovePrevious()
        Uguale(2, t("Codice"))
        t.MovePrevious()
        Uguale(1, t("Codice"))
    End Sub

    <Fact> Public Sub AddNew_numera_il_contatore()
        ' Milano was added second, so the counter gave it 2.
        Uguale(2, Conta("SELECT ID FROM Comuni WHERE Descrizione = 'Milano'"))
    End Sub

    <Fact> Public Sub Edit_e_Update_salvano()
        Dim t = Cliente(2)
        t.Edit()
        t("Nome") = "Bruna"
        t("Attivo") = True
        t.Update()
        Dim r = Db.OpenRecordset("SELECT * FROM Clienti WHERE Codice = 2")
        Uguale("Bruna", r("Nome"))
        Uguale(True, r("Attivo"))
    End Sub

    <Fact> Public Sub Delete_cancella_la_riga()
        Cliente(4).Delete()
        Assert.True(Cliente(4).NoMatch)
        ' Four clients minus Dario leaves 3.
        Uguale(3, Conta("SELECT COUNT(*) FROM Clienti"))

        ' The same table then moves on and saves the next row; the delete is not sent twice.
        Dim t = Db.OpenTable("Clienti")
        t.Index = "Primarykey"
        ' In key order the first row is Anna (1). Deleting her and moving on reaches Bruno (2), so
        ' the rename applies to him and the count drops from 3 to 2.
        t.MoveFirst()
        t.Delete()
        t.MoveNext()
        t.Edit()
        t("Nome") = "Bruna"
        t.Update()
        Uguale("Bruna", Conta("SELECT Nome FROM Clienti WHERE Codice = 2"))
        Uguale(2, Conta("SELECT COUNT(*) FROM Clienti"))
    End Sub
End Class

Public Class Interrogazioni
    Inherits Archivio

    <Fact> Public Sub Top_limita_le_righe()
        ' Descending order with TOP 2 keeps codes 4 and 3, so two MoveNext calls pass the end.
        Dim r = Db.OpenRecordset("SELECT TOP 2 * FROM Clienti ORDER BY Codice DESC", "")
        Uguale(4, r("Codice"))
        r.MoveNext()
        r.MoveNext()
        Assert.True(r.Eof)
    End Sub

    <Fact> Public Sub Data_letterale_confronta_le_date()
        ' Bruno (1975) and Anna (1980) are before 1985, Dario matches exactly, and Carla (1990) is
        ' excluded: 3.
        Uguale(3, Conta("SELECT COUNT(*) FROM Clienti WHERE Nato < #01/01/1985# OR Nato = #12/24/1985#"))
    End Sub

    <Fact> Public Sub IIf_e_True_valgono()
        Uguale("si", Conta("SELECT IIf(Attivo = True, 'si', 'no') FROM Clienti WHERE Codice = 1"))
    End Sub

    <Fact> Public Sub Join_tra_parentesi()
        ' The second join on C2 only exercises the parenthesised join syntax. Citta comes from the
        ' first Comuni.
        Dim r = Db.OpenRecordset("SELECT Clienti.Nome, Comuni.Descrizione AS Citta FROM (Clienti LEFT JOIN Comuni ON Clienti.Comune = Comuni.ID) LEFT JOIN Comuni AS C2 ON Clienti.Comune = C2.ID ORDER BY Clienti.Codice")
        Uguale("Roma", r("Citta"))
        ' From Anna, moving by 2 reaches Carla, whose null Comune gives a DBNull Citta.
        r.Move(2)
        Uguale("Carla", r(0))
        Uguale(DBNull.Value, r("Citta"))
    End Sub

    <Fact> Public Sub FindRow_cerca_in_tutte_le_righe()
        Dim r = Db.OpenRecordset("SELECT * FROM Clienti ORDER BY Codice")
        ' Positioned on the fourth row, FindRow still finds Codice 1, and it returns Nothing when
        ' no row matches.
        r.Move(3)
        Uguale("Anna", r.FindRow("Codice = 1 AND Attivo = True")!Nome)
        Assert.Null(r.FindRow("Codice = 5"))
    End Sub

    <Fact> Public Sub RollBackTrans_annulla_comandi_e_tabelle()
        ' Both the Tabella edit and the Execute delete fall inside the transaction, so after the
        ' rollback all four rows and Anna's name are back.
        Db.BeginTrans()
        Dim t = Cliente(1)
        t.Edit()
        t("Nome") = "Annalisa"
        t.Update()
        Db.Execute("DELETE * FROM Clienti WHERE Codice > 1")
        Uguale(1, Conta("SELECT COUNT(*) FROM Clienti"))
        Db.RollBackTrans()
        Uguale(4, Conta("SELECT COUNT(*) FROM Clienti"))
        Uguale("Anna", Cliente(1)("Nome"))
    End Sub
End Class

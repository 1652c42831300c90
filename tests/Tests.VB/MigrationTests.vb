Imports System.IO
Imports TELTATRA.PELSALIA.OBDALIO.Data

''' <summary>
''' SimplyShipping.exe -repair: Update.Migrate rewrites the CSV tables of the default folder and of each user folder.
''' </summary>
Public Class MigrationTests
    Implements IDisposable

    ''' <summary>
    ''' A new temporary folder for each test instance. It serves as both the default folder and the
    ''' root of the user folders, so migration touches only these copies.
    ''' </summary>
    Private ReadOnly Root As String = Start.NewFolder()

    Public Sub New()
        ' Points the core database at the shipped file before migration runs. The migrated address
        ' is expected to carry a country name where the old row had only an ID.
        Start.CoreData()
        Directory.CreateDirectory(Path.Combine(Root, "default"))
        For Each DefaultFile As String In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "files", "default"))
            File.Copy(DefaultFile, Path.Combine(Root, "default", Path.GetFileName(DefaultFile)))
        Next
        SimplyShipping.modVariables.PATH_FILES_DEFAULT = Path.Combine(Root, "default")
        ' User folders are created below Root in users, so the migration reaches them through this
        ' root.
        SimplyShipping.modVariables.PATH_FILES_USER_ROOT = Root & "/"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Removes Root with every migrated user folder. The modVariables paths are left pointing
        ' at it.
        Directory.Delete(Root, True)
    End Sub

    <Fact>
    Public Sub RepairRewritesTheTablesOfAnOldUserFolder()
        ' A user folder of version 1.6: address title and country by ID, reference and handling text in SP_CUSTOM, DG_ITEM.CSV.
        Dim UserFolder As String = Path.Combine(Root, "users", "hans")
        Directory.CreateDirectory(UserFolder)
        ' The old layout has title ID 1 and country ID 13. After migration these must read as
        ' Firma and Germany, and the customer number K-100 must be unchanged.
        File.WriteAllText(Path.Combine(UserFolder, "ADRESS.CSV"), "ADRESS_ID,ADRESS_CUSTOMER_NR,ADRESS_TITLE_ID_FK,ADRESS_NAME_1,ADRESS_NAME_2,ADRESS_ADRESS_1,ADRESS_ADRESS_2,ADRESS_ADRESS_3,ADRESS_ZIP,ADRESS_PLACE,ADRESS_COUNTRY_ID_FK,ADRESS_DELETED" & vbLf &
                          "1,K-100,1,Farben Huber GmbH,,Industrieweg 7,,,80331,München,13,False" & vbLf)
        ' SP_CUSTOM is quoted because it holds two parts separated by a semicolon. They must end
        ' up in SP_REFERENCE and SP_ADDITIONAL_HANDLING_INFORMATION, SP_CUSTOM must be emptied,
        ' and carrier ADR must become Road.
        File.WriteAllText(Path.Combine(UserFolder, "SHIPPING_PAPER.CSV"), "SP_ID,SP_CARRIER,SP_SHIPPER_FID,SP_CONSIGNEE_FID,SP_NAME,SP_DESCRIPTION,SP_SHIPPING_DATE,SP_CUSTOM,SP_LAYOUT_FID,SP_DELETED" & vbLf &
                          "1,ADR,Muster AG,Farben Huber GmbH,Lieferung 7,,01.03.2015,""Auftrag 4711;Kühl lagern"",3,False" & vbLf)
        ' The first item has outer count 2, type Fässer, code 1A1, volume 20, gross 36 and option
        ' Flashpoint=-20. It becomes a SinglePacking row with 20 L, 36 kg and flashpoint -20. The
        ' second item's Overpack option with MarkedId UEB-1 yields an overpack row on paper 1.
        File.WriteAllText(Path.Combine(UserFolder, "DG_ITEM.CSV"), "DG_ITEM_ID,SP_FID,AL_FID,DG_FID,DG_ITEM_NOS,DG_ITEM_INNER_ACTIVE,DG_ITEM_INNER_COUNT,DG_ITEM_INNER_PACKAGETYPE,DG_ITEM_INNER_NET_WEIGHT,DG_ITEM_INNER_NET_VOLUME,DG_ITEM_INNER_GROSS_WEIGHT,DG_ITEM_INNER_NET_EXPLOSIVE_MASS,DG_ITEM_OUTER_COUNT,DG_ITEM_OUTER_PACKAGETYPE,DG_ITEM_OUTER_PACKAGECODE,DG_ITEM_OUTER_NET_WEIGHT,DG_ITEM_OUTER_NET_VOLUME,DG_ITEM_OUTER_GROSS_WEIGHT,DG_ITEM_OUTER_NET_EXPLOSIVE_MASS,DG_ITEM_OPTION,DG_ITEM_DELETED" & vbLf &
                          "1,1,0,3,,False,,,,,,,2,Fässer,1A1,,20,36,,Flashpoint=-20,False" & vbLf &
                          "2,1,0,3,,False,,,,,,,1,Kisten,4G,,5,8,,""Overpack;MarkedId=UEB-1"",False" & vbLf)
        ' A user folder whose items already have their package state and a flashpoint column.
        Dim LaterFolder As String = Path.Combine(Root, "users", "eva")
        Directory.CreateDirectory(LaterFolder)
        For Each Table As String In {"ADRESS.CSV", "SHIPPING_PAPER.CSV"}
            File.Copy(Path.Combine(UserFolder, Table), Path.Combine(LaterFolder, Table))
        Next
        ' This newer layout already has DG_PACKAGE_STATE and DG_NO_FLASHPOINT. Only its MarkedId
        ' must carry over as the packaging identification UEB-2.
        File.WriteAllText(Path.Combine(LaterFolder, "DG_ITEM.CSV"), "DG_ITEM_ID,SP_FID,DG_PARENT_ITEM_ID,DG_PACKAGE_STATE,AL_FID,DG_FID,DG_ITEM_NOS,DG_ITEM_COUNT,DG_ITEM_PACKAGETYPE,DG_ITEM_PACKAGECODE,DG_ITEM_NET_WEIGHT,DG_ITEM_NET_VOLUME,DG_ITEM_GROSS_WEIGHT,DG_ITEM_NET_EXPLOSIVE_MASS,DG_NO_FLASHPOINT,DG_ITEM_OPTION,DG_ITEM_DELETED" & vbLf &
                          "1,1,0,Overpack,0,,,1,,,,,,,True,MarkedId=UEB-2,False" & vbLf)
        Dim Messages As New List(Of String)

        SimplyShipping.Update.Migrate(True, AddressOf Messages.Add)

        Dim Address As DataRow = FileHandler.LoadTableFromCsvFile(Path.Combine(UserFolder, "ADRESS.CSV")).Rows(0)
        Assert.Equal({"Firma", "Germany", "K-100"}, {Address("ADRESS_TITLE"), Address("ADRESS_COUNTRY"), Address("ADRESS_CUSTOMER_NR")})
        Dim Paper As DataTable = FileHandler.LoadTableFromCsvFile(Path.Combine(UserFolder, "SHIPPING_PAPER.CSV"))
        Assert.Equal(FileHandler.LoadTableFromCsvFile(Path.Combine(Root, "default", "SHIPPING_PAPER.CSV")).Columns.Cast(Of DataColumn).Select(Function(Column) Column.ColumnName), Paper.Columns.Cast(Of DataColumn).Select(Function(Column) Column.ColumnName))
        Assert.Equal({"Road", "Muster AG", "Auftrag 4711", "Kühl lagern", "", "3", "False"}, {Paper.Rows(0)("SP_CARRIER"), Paper.Rows(0)("SP_SHIPPER_TEXT"), Paper.Rows(0)("SP_REFERENCE"), Paper.Rows(0)("SP_ADDITIONAL_HANDLING_INFORMATION"), Paper.Rows(0)("SP_CUSTOM"), Paper.Rows(0)("SP_LAYOUT_FID"), Paper.Rows(0)("SP_DELETED")})
        ' The old item table must be gone after migration, replaced by SHIPPING_PAPER_ITEM.CSV.
        Assert.False(File.Exists(Path.Combine(UserFolder, "DG_ITEM.CSV")))
        Dim Item As DataRow = FileHandler.LoadTableFromCsvFile(Path.Combine(UserFolder, "SHIPPING_PAPER_ITEM.CSV")).Rows(0)
        Assert.Equal({"SinglePacking", "3", "2", "Fässer", "1A1", "20 L", "36 kg", "-20"}, {Item("SPI_PACKAGE_STATE"), Item("SPI_DANGEROUS_GOOD_ID"), Item("SPI_COUNT_OF_ARTICLES"), Item("SPI_PACKAGING_TYPE"), Item("SPI_PACKAGING_UN_CODE"), Item("SPI_NET_VOLUME"), Item("SPI_GROSS_WEIGHT"), Item("SPI_FLASHPOINT")})
        ' An item marked as overpacked gets its overpack on the same paper, with the marked identification.
        Dim Overpack As DataRow = FileHandler.LoadTableFromCsvFile(Path.Combine(UserFolder, "SHIPPING_PAPER_ITEM.CSV")).Rows(2)
        Assert.Equal({"Overpack", "1", "UEB-1"}, {Overpack("SPI_PACKAGE_STATE"), Overpack("SPI_SHIPPING_PAPER_ID"), Overpack("SPI_PACKAGING_IDENTIFICATION")})
        Assert.Equal("UEB-2", FileHandler.LoadTableFromCsvFile(Path.Combine(LaterFolder, "SHIPPING_PAPER_ITEM.CSV")).Rows(0)("SPI_PACKAGING_IDENTIFICATION"))
        ' TEMPLATE_TEXT.CSV was never written into this folder, so its presence shows that
        ' migration adds tables the old folder lacked.
        Assert.True(File.Exists(Path.Combine(UserFolder, "TEMPLATE_TEXT.CSV")))
        Assert.Contains("User data migration to version higher than 1.7.x.x done", Messages)
    End Sub

End Class

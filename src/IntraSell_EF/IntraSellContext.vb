Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity
Imports MySql.Data.MySqlClient

Namespace Global.IntraSell_EF
    ''' <summary>
    ''' The program's EF6 context over its MariaDB database. The schema comes from schema.sql, so no
    ''' initializer runs.
    ''' </summary>
    <DbConfigurationType(GetType(MySql.Data.Entity.MySqlEFConfiguration))>
    Public Class IntraSellContext
        Inherits DbContext

        Shared Sub New()
            ' With a Nothing initializer, EF neither creates nor checks the database schema on
            ' first use.
            Database.SetInitializer(Of IntraSellContext)(Nothing)
        End Sub

        Public Sub New(connString As String)
            ' True hands the connection to the context, which disposes it together with itself.
            MyBase.New(New MySqlConnection(connString), True)
        End Sub

        Public Property ArtikelVertriebskosten As DbSet(Of ArtikelVertriebskosten)
        Public Property Vorgaenge As DbSet(Of Vorgang)

        Protected Overrides Sub OnModelCreating(modelBuilder As DbModelBuilder)
            With modelBuilder.Entity(Of ArtikelVertriebskosten)()
                .ToTable("grArtikel-Vertriebskosten").HasKey(Function(v) v.TKId)
                ' Identity means inserted rules get their TKId from the database.
                .Property(Function(v) v.TKId).HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            End With
            With modelBuilder.Entity(Of Vorgang)()
                ' An order is identified by Typ and Nummer together, so the same Nummer may recur
                ' under another Typ.
                .ToTable("buchVorgang").HasKey(Function(v) New With {Key v.Typ, Key v.Nummer})
                .HasOptional(Function(v) v.Kunde).WithMany().HasForeignKey(Function(v) v.KundNr)
                ' The delivery address's foreign key is the column LieferAdrIdnr, which has no
                ' property on Vorgang.
                .HasOptional(Function(v) v.Lieferadresse).WithMany().Map(Sub(m) m.MapKey("LieferAdrIdnr"))
                ' Positions join their order through their own Typ and Nummer columns, and each
                ' position must belong to an order.
                .HasMany(Function(v) v.Positionen).WithRequired().HasForeignKey(Function(p) New With {Key p.Typ, Key p.Nummer})
            End With
            With modelBuilder.Entity(Of VorgangArtikel)()
                .ToTable("buchVorgang-Artikel").HasKey(Function(p) p.Idnr)
                ' ArtNr is nullable, so a position may have no article.
                .HasOptional(Function(p) p.Artikel).WithMany().HasForeignKey(Function(p) p.ArtNr)
            End With
            With modelBuilder.Entity(Of Artikel)()
                .ToTable("grArtikel").HasKey(Function(a) a.ArtNr)
                .HasMany(Function(a) a.Sets).WithRequired().HasForeignKey(Function(s) s.ArtNr)
            End With
            ' There is one row per component, keyed by set article and component. An article's
            ' Sets are the rows whose ArtNr is its own.
            modelBuilder.Entity(Of ArtikelSet)().ToTable("grArtikel-Sets").HasKey(Function(s) New With {Key s.ArtNr, Key s.UnterArtNr})
            With modelBuilder.Entity(Of Adresse_)()
                .ToTable("adrAdressen").HasKey(Function(a) a.Idnr)
                ' Country and settings link through the columns LandIdnr and AdrIdnr, neither of
                ' which is mapped to a property.
                .HasOptional(Function(a) a.Land).WithMany().Map(Sub(m) m.MapKey("LandIdnr"))
                .HasMany(Function(a) a.Settings).WithRequired().Map(Sub(m) m.MapKey("AdrIdnr"))
            End With
            modelBuilder.Entity(Of Land)().ToTable("grLand").HasKey(Function(l) l.Idnr)
            modelBuilder.Entity(Of AdresseSettings)().ToTable("adrSettings").HasKey(Function(s) s.Idnr)
        End Sub
    End Class
End Namespace

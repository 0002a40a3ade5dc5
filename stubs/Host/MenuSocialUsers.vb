' Stand-in for the ERP host: the social look-ups of the host's menu object (relations, lists and
' companies) that the add-on's user picker and user card call. Not the real host; see README.md.

Namespace SytaVan

    Partial Public Class CLE__MENU

        ''' <summary>The operator's relations whose contact matches strCerca (name or surname, any case;
        ''' "" = all): lLista 0 all, -1 in no list, > 0 in that list. Relations excluded from the current
        ''' company are left out. bP2 is False at the only caller and is not used.</summary>
        Public Sub SocialCercaRelazioni(ByVal strCerca As String, ByVal bP2 As Boolean, ByVal lLista As Integer, ByRef dttOut As DataTable)
            dttOut = HostDb.Query("SELECT o.opnome AS ""opNome"", o.opdescont AS ""opDescont"", o.opdescont2 AS ""opDescont2"", r.sur_relid " &
                                  "FROM surelaz r JOIN operat o ON o.opnome = r.sur_opnome2 " &
                                  "WHERE r.sur_opnome1 = @p0 AND r.sur_opnome2 <> r.sur_opnome1 " &
                                  "AND NOT EXISTS (SELECT 1 FROM surelnd n WHERE n.srn_relid = r.sur_relid AND n.codditt = @p1) " &
                                  "AND (o.opnome || ' ' || o.opdescont || ' ' || o.opdescont2 || ' ' || o.opdescont) ILIKE '%' || @p2 || '%' " &
                                  "AND (@p3 = 0 OR (@p3 = -1 AND NOT EXISTS (SELECT 1 FROM surelazl l WHERE l.srl_relid = r.sur_relid)) " &
                                  "OR EXISTS (SELECT 1 FROM surelazl l WHERE l.srl_relid = r.sur_relid AND l.srl_codsuli = @p3)) " &
                                  "ORDER BY o.opdescont, o.opdescont2, o.opnome",
                                  App.User.Nome, App.Ditta, If(strCerca, "").Trim.Replace("\", "\\").Replace("%", "\%").Replace("_", "\_"), lLista)
        End Sub

        ''' <summary>The operator's lists: tb_codsuli, tb_dessuli.</summary>
        Public Sub SocialCercaListe(ByRef dttOut As DataTable)
            dttOut = HostDb.Query("SELECT tb_codsuli, tb_dessuli FROM tabsuli WHERE tb_opnome = @p0 ORDER BY tb_dessuli, tb_codsuli", App.User.Nome)
        End Sub

        ''' <summary>The companies of the installation: codditt.</summary>
        Public Function SocialGetDitte() As DataTable
            Return HostDb.Query("SELECT codditt, tb_azrags1 FROM tabanaz ORDER BY codditt")
        End Function

    End Class

End Namespace

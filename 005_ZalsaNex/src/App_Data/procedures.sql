-- ZalsaNex stored procedures and scalar functions, PostgreSQL 15 dialect.
-- Load after schema.sql. A call with CommandType.StoredProcedure runs as
--   select * from sp_name(param => value, ...)
-- with the parameter names the callers give (CmdParameter name without '@').
-- Procedures whose callers fill a DataSet return the columns the callers read; the others
-- return void (the study copies return the new idEstudio). The SQL Server stand-in drops the
-- "dbo." prefix, so the scalar functions the SQL calls as dbo.fn_... are public fn_... here.

-------------------------------------------------------------------------------
-- Menu and breadcrumbs (004 SiteMapDao)
-------------------------------------------------------------------------------

-- Breadcrumb of a menu option: one row, the descriptions of the option and of each of its
-- ancestors (ids are built two digits per level) joined by '|', and their links in the same
-- order, '0' where an option has no page.
create or replace function SP_Ruta(idMenu citext)
returns table (Ruta text, Enlace text)
language sql stable as $$
    select coalesce(string_agg(m.descripcion::text, '|' order by length(m.idMenu)), ''),
           coalesce(string_agg(coalesce(nullif(m.Enlace::text, ''), '0'), '|' order by length(m.idMenu)), '0')
    from menu m
    where length(m.idMenu) % 2 = 0
      and left($1::text, length(m.idMenu)) = m.idMenu::text
$$;

-- Sets estado for the options from mnDesde to mnHasta (string order, both included) of one
-- company and study, adding the MenuEstados rows that are missing. Estado 'T' finishes the steps
-- before mnHasta and opens mnHasta itself as the current step ('I': a link in the menu, not yet
-- finished for the pages' "highest finished step" guards), unless it is finished already.
-- Estado 'I' from '00' (a new audit, ListarAuditoriasE1) initialises the study: a pending ('P')
-- row for every option that has none yet, so the steps open one by one as the audit advances.
create or replace function SP_ActualizaEstadosMenu(idEmpresa integer, idEstudio integer, mnDesde citext, mnHasta citext, Estado citext)
returns void
language plpgsql as $$
#variable_conflict use_variable
declare
    vEmpresa integer := idEmpresa;
    vEstudio integer := coalesce(idEstudio, 0);
begin
    if Estado = 'I' and mnDesde = '00' then
        insert into MenuEstados (idMenu, idEmpresa, idEstudio, estado, activo)
        select m.idMenu, vEmpresa, vEstudio, 'P', true
        from menu m
        where not exists (select 1 from MenuEstados me
                          where me.idMenu = m.idMenu and me.idEmpresa = vEmpresa and me.idEstudio = vEstudio);
        return;
    end if;
    update MenuEstados me set estado = case when Estado = 'T' and me.idMenu = mnHasta and me.estado is distinct from 'T' then 'I' else Estado end
    where me.idEmpresa = vEmpresa and me.idEstudio = vEstudio
      and me.idMenu between mnDesde and mnHasta;
    insert into MenuEstados (idMenu, idEmpresa, idEstudio, estado, activo)
    select m.idMenu, vEmpresa, vEstudio, case when Estado = 'T' and m.idMenu = mnHasta then 'I' else Estado end, true
    from menu m
    where m.idMenu between mnDesde and mnHasta
      and not exists (select 1 from MenuEstados me
                      where me.idMenu = m.idMenu and me.idEmpresa = vEmpresa and me.idEstudio = vEstudio);
end $$;

create or replace function SP_ActualizaEstadosMenuPlaneacionExternas(idEmpresa integer, annoFiscal integer, mnDesde citext, mnHasta citext, Estado citext)
returns void
language plpgsql as $$
#variable_conflict use_variable
declare
    vEmpresa integer := idEmpresa;
    vAnno integer := coalesce(annoFiscal, 0);
begin
    update MenuEstadosPlaneacionAnualExternas me set estado = case when Estado = 'T' and me.idMenu = mnHasta and me.estado is distinct from 'T' then 'I' else Estado end
    where me.idEmpresa = vEmpresa and me.annoFiscal = vAnno
      and me.idMenu between mnDesde and mnHasta;
    insert into MenuEstadosPlaneacionAnualExternas (idMenu, idEmpresa, annoFiscal, estado)
    select m.idMenu, vEmpresa, vAnno, case when Estado = 'T' and m.idMenu = mnHasta then 'I' else Estado end
    from menu m
    where m.idMenu between mnDesde and mnHasta
      and not exists (select 1 from MenuEstadosPlaneacionAnualExternas me
                      where me.idMenu = m.idMenu and me.idEmpresa = vEmpresa and me.annoFiscal = vAnno);
end $$;

create or replace function SP_ActualizaEstadosMenuPlaneacionInternas(idEmpresa integer, annoFiscal integer, mnDesde citext, mnHasta citext, Estado citext)
returns void
language plpgsql as $$
#variable_conflict use_variable
declare
    vEmpresa integer := idEmpresa;
    vAnno integer := coalesce(annoFiscal, 0);
begin
    update MenuEstadosPlaneacionAnualInternas me set estado = case when Estado = 'T' and me.idMenu = mnHasta and me.estado is distinct from 'T' then 'I' else Estado end
    where me.idEmpresa = vEmpresa and me.annoFiscal = vAnno
      and me.idMenu between mnDesde and mnHasta;
    insert into MenuEstadosPlaneacionAnualInternas (idMenu, idEmpresa, annoFiscal, estado)
    select m.idMenu, vEmpresa, vAnno, case when Estado = 'T' and m.idMenu = mnHasta then 'I' else Estado end
    from menu m
    where m.idMenu between mnDesde and mnHasta
      and not exists (select 1 from MenuEstadosPlaneacionAnualInternas me
                      where me.idMenu = m.idMenu and me.idEmpresa = vEmpresa and me.annoFiscal = vAnno);
end $$;

-------------------------------------------------------------------------------
-- Scalar functions (dbo.fn_... in the SQL), values of the risk and protection scales
-- Scales run 1 (best) to 5 (worst); texts come from DescripcionModificada, colours from
-- NivelRiesgo. tipo selects what is returned: V value, D text, C colour; fn_PEDespuesPruebas
-- also ID/RN (compliance range id/name), VP/DP/CP (protection after tests) and VR/DR/CR
-- (residual risk after tests).
-------------------------------------------------------------------------------

-- Inherent risk of a value, with the texts of the study's company.
create or replace function fn_RiesgoInherente(idEstudio integer, valor integer, tipo text)
returns text
language sql stable as $$
    select case upper($3)
             when 'V' then ri.valorRiesgoInherente::text
             when 'D' then d.texto::text
             when 'C' then nr.colorNivel::text
           end
    from RiesgoInherente ri
    join Estudio e on e.idEstudio = $1
    left join RiesgoInherenteEmpresa rie on rie.idRiesgo = ri.idRiesgo and rie.idEmpresa = e.idEmpresa
    left join DescripcionModificada d on d.idDescripcion = rie.idDescripcion
    left join NivelRiesgo nr on nr.idNivel = ri.idNivel
    where ri.valorRiesgoInherente = $2
    order by ri.idRiesgo
    limit 1
$$;

-- Inherent risk that the study gave to a threat.
create or replace function fn_RiesgoInherenteAmenaza(idAmenaza integer, idEstudio integer, tipo text)
returns text
language sql stable as $$
    select case upper($3)
             when 'V' then ri.valorRiesgoInherente::text
             when 'D' then d.texto::text
             when 'C' then nr.colorNivel::text
           end
    from EstudioAmenaza ea
    join RiesgoInherente ri on ri.idRiesgo = ea.idRiesgoInherente
    left join RiesgoInherenteEmpresa rie on rie.idRiesgo = ri.idRiesgo and rie.idEmpresa = ea.idEmpresa
    left join DescripcionModificada d on d.idDescripcion = rie.idDescripcion
    left join NivelRiesgo nr on nr.idNivel = ri.idNivel
    where ea.idAmenaza = $1 and ea.idEstudio = $2
    order by ea.idEstudioAmenaza
    limit 1
$$;

-- Residual risk of an inherent risk value and a protection value (RiesgoResidual matrix).
create or replace function fn_PERiesgoResidual(valorRiesgoInherente integer, valorProteccion integer, tipo text)
returns text
language sql stable as $$
    select case upper($3)
             when 'V' then rr.valorriesgoresidual::text
             when 'D' then d.texto::text
             when 'C' then nr.colorNivel::text
           end
    from RiesgoResidual rr
    left join DescripcionModificada d on d.idDescripcion = rr.idDescripcionRR
    left join NivelRiesgo nr on nr.idNivel = rr.idNivel
    where rr.valorriesgoinherente = $1 and rr.valorproteccion = $2
    limit 1
$$;

-- Residual risk of a threat of the study, given the protection value.
create or replace function fn_RiesgoResidual(valorProteccion numeric, idAmenaza integer, idEstudio integer, tipo text)
returns text
language sql stable as $$
    select fn_PERiesgoResidual(ri.valorRiesgoInherente::integer, round($1)::integer, $4)
    from EstudioAmenaza ea
    join RiesgoInherente ri on ri.idRiesgo = ea.idRiesgoInherente
    where ea.idAmenaza = $2 and ea.idEstudio = $3
    order by ea.idEstudioAmenaza
    limit 1
$$;

-- Protection existing after the controls (stage 5), with the company's texts.
create or replace function fn_PEDespuesControles(idEmpresa integer, valorProteccion integer, tipo text)
returns text
language sql stable as $$
    select case upper($3)
             when 'V' then pe.valorProteccion::text
             when 'D' then coalesce(d.texto, '')::text
             when 'C' then nr.colorNivel::text
           end
    from ProtExistenteRiesgoResidual pe
    left join ProtExistenteRiesgoResidualEmpresa pee on pee.idProteccion = pe.idProteccion and pee.idEmpresa = $1
    left join DescripcionModificada d on d.idDescripcion = pee.idDescripcionPE
    left join NivelRiesgo nr on nr.idNivel = pe.idNivel
    where pe.valorProteccion = $2
    order by pe.idProteccion
    limit 1
$$;

-- Protection and residual risk after the compliance tests: the compliance percentage falls in
-- one of five ranges (over 80 = 1, over 60 = 2, over 40 = 3, over 20 = 4, 0 to 20 = 5), and
-- RangosPorcentajeCumplimientoPEyRR gives that range's protection and residual risk.
create or replace function fn_PEDespuesPruebas(idEmpresa integer, porcentaje numeric, tipo text)
returns text
language sql stable as $$
    with rango as (
        select case when $2 > 80 and $2 <= 100 then 1
                    when $2 > 60 and $2 <= 80 then 2
                    when $2 > 40 and $2 <= 60 then 3
                    when $2 > 20 and $2 <= 40 then 4
                    when $2 >= 0 and $2 <= 20 then 5
               end as id)
    select case upper($3)
             when 'ID' then rango.id::text
             when 'RN' then r.DescripcionRangoPorcentajeCumplimiento::text
             when 'VP' then r.idProteccionExistente::text
             when 'DP' then coalesce(dpe_e.texto, dpe.texto)::text
             when 'CP' then npe.colorNivel::text
             when 'VR' then r.idRiesgoResidual::text
             when 'DR' then coalesce(drr_e.texto, drr.texto)::text
             when 'CR' then nrr.colorNivel::text
           end
    from rango
    left join RangosPorcentajeCumplimientoPEyRR r on r.idRangoPorcentajeCumplimiento = rango.id
    left join DescripcionModificada dpe on dpe.idDescripcion = r.idDescripcionPE
    left join DescripcionModificada drr on drr.idDescripcion = r.idDescripcionRR
    left join NivelRiesgo npe on npe.idNivel = r.idNivelRiesgoPE
    left join NivelRiesgo nrr on nrr.idNivel = r.idNivelRiesgoRR
    left join lateral (select pee.idDescripcionPE, pee.idDescripcionRR
                       from ProtExistenteRiesgoResidual pe
                       join ProtExistenteRiesgoResidualEmpresa pee on pee.idProteccion = pe.idProteccion and pee.idEmpresa = $1
                       where pe.valorProteccion = r.idProteccionExistente
                       order by pe.idProteccion limit 1) pemp on true
    left join DescripcionModificada dpe_e on dpe_e.idDescripcion = pemp.idDescripcionPE
    left join DescripcionModificada drr_e on drr_e.idDescripcion = pemp.idDescripcionRR
$$;

-- Findings of the study documented in a stage (idMenu starting with the stage's menu id),
-- for a tested site, a threat and/or the sites of an area (NULL = no filter), as one text.
create or replace function fn_HallazgosAuditoria(idEstudio integer, idEtapa text, idSitioSeleccionado integer, idEstudioAmenaza integer, idEstudioArea integer)
returns text
language sql stable as $$
    select string_agg(h.descripcionHallazgo::text, '; ' order by h.idHallazgo)
    from HallazgosAuditoria h
    where h.idEstudio = $1
      and ($2 is null or h.idMenu like $2 || '%')
      and ($3 is null or h.idSitioSeleccionado = $3)
      and ($4 is null or h.idEstudioAmenaza = $4)
      and ($5 is null or h.idSitioSeleccionado in
             (select scl.idSitioSeleccionado from SitioCheckList scl
              join Sitio s on s.idSitio = scl.idSitio
              where s.idEstudioArea = $5))
$$;

-------------------------------------------------------------------------------
-- Copies of a study (audit) with its dependent rows
-------------------------------------------------------------------------------

-- Copies the rows of tabla chosen by donde (a condition on alias t). Each id column whose
-- rows were already copied (sp_mapa_copia holds old and new ids by column name) takes the new
-- id; an identity key gets a new value and is recorded in the map for the tables after it.
create or replace function sp_copiarfilas(tabla text, donde text)
returns void
language plpgsql as $$
declare
    clave text;
    columnas text;
    valores text;
    fila record;
    nuevo integer;
begin
    select a.attname into clave
    from pg_index i
    join pg_attribute a on a.attrelid = i.indrelid and a.attnum = any (i.indkey)
    where i.indrelid = ('public.' || tabla)::regclass and i.indisprimary
    limit 1;

    select string_agg(quote_ident(c.column_name), ', ' order by c.ordinal_position),
           string_agg(case when exists (select 1 from sp_mapa_copia m where m.columna = c.column_name)
                           then format('coalesce((select m.nuevo from sp_mapa_copia m where m.columna = %L and m.viejo = t.%I), t.%I)',
                                       c.column_name, c.column_name, c.column_name)
                           else 't.' || quote_ident(c.column_name) end,
                      ', ' order by c.ordinal_position)
      into columnas, valores
    from information_schema.columns c
    where c.table_schema = 'public' and c.table_name = lower(tabla)
      and c.column_name is distinct from clave;

    if clave is null then
        execute format('insert into %I (%s) select %s from %I t where %s', lower(tabla), columnas, valores, lower(tabla), donde);
        return;
    end if;
    for fila in execute format('select t.%I as viejo from %I t where %s order by t.%I', clave, lower(tabla), donde, clave) loop
        execute format('insert into %I (%s) select %s from %I t where t.%I = $1 returning %I',
                       lower(tabla), columnas, valores, lower(tabla), clave, clave)
           using fila.viejo into nuevo;
        insert into sp_mapa_copia values (clave, fila.viejo, nuevo);
    end loop;
end $$;

-- Creates a new study named nombreEstudio from idEstudio: the study row, its areas, risk
-- categories, scenarios, controls and threats with their relations, the menu states and the
-- user assignments; idUsuario (when given) is assigned to the new study with the profile he
-- holds in the company. Returns the new idEstudio.
create or replace function SP_CreaAuditoriaDesdeAuditoria(idEstudio integer, nombreEstudio citext, idUsuario integer)
returns integer
language plpgsql as $$
#variable_conflict use_variable
declare
    vOrigen integer := idEstudio;
    vNombre citext := nombreEstudio;
    vUsuario integer := idUsuario;
    vNuevo integer;
    vEmpresa integer;
    amenazas text := format('t.idEstudioAmenaza in (select x.idEstudioAmenaza from EstudioAmenaza x where x.idEstudio = %s)', vOrigen);
begin
    select e.idEmpresa into vEmpresa from Estudio e where e.idEstudio = vOrigen;
    if not found then
        raise exception 'No existe el estudio %', vOrigen;
    end if;
    create temp table if not exists sp_mapa_copia (columna text, viejo integer, nuevo integer) on commit drop;
    delete from sp_mapa_copia;

    perform sp_copiarfilas('Estudio', format('t.idEstudio = %s', vOrigen));
    select m.nuevo into vNuevo from sp_mapa_copia m where m.columna = 'idestudio' and m.viejo = vOrigen;
    update Estudio e
       set nombreEstudio = coalesce(vNombre, e.nombreEstudio || ' (copia)'),
           fechaCreacion = now(), terminado = false
     where e.idEstudio = vNuevo;

    perform sp_copiarfilas('EstudioArea', format('t.idEstudio = %s', vOrigen));
    perform sp_copiarfilas('EstudioCategoria', format('t.idEstudio = %s', vOrigen));
    perform sp_copiarfilas('EstudioEscenario', format('t.idEstudio = %s', vOrigen));
    perform sp_copiarfilas('EstudioControl', format('t.idEstudio = %s', vOrigen));
    perform sp_copiarfilas('EstudioOficina', format('t.idEstudio = %s', vOrigen));
    perform sp_copiarfilas('EstudioAmenaza', format('t.idEstudio = %s', vOrigen));

    perform sp_copiarfilas('EstudioAmenazaArea', amenazas);
    perform sp_copiarfilas('EstudioAmenazaEscenario', amenazas);
    perform sp_copiarfilas('EstudioAmenazaControl', amenazas);
    perform sp_copiarfilas('EstudioAmenazaActivo', amenazas);
    perform sp_copiarfilas('EstudioAmenazaAgente', amenazas);
    perform sp_copiarfilas('EstudioAmenazaSegmento', amenazas);
    perform sp_copiarfilas('EstudioAmenazaVulnerabilidad', amenazas);
    perform sp_copiarfilas('EstudioAmenazaAlternativa', amenazas);
    perform sp_copiarfilas('IncidenteSeguridad', amenazas);
    perform sp_copiarfilas('RiesgoAmenazaEstudio',
        format('t.idEstudioCategoria in (select x.idEstudioCategoria from EstudioCategoria x where x.idEstudio = %s)', vOrigen));
    perform sp_copiarfilas('AreaCategoria',
        format('t.idEstudioArea in (select x.idEstudioArea from EstudioArea x where x.idEstudio = %s)', vOrigen));
    perform sp_copiarfilas('EstudioAreaControl',
        format('t.idEstudioArea in (select x.idEstudioArea from EstudioArea x where x.idEstudio = %s)', vOrigen));
    perform sp_copiarfilas('EscenarioArea',
        format('t.idEstudioEscenario in (select x.idEstudioEscenario from EstudioEscenario x where x.idEstudio = %s)', vOrigen));
    perform sp_copiarfilas('EscenarioCategoria',
        format('t.idEstudioEscenario in (select x.idEstudioEscenario from EstudioEscenario x where x.idEstudio = %s)', vOrigen));
    perform sp_copiarfilas('EscenarioObjetivoEstudio',
        format('t.idEstudioEscenario in (select x.idEstudioEscenario from EstudioEscenario x where x.idEstudio = %s)', vOrigen));
    perform sp_copiarfilas('EstudioEscenarioAmenazaControl',
        format('t.idEstudioAmenazaEscenario in (select x.idEstudioAmenazaEscenario from EstudioAmenazaEscenario x join EstudioAmenaza y on y.idEstudioAmenaza = x.idEstudioAmenaza where y.idEstudio = %s)', vOrigen));
    perform sp_copiarfilas('EstudioAmenazaObjetivo',
        format('t.idEstudioAmenazaEscenario in (select x.idEstudioAmenazaEscenario from EstudioAmenazaEscenario x join EstudioAmenaza y on y.idEstudioAmenaza = x.idEstudioAmenaza where y.idEstudio = %s)', vOrigen));
    perform sp_copiarfilas('MenuEstados', format('t.idEstudio = %s', vOrigen));
    perform sp_copiarfilas('UsuarioEstudio', format('t.idEstudio = %s', vOrigen));

    if vUsuario is not null and not exists
       (select 1 from UsuarioEstudio ue where ue.idEstudio = vNuevo and ue.idUsuario = vUsuario) then
        insert into UsuarioEstudio (idUsuario, idEmpresa, idPerfil, idEstudio)
        select vUsuario, vEmpresa,
               coalesce((select ue.idPerfil from UsuarioEstudio ue
                          where ue.idUsuario = vUsuario and ue.idEmpresa = vEmpresa
                          order by ue.idEstudio nulls first limit 1),
                        (select u.idPerfil from Usuario u where u.idUsuario = vUsuario)),
               vNuevo;
    end if;
    delete from sp_mapa_copia;
    return vNuevo;
end $$;

-- Copy of a study under its own name followed by "(copia)".
create or replace function SP_DuplicarEstudio(idEstudio integer)
returns integer
language sql as $$
    select SP_CreaAuditoriaDesdeAuditoria($1, null, null)
$$;

create or replace function SP_CopiaAuditoria(idEstudio integer)
returns integer
language sql as $$
    select SP_CreaAuditoriaDesdeAuditoria($1, null, null)
$$;

-------------------------------------------------------------------------------
-- Stage 5: protection of the control objectives
-------------------------------------------------------------------------------

-- Keeps the protection of each control objective of a study scenario (EscenarioObjetivoEstudio.
-- idProteccionEmpresa, read by the stage-5 control-objective pages and reports): the level of the
-- company and method of its threats' own levels whose value is the mean of the protections of the
-- threats related to the objective, rounded as those reports round (2 and 3 give 3: round(float, 0)
-- of compat.sql rounds half away from zero, round(float) alone would give 2); NULL while none of
-- them has a protection. A threat's protection is the one it has in the objective's scenario
-- (EstudioAmenazaEscenario). Runs for the objectives of a threat whose protection in a scenario
-- changes and for the objective a threat is related to or removed from.
create or replace function tr_ProteccionObjetivo()
returns trigger
language plpgsql as $$
declare
    fila jsonb := to_jsonb(coalesce(new, old));
begin
    update EscenarioObjetivoEstudio eoe set idProteccionEmpresa =
           (select n.idProteccionEmpresa
              from ProtExistenteRiesgoResidualEmpresa n
              join ProtExistenteRiesgoResidual p on p.idProteccion = n.idProteccion
             where (n.idEmpresa, p.idmetodo, p.valorProteccion) =
                   (select min(pee.idEmpresa), min(pe.idmetodo), round(avg(pe.valorProteccion::float), 0)
                      from EstudioAmenazaObjetivo eao
                      join EstudioAmenazaEscenario eae on eae.idEstudioAmenazaEscenario = eao.idEstudioAmenazaEscenario
                      join ProtExistenteRiesgoResidualEmpresa pee on pee.idProteccionEmpresa = eae.idProteccionEmpresa
                      join ProtExistenteRiesgoResidual pe on pe.idProteccion = pee.idProteccion
                     where eao.idEscenarioObjetivoEstudio = eoe.idEscenarioObjetivoEstudio))
     where eoe.idEscenarioObjetivoEstudio = (fila ->> 'idescenarioobjetivoestudio')::integer
        or eoe.idEscenarioObjetivoEstudio in
           (select eao.idEscenarioObjetivoEstudio
              from EstudioAmenazaObjetivo eao
             where eao.idEstudioAmenazaEscenario = (fila ->> 'idestudioamenazaescenario')::integer);
    return null;
end $$;

create trigger tr_ProteccionObjetivo after update of idProteccionEmpresa on EstudioAmenazaEscenario
    for each row execute function tr_ProteccionObjetivo();
create trigger tr_ProteccionObjetivo after insert or delete on EstudioAmenazaObjetivo
    for each row execute function tr_ProteccionObjetivo();

-------------------------------------------------------------------------------
-- Cascade deletes
-------------------------------------------------------------------------------

-- Removes a threat of a study with every row that depends on it.
create or replace function SP_EliminarAmenazaCategoria(idEstudioAmenaza integer)
returns void
language plpgsql as $$
#variable_conflict use_variable
declare
    v integer := idEstudioAmenaza;
begin
    delete from EstudioAmenazaObjetivo o using EstudioAmenazaEscenario e
     where o.idEstudioAmenazaEscenario = e.idEstudioAmenazaEscenario and e.idEstudioAmenaza = v;
    delete from EstudioEscenarioAmenazaControl c using EstudioAmenazaEscenario e
     where c.idEstudioAmenazaEscenario = e.idEstudioAmenazaEscenario and e.idEstudioAmenaza = v;
    delete from EstudioAmenazaEscenario t where t.idEstudioAmenaza = v;
    delete from EstudioAmenazaOficina t where t.idEstudioAmenaza = v;
    delete from EstudioAmenazaArea t where t.idEstudioAmenaza = v;
    delete from EstudioAmenazaControl t where t.idEstudioAmenaza = v;
    delete from ByPass_EstudioEscenarioAmenazaControl t where t.idEstudioAmenaza = v;
    delete from EstudioAmenazaActivo t where t.idEstudioAmenaza = v;
    delete from EstudioAmenazaAgente t where t.idEstudioAmenaza = v;
    delete from EstudioAmenazaSegmento t where t.idEstudioAmenaza = v;
    delete from EstudioAmenazaVulnerabilidad t where t.idEstudioAmenaza = v;
    delete from EstudioAmenazaAlternativa t where t.idEstudioAmenaza = v;
    delete from IncidenteSeguridad t where t.idEstudioAmenaza = v;
    delete from EvaluacionCumplimientoporAmenazaySitio t where t.idEstudioAmenaza = v;
    delete from EstudioAmenaza t where t.idEstudioAmenaza = v;
end $$;

-- Removes a scenario of a study with every row that depends on it.
create or replace function SP_EliminarEstudioEscenario(idEstudioEscenario integer)
returns void
language plpgsql as $$
#variable_conflict use_variable
declare
    v integer := idEstudioEscenario;
begin
    delete from EstudioAmenazaObjetivo o using EstudioAmenazaEscenario e
     where o.idEstudioAmenazaEscenario = e.idEstudioAmenazaEscenario and e.idEstudioEscenario = v;
    delete from EstudioEscenarioAmenazaControl c using EstudioAmenazaEscenario e
     where c.idEstudioAmenazaEscenario = e.idEstudioAmenazaEscenario and e.idEstudioEscenario = v;
    delete from EstudioAmenazaEscenario t where t.idEstudioEscenario = v;
    delete from ByPass_EstudioEscenarioAmenazaControl t where t.idEstudioEscenario = v;
    delete from EscenarioArea t where t.idEstudioEscenario = v;
    delete from EscenarioCategoria t where t.idEstudioEscenario = v;
    delete from EscenarioObjetivoEstudio t where t.idEstudioEscenario = v;
    delete from EstudioEscenarioAuditoria t where t.idEstudioEscenario = v;
    delete from EstudioEscenarioMonitoreo t where t.idEstudioEscenario = v;
    delete from EstudioEscenario t where t.idEstudioEscenario = v;
end $$;

-------------------------------------------------------------------------------
-- Stage 7: sites, techniques and critical figures
-------------------------------------------------------------------------------

-- Rebuilds SitioAmenaza for the study: for each stage-7 technique and the critical figures
-- tied to it (TecnicaAuditoriaCifraCritica -> CifrasCriticasPorAmenaza), one row per area of
-- the stage-7 sites where the figure's threat is present.
create or replace function SP_SitioAmenaza(idEstudio integer)
returns void
language plpgsql as $$
#variable_conflict use_variable
declare
    v integer := idEstudio;
begin
    delete from SitioAmenaza t where t.idEstudio = v;
    -- idEtapa: the stage a stage-7 site comes from, as the checklist and questionnaire read it:
    -- '040405' for a site of stage 5 (no stage-6 weakness), '040406' for a weakness site of stage 6.
    insert into SitioAmenaza (idArea, idCifra, idEstudio, idEtapa, idTecnica)
    select distinct s.idArea, cpa.idCifraCritica, v,
           case when coalesce(s.idSitioDebilidad, 0) = 0 then '040405' else '040406' end,
           tas.idTecnicaAuditoriaSeleccionada
    from TecnicasAuditoriaSeleccionada tas
    join TecnicaAuditoriaCifraCritica tcc on tcc.idTecnicaAuditoriaSeleccionada = tas.idTecnicaAuditoriaSeleccionada
    join CifrasCriticasPorAmenaza cpa on cpa.idCifraCriticaAmenaza = tcc.idCifraAmenazaEstudio
    join EstudioAmenaza ea on ea.idAmenaza = cpa.idAmenaza and ea.idEstudio = v
    join EstudioAmenazaArea eaa on eaa.idEstudioAmenaza = ea.idEstudioAmenaza
    join Sitio s on s.idEstudioArea = eaa.idEstudioArea and s.idEstudio = v and s.idEtapa = '040407'
    where tas.idEstudio = v and tas.Etapa = '040407';
end $$;

-------------------------------------------------------------------------------
-- Report procedures
-------------------------------------------------------------------------------

-- Selected threats of a study with their inherent risk, protection after controls, residual
-- risk, organisational consequence, frequency and loss range.
create or replace function sp_amenazasestudio(idEstudio integer)
returns table (idEstudioAmenaza integer, idAmenaza integer, descripcionAmenaza text, descripcionRI text,
               descripcionPE text, descripcionRR text, consecuenciaOrganizacion text, frecuencia text,
               rango text, valorRiesgoInherente numeric, valorProteccion numeric)
language sql stable as $$
    select ea.idEstudioAmenaza, ea.idAmenaza, a.descripcionAmenaza::text,
           ri.valorRiesgoInherente::text || ' - ' || coalesce(dri.texto::text, ''),
           pe.valorProteccion::text || ' - ' || coalesce(dpe.texto::text, ''),
           rr.valorriesgoresidual::text || ' - ' || coalesce(drr.texto::text, ''),
           ea.consecuenciaOrganizacion::text,
           dfr.texto::text,
           rpe.valorInicial::text || ' - ' || rpe.valorFinal::text,
           ri.valorRiesgoInherente, pe.valorProteccion
    from EstudioAmenaza ea
    join Amenaza a on a.idAmenaza = ea.idAmenaza
    left join RiesgoInherente ri on ri.idRiesgo = ea.idRiesgoInherente
    left join RiesgoInherenteEmpresa rie on rie.idRiesgo = ri.idRiesgo and rie.idEmpresa = ea.idEmpresa
    left join DescripcionModificada dri on dri.idDescripcion = rie.idDescripcion
    left join ProtExistenteRiesgoResidualEmpresa pee on pee.idProteccionEmpresa = ea.idProteccionEmpresa
    left join ProtExistenteRiesgoResidual pe on pe.idProteccion = pee.idProteccion
    left join DescripcionModificada dpe on dpe.idDescripcion = pee.idDescripcionPE
    left join RiesgoResidual rr on rr.valorriesgoinherente = ri.valorRiesgoInherente and rr.valorproteccion = pe.valorProteccion
    left join DescripcionModificada drr on drr.idDescripcion = rr.idDescripcionRR
    left join FrecuenciaOcurrenciaEmpresa fo on fo.idFrecuencia = ea.idFrecuencia
    left join DescripcionModificada dfr on dfr.idDescripcion = fo.idDescripcion
    left join RangoPerdidaEmpresa rpe on rpe.idRango = ea.idRango
    where ea.idEstudio = $1 and ea.seleccion
$$;

-- What documents each threat of a study: tipo Control (selected controls, with their class,
-- type and execution frequencies), Vulnerabilidad, Activo, Escenario, Agente, Segmento,
-- Dependencia (areas) and Incidente. soloControles leaves only the controls.
create or replace function sp_elementosamenaza(idEstudio integer, soloControles boolean)
returns table (idEstudioAmenaza integer, tipo text, id integer, descripcion text,
               ClaseControl text, TipoControl text, FrecuenciaEjecucion text)
language sql stable as $$
    select eac.idEstudioAmenaza, 'Control', c.idControl, c.descripcionControl::text, dcl.texto::text, dtc.texto::text,
           (select string_agg(distinct f.nombrefrecuencia::text, ', ')
              from EstudioAmenazaEscenario eae
              join EstudioEscenarioAmenazaControl eeac on eeac.idEstudioAmenazaEscenario = eae.idEstudioAmenazaEscenario
              join FrecuenciaAplicacionControl f on f.idFrecuenciaAplicacion = eeac.idFrecuenciaAplicacion
             where eae.idEstudioAmenaza = eac.idEstudioAmenaza and eeac.idControl = c.idControl)
    from EstudioAmenazaControl eac
    join EstudioAmenaza ea on ea.idEstudioAmenaza = eac.idEstudioAmenaza and ea.idEstudio = $1
    join AmenazaControl ac on ac.idAmenazaControl = eac.idAmenazaControl
    join Control c on c.idControl = ac.idControl
    left join ClaseControl cc on cc.idClase = c.idClase
    left join DescripcionModificada dcl on dcl.idDescripcion = cc.idDescripcion
    left join TipoControl tc on tc.idTipo = c.idTipo
    left join DescripcionModificada dtc on dtc.idDescripcion = tc.idDescripcion
    where eac.seleccion
    union all
    select x.idEstudioAmenaza, 'Vulnerabilidad', v.idVulnerabilidad, v.descripcionVulnerabilidad::text, null, null, null
    from EstudioAmenazaVulnerabilidad x join Vulnerabilidad v on v.idVulnerabilidad = x.idVulnerabilidad
    join EstudioAmenaza ea on ea.idEstudioAmenaza = x.idEstudioAmenaza and ea.idEstudio = $1
    where not $2
    union all
    select x.idEstudioAmenaza, 'Activo', ai.idActivo, ai.descripcionActivo::text, null, null, null
    from EstudioAmenazaActivo x join ActivoImpactado ai on ai.idActivo = x.idActivo
    join EstudioAmenaza ea on ea.idEstudioAmenaza = x.idEstudioAmenaza and ea.idEstudio = $1
    where not $2
    union all
    select x.idEstudioAmenaza, 'Escenario', es.idEscenario, es.descripcionEscenario::text, null, null, null
    from EstudioAmenazaEscenario x
    join EstudioEscenario ee on ee.idEstudioEscenario = x.idEstudioEscenario
    join Escenario es on es.idEscenario = ee.idEscenario
    join EstudioAmenaza ea on ea.idEstudioAmenaza = x.idEstudioAmenaza and ea.idEstudio = $1
    where not $2
    union all
    select x.idEstudioAmenaza, 'Agente', ag.idAgente, ag.nombreAgente::text, null, null, null
    from EstudioAmenazaAgente x join AgenteGenerador ag on ag.idAgente = x.idAgente
    join EstudioAmenaza ea on ea.idEstudioAmenaza = x.idEstudioAmenaza and ea.idEstudio = $1
    where not $2
    union all
    select x.idEstudioAmenaza, 'Segmento', sg.idSegmento, sg.nombreSegmento::text, null, null, null
    from EstudioAmenazaSegmento x join Segmento sg on sg.idSegmento = x.idSegmento
    join EstudioAmenaza ea on ea.idEstudioAmenaza = x.idEstudioAmenaza and ea.idEstudio = $1
    where not $2
    union all
    select x.idEstudioAmenaza, 'Dependencia', ao.idArea, ao.nombreArea::text, null, null, null
    from EstudioAmenazaArea x
    join EstudioArea ear on ear.idEstudioArea = x.idEstudioArea
    join AreaOrganizacional ao on ao.idArea = ear.idArea
    join EstudioAmenaza ea on ea.idEstudioAmenaza = x.idEstudioAmenaza and ea.idEstudio = $1
    where not $2
    union all
    select x.idEstudioAmenaza, 'Incidente', x.idIncidenteSeguridad, x.descripcionIncidente::text, null, null, null
    from IncidenteSeguridad x
    join EstudioAmenaza ea on ea.idEstudioAmenaza = x.idEstudioAmenaza and ea.idEstudio = $1
    where not $2
$$;

-- Threats to verify in each area of the stage's test sites, with what documents them.
create or replace function SP_ReporteSitioAmenaza(idEstudio integer, idEtapa citext)
returns table (idArea integer, Area text, idAmenaza integer, descripcionAmenaza text, descripcionRI text,
               descripcionPE text, descripcionRR text, consecuenciaOrganizacion text, frecuencia text,
               rango text, tipo text, id integer, descripcion text, ClaseControl text, TipoControl text,
               FrecuenciaEjecucion text)
language sql stable as $$
    select ar.idArea, ar.nombreArea::text, am.idAmenaza, am.descripcionAmenaza, am.descripcionRI, am.descripcionPE,
           am.descripcionRR, am.consecuenciaOrganizacion, am.frecuencia, am.rango,
           el.tipo, el.id, el.descripcion, el.ClaseControl, el.TipoControl, el.FrecuenciaEjecucion
    from (select distinct s.idArea, ao.nombreArea, eaa.idEstudioAmenaza
            from Sitio s
            join AreaOrganizacional ao on ao.idArea = s.idArea
            join EstudioAmenazaArea eaa on eaa.idEstudioArea = s.idEstudioArea
           where s.idEstudio = $1 and s.idEtapa = $2) ar
    join sp_amenazasestudio($1) am on am.idEstudioAmenaza = ar.idEstudioAmenaza
    join sp_elementosamenaza($1, false) el on el.idEstudioAmenaza = am.idEstudioAmenaza
    order by ar.idArea, am.idAmenaza, el.tipo, el.id
$$;

-- The same, controls only.
create or replace function SP_ReporteSitioAmenazaResumido(idEstudio integer, idEtapa citext)
returns table (idArea integer, Area text, idAmenaza integer, descripcionAmenaza text, descripcionRI text,
               descripcionPE text, descripcionRR text, tipo text, id integer, descripcion text,
               ClaseControl text, TipoControl text, FrecuenciaEjecucion text)
language sql stable as $$
    select ar.idArea, ar.nombreArea::text, am.idAmenaza, am.descripcionAmenaza, am.descripcionRI, am.descripcionPE,
           am.descripcionRR, el.tipo, el.id, el.descripcion, el.ClaseControl, el.TipoControl, el.FrecuenciaEjecucion
    from (select distinct s.idArea, ao.nombreArea, eaa.idEstudioAmenaza
            from Sitio s
            join AreaOrganizacional ao on ao.idArea = s.idArea
            join EstudioAmenazaArea eaa on eaa.idEstudioArea = s.idEstudioArea
           where s.idEstudio = $1 and s.idEtapa = $2) ar
    join sp_amenazasestudio($1) am on am.idEstudioAmenaza = ar.idEstudioAmenaza
    join sp_elementosamenaza($1, true) el on el.idEstudioAmenaza = am.idEstudioAmenaza
    order by ar.idArea, am.idAmenaza, el.id
$$;

-- Threats taken to the substantive tests: from stage 5 (Etapa 5) those whose protection after
-- the controls is weak (value above 2); from stage 6 (Etapa 6) those whose compliance tests
-- fell in a range above 2 (60 % or less).
create or replace function SP_ReporteSeleccionAmenazaSustantiva(Etapa integer, idEstudio integer)
returns table (idAmenaza integer, descripcionAmenaza text, descripcionRI text, descripcionPE text,
               descripcionRR text, consecuenciaOrganizacion text, frecuencia text, rango text,
               tipo text, id integer, descripcion text, ClaseControl text, TipoControl text,
               FrecuenciaEjecucion text)
language sql stable as $$
    select am.idAmenaza, am.descripcionAmenaza, am.descripcionRI, am.descripcionPE, am.descripcionRR,
           am.consecuenciaOrganizacion, am.frecuencia, am.rango,
           el.tipo, el.id, el.descripcion, el.ClaseControl, el.TipoControl, el.FrecuenciaEjecucion
    from sp_amenazasestudio($2) am
    join sp_elementosamenaza($2, false) el on el.idEstudioAmenaza = am.idEstudioAmenaza
    where ($1 = 5 and am.valorProteccion > 2)
       or ($1 = 6 and exists (select 1 from EvaluacionCumplimientoporAmenazaySitio ec
                               where ec.idEstudioAmenaza = am.idEstudioAmenaza and ec.idEtapa = '040406'
                                 and ec.idRangoPorcentajeCumplimiento > 2))
    order by am.idAmenaza, el.tipo, el.id
$$;

-- Documentation of every selected threat of the study.
create or replace function SP_ReporteDocumentacionAmenazas(idEstudio integer)
returns table (idAmenaza integer, descripcionAmenaza text, descripcionRI text, descripcionPE text,
               descripcionRR text, consecuenciaOrganizacion text, frecuencia text, rango text,
               tipo text, id integer, descripcion text, ClaseControl text, TipoControl text,
               FrecuenciaEjecucion text)
language sql stable as $$
    select am.idAmenaza, am.descripcionAmenaza, am.descripcionRI, am.descripcionPE, am.descripcionRR,
           am.consecuenciaOrganizacion, am.frecuencia, am.rango,
           el.tipo, el.id, el.descripcion, el.ClaseControl, el.TipoControl, el.FrecuenciaEjecucion
    from sp_amenazasestudio($1) am
    left join sp_elementosamenaza($1, false) el on el.idEstudioAmenaza = am.idEstudioAmenaza
    order by am.idAmenaza, el.tipo, el.id
$$;

-- Per area (idArea 0 = every area of the study): average inherent risk, protection and residual
-- risk before the tests (stage 5), average compliance of the stage's tests, and the protection
-- and residual risk that the compliance gives.
create or replace function SP_ReporteComparativoPruebasCumplimiento(idEstudio integer, idArea integer, idEmpresa integer, idEtapa citext)
returns table (idArea integer, nombreArea text, valorRiesgoInherente integer, RiesgoInherente text,
               colorNivelRI text, idProteccionExistente integer, ProteccionExistente text,
               valorRiesgoResidual integer, RiesgoResidual text, ColorNivelRR text,
               porcentajeCumplimiento numeric, idProteccionE integer, idRiesgoResidual integer,
               descripcionRiesgoResidual text, ColorRiesgoResidual text)
language sql stable as $$
    with porarea as (
        select ao.idArea, ao.nombreArea::text as nombreArea,
               round(avg(ri.valorRiesgoInherente))::integer as ri,
               round(avg(pe.valorProteccion))::integer as pe,
               (select round(avg(ec.porcentajeCumplimiento), 2)
                  from EvaluacionCumplimientoporAmenazaySitio ec
                  join SitioCheckList scl on scl.idSitioSeleccionado = ec.idSitioSeleccionado
                  join Sitio s on s.idSitio = scl.idSitio
                 where s.idEstudio = $1 and s.idArea = ao.idArea and ec.idEtapa = $4) as pc
        from EstudioArea ear
        join AreaOrganizacional ao on ao.idArea = ear.idArea
        join EstudioAmenazaArea eaa on eaa.idEstudioArea = ear.idEstudioArea
        join EstudioAmenaza ea on ea.idEstudioAmenaza = eaa.idEstudioAmenaza and ea.seleccion
        join RiesgoInherente ri on ri.idRiesgo = ea.idRiesgoInherente
        join ProtExistenteRiesgoResidualEmpresa pee on pee.idProteccionEmpresa = ea.idProteccionEmpresa
        join ProtExistenteRiesgoResidual pe on pe.idProteccion = pee.idProteccion
        where ear.idEstudio = $1 and (coalesce($2, 0) = 0 or ao.idArea = $2)
        group by ao.idArea, ao.nombreArea)
    select p.idArea, p.nombreArea, p.ri,
           fn_RiesgoInherente($1, p.ri, 'D'), fn_RiesgoInherente($1, p.ri, 'C'),
           p.pe, fn_PEDespuesControles($3, p.pe, 'D'),
           fn_PERiesgoResidual(p.ri, p.pe, 'V')::integer,
           fn_PERiesgoResidual(p.ri, p.pe, 'D'), fn_PERiesgoResidual(p.ri, p.pe, 'C'),
           p.pc,
           fn_PEDespuesPruebas($3, p.pc, 'VP')::integer,
           fn_PEDespuesPruebas($3, p.pc, 'VR')::integer,
           fn_PEDespuesPruebas($3, p.pc, 'VR') || '-' || coalesce(fn_PEDespuesPruebas($3, p.pc, 'DR'), ''),
           fn_PEDespuesPruebas($3, p.pc, 'CR')
    from porarea p
    order by p.idArea
$$;

-- The reasons of nonconformity of the study's stage-7 tests (rows: idMotivo, Motivo, cantidad,
-- porcentaje), with one more column per area (SP_IAAreaSitioMotivo, headed by the area's name) or
-- per site (SP_IASitioMotivo, headed by the site's name) holding the reason's count there, as the
-- audit report's matrices read them. idEstudioArea '' or NULL = every area. The columns vary, so
-- the result is a cursor named as the procedure.
create or replace function sp_matrizmotivos(nombreCursor text, idEstudio integer, idEstudioArea integer, porSitio boolean)
returns refcursor
language plpgsql as $$
declare
    c refcursor := nombreCursor;
    columnas text := '';
    x record;
begin
    for x in select case when porSitio then s.idSitio else s.idEstudioArea end as id,
                    min(case when porSitio then s.idArea || ' - ' || ao.nombreArea || coalesce(' - ' || o.nombreOficina, '') || coalesce(' - ' || z.nombreZona, '')
                             else ao.nombreArea::text end) as nombre
             from Sitio s
             join AreaOrganizacional ao on ao.idArea = s.idArea
             left join Oficina o on o.idOficina = s.idOficina
             left join ZonaGeografica z on z.idZona = s.idZona
             where s.idEstudio = $2 and s.idEtapa = '040407' and ($3 is null or s.idEstudioArea = $3)
             group by 1 order by 1 loop
        columnas := columnas || format(', count(nc.idMotivo) filter (where %s = %s)::integer as %I',
                                       case when porSitio then 's.idSitio' else 's.idEstudioArea' end, x.id, x.nombre);
    end loop;
    open c for execute format(
        'select m.idMotivoIoNC as "idMotivo", m.Motivo::text as "Motivo", count(nc.idMotivo)::integer as cantidad,
                round(count(nc.idMotivo) * 100.0 / nullif(sum(count(nc.idMotivo)) over (), 0), 2) as porcentaje %s
         from Sitio s
         join SitioCheckList scl on scl.idSitio = s.idSitio
         join RespuestaPruebaSustantiva rps on rps.idSitioSeleccionado = scl.idSitioSeleccionado
         join NoConformidadPruebaSustantiva nc on nc.idRespuesta = rps.idRespuesta
         join MotivosIncumplimientooNoConformidad m on m.idMotivoIoNC = nc.idMotivo
         where s.idEstudio = $1 and s.idEtapa = ''040407''
           and m.idEstudio = $1 and m.idEtapa = ''040407''
           and ($2 is null or s.idEstudioArea = $2)
         group by m.idMotivoIoNC, m.Motivo
         order by m.idMotivoIoNC', columnas) using $2, $3;
    return c;
end $$;

create or replace function SP_IAAreaSitioMotivo(idEstudio integer, idEstudioArea text)
returns refcursor
language sql as $$
    select sp_matrizmotivos('sp_iaareasitiomotivo', $1, nullif($2, '')::integer, false)
$$;

create or replace function SP_IASitioMotivo(idEstudio integer, idEstudioArea text)
returns refcursor
language sql as $$
    select sp_matrizmotivos('sp_iasitiomotivo', $1, nullif($2, '')::integer, true)
$$;

-------------------------------------------------------------------------------
-- Full backup
-------------------------------------------------------------------------------

-- Writes every table of the database as a CSV file (with header) into the server folder Ruta
-- and records the copy in HistorialBackup (DescripcionBackup = the folder). The database user
-- needs the right to write server files (pg_write_server_files).
create or replace function SP_GeneraBackupBDCompleto(Ruta citext, idUsuario integer, comentarios citext)
returns void
language plpgsql as $$
#variable_conflict use_variable
declare
    tabla text;
begin
    for tabla in select c.relname from pg_class c join pg_namespace n on n.oid = c.relnamespace
                 where n.nspname = 'public' and c.relkind = 'r' order by c.relname loop
        execute format('copy %I to %L with (format csv, header)', tabla,
                       rtrim(Ruta::text, '/\') || '/' || tabla || '.csv');
    end loop;
    insert into HistorialBackup (idUsuario, DescripcionBackup, comentarios, fecha)
    values (idUsuario, Ruta, comentarios, now());
end $$;

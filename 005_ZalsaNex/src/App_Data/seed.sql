-- ZalsaNex seed rows: what the screens need to start with. PostgreSQL 15; load after schema.sql
-- and procedures.sql. Ids are given explicitly; the identity sequences are moved past them at the end.
--
-- First user: login admin, password Admin2026 (profile 16, the owner's administrator, whom the pages
-- let add and save where they check the user's profile in the company; in company 1). Usuario.password holds
-- Com.Alvozo.Comunes.Crypto.Encriptar("Admin2026", "admin"), computed with Comunes/Crypto.vb.

insert into DescripcionModificada (idDescripcion, Codigo, idEmpresa, texto) values
    (1, 'PERFIL', NULL, 'Superadministrador'),
    (2, 'PERFIL', NULL, 'Administrador ADD'),
    (3, 'PERFIL', NULL, 'Administrador'),
    (4, 'PERFIL', NULL, 'Técnico'),
    (5, 'PERFIL', NULL, 'Visor de varias empresas'),
    (6, 'PERFIL', NULL, 'Visor'),
    (7, 'PERFIL', NULL, 'Perfil 7'),
    (8, 'PERFIL', NULL, 'Perfil 8'),
    (9, 'PERFIL', NULL, 'Usuario visor'),
    (10, 'PERFIL', NULL, 'Usuario ESRI'),
    (11, 'PERFIL', NULL, 'Auditado'),
    (12, 'PERFIL', NULL, 'Propietario'),
    (13, 'PERFIL', NULL, 'Administrador entidad estudio'),
    (14, 'PERFIL', NULL, 'Perfil de consulta 14'),
    (15, 'PERFIL', NULL, 'Perfil 15'),
    (16, 'PERFIL', NULL, 'Administrador propietario'),
    (17, 'PERFIL', NULL, 'Perfil de consulta 17'),
    (18, 'PERFIL', NULL, 'Coordinador entidad estudio'),
    (19, 'PERFIL', NULL, 'Perfil de consulta 19'),
    (101, 'RI', NULL, 'Muy bajo'),
    (102, 'RI', NULL, 'Bajo'),
    (103, 'RI', NULL, 'Medio'),
    (104, 'RI', NULL, 'Alto'),
    (105, 'RI', NULL, 'Muy alto'),
    (111, 'PE', NULL, 'Excelente'),
    (112, 'PE', NULL, 'Buena'),
    (113, 'PE', NULL, 'Aceptable'),
    (114, 'PE', NULL, 'Deficiente'),
    (115, 'PE', NULL, 'Inexistente'),
    (121, 'RR', NULL, 'Muy bajo'),
    (122, 'RR', NULL, 'Bajo'),
    (123, 'RR', NULL, 'Medio'),
    (124, 'RR', NULL, 'Alto'),
    (125, 'RR', NULL, 'Muy alto'),
    (131, 'IMPACTO', NULL, 'Insignificante'),
    (132, 'IMPACTO', NULL, 'Menor'),
    (133, 'IMPACTO', NULL, 'Moderado'),
    (134, 'IMPACTO', NULL, 'Mayor'),
    (135, 'IMPACTO', NULL, 'Catastrófico'),
    (141, 'PROBABILIDAD', NULL, 'Rara'),
    (142, 'PROBABILIDAD', NULL, 'Improbable'),
    (143, 'PROBABILIDAD', NULL, 'Posible'),
    (144, 'PROBABILIDAD', NULL, 'Probable'),
    (145, 'PROBABILIDAD', NULL, 'Casi segura'),
    (151, 'RESPUESTA', NULL, 'Siempre'),
    (152, 'RESPUESTA', NULL, 'Casi siempre'),
    (153, 'RESPUESTA', NULL, 'Algunas veces'),
    (154, 'RESPUESTA', NULL, 'Nunca'),
    (161, 'CLASECONTROL', NULL, 'Manual'),
    (162, 'CLASECONTROL', NULL, 'Semiautomático'),
    (163, 'CLASECONTROL', NULL, 'Automático'),
    (171, 'TIPOCONTROL', NULL, 'Preventivo'),
    (172, 'TIPOCONTROL', NULL, 'Detectivo'),
    (173, 'TIPOCONTROL', NULL, 'Correctivo'),
    (181, 'EFECTIVIDAD', NULL, 'Alta'),
    (182, 'EFECTIVIDAD', NULL, 'Media'),
    (183, 'EFECTIVIDAD', NULL, 'Baja');

-- Security levels of the annual-plan prioritization, by the percentage of the maximum score a
-- company or job obtains in its questionnaire (HistoricoNivelSeguridad).
insert into DescripcionModificada (idDescripcion, Codigo, idEmpresa, texto) values
    (191, 'NIVELSEGURIDAD', NULL, 'Bajo'), (192, 'NIVELSEGURIDAD', NULL, 'Medio'), (193, 'NIVELSEGURIDAD', NULL, 'Alto');
insert into NivelSeguridad (idNivelSeguridad, idDescripcionModificada, limiteInferior, limiteSuperior) values
    (1, 191, 0, 40), (2, 192, 40, 70), (3, 193, 70, 100);

insert into Perfil (idPerfil, idDescripcionPerfil) values
    (1, 1),
    (2, 2),
    (3, 3),
    (4, 4),
    (5, 5),
    (6, 6),
    (7, 7),
    (8, 8),
    (9, 9),
    (10, 10),
    (11, 11),
    (12, 12),
    (13, 13),
    (14, 14),
    (15, 15),
    (16, 16),
    (17, 17),
    (18, 18),
    (19, 19);

insert into MetodoEvaluacion (idMetodo, codigo, nombreMetodo) values
    (1, 'M5', 'Matriz de cinco niveles');

-- Colours as the pages and reports compare them, in the order the risk profiles read the levels
-- (PerfilRI*NivelDos: 1 red "muy alto", 2 yellow "alto", 3 green "aceptable").
insert into NivelRiesgo (idNivel, colorNivel) values
    (1, 'rojo'), (2, 'amarillo'), (3, 'verde'), (4, 'naranja');

-- Inherent risk falls in the three levels of the profiles.
insert into RiesgoInherente (idRiesgo, idMetodo, idNivel, valorRiesgoInherente) values
    (1, 1, 3, 1),
    (2, 1, 3, 2),
    (3, 1, 2, 3),
    (4, 1, 2, 4),
    (5, 1, 1, 5);

insert into ProtExistenteRiesgoResidual (idProteccion, idmetodo, idNivel, valorProteccion) values
    (1, 1, 3, 1),
    (2, 1, 3, 2),
    (3, 1, 2, 3),
    (4, 1, 4, 4),
    (5, 1, 1, 5);

-- Residual risk of each inherent risk and existing protection (1 = strongest protection).
insert into RiesgoResidual (valorriesgoinherente, valorproteccion, valorriesgoresidual, idNivel, idDescripcionRR) values
    (1, 1, 1, 3, 121),
    (1, 2, 1, 3, 121),
    (1, 3, 1, 3, 121),
    (1, 4, 1, 3, 121),
    (1, 5, 1, 3, 121),
    (2, 1, 1, 3, 121),
    (2, 2, 1, 3, 121),
    (2, 3, 1, 3, 121),
    (2, 4, 2, 3, 122),
    (2, 5, 2, 3, 122),
    (3, 1, 1, 3, 121),
    (3, 2, 1, 3, 121),
    (3, 3, 2, 3, 122),
    (3, 4, 2, 3, 122),
    (3, 5, 3, 2, 123),
    (4, 1, 1, 3, 121),
    (4, 2, 2, 3, 122),
    (4, 3, 2, 3, 122),
    (4, 4, 3, 2, 123),
    (4, 5, 4, 4, 124),
    (5, 1, 1, 3, 121),
    (5, 2, 2, 3, 122),
    (5, 3, 3, 2, 123),
    (5, 4, 4, 4, 124),
    (5, 5, 5, 1, 125);

-- Compliance ranges of the tests and the protection / residual risk each one gives.
insert into RangosPorcentajeCumplimientoPEyRR (idRangoPorcentajeCumplimiento, DescripcionRangoPorcentajeCumplimiento, idProteccionExistente, idDescripcionPE, idNivelRiesgoPE, idRiesgoResidual, idDescripcionRR, idNivelRiesgoRR) values
    (1, '81 - 100 %', 1, 111, 3, 1, 121, 3),
    (2, '61 - 80 %', 2, 112, 3, 2, 122, 3),
    (3, '41 - 60 %', 3, 113, 2, 3, 123, 2),
    (4, '21 - 40 %', 4, 114, 4, 4, 124, 4),
    (5, '0 - 20 %', 5, 115, 1, 5, 125, 1);

insert into Impacto (idImpacto, valorImpacto) values
    (1, 1),
    (2, 2),
    (3, 3),
    (4, 4),
    (5, 5);

-- Impact levels of a risk category, whose ranges the Delphi method gives each study (RangoImpacto).
insert into ImpactoCategoriaRiesgo (idImpactoCategoria, textoImpactoCategoria, valor) values
    (1, 'Insignificante', 1), (2, 'Menor', 2), (3, 'Moderado', 3), (4, 'Mayor', 4), (5, 'Catastrófico', 5);

insert into Probabilidad (idProbabilidad, valorProbabilidad) values
    (1, 1),
    (2, 2),
    (3, 3),
    (4, 4),
    (5, 5);

-- Inherent risk of each impact and probability.
insert into Criticidad (idImpacto, idProbabilidad, idRiesgo) values
    (1, 1, 1),
    (1, 2, 1),
    (1, 3, 1),
    (1, 4, 1),
    (1, 5, 1),
    (2, 1, 1),
    (2, 2, 1),
    (2, 3, 1),
    (2, 4, 2),
    (2, 5, 2),
    (3, 1, 1),
    (3, 2, 1),
    (3, 3, 2),
    (3, 4, 2),
    (3, 5, 3),
    (4, 1, 1),
    (4, 2, 2),
    (4, 3, 2),
    (4, 4, 3),
    (4, 5, 4),
    (5, 1, 1),
    (5, 2, 2),
    (5, 3, 3),
    (5, 4, 4),
    (5, 5, 5);

insert into Respuesta (idRespuesta, codigo, valorRespuesta) values
    (1, 'S', 5),
    (2, 'CS', 4),
    (3, 'SAV', 3),
    (4, 'NS', 0);

-- The answers' texts under their codes, as audDaoCriterioCobit joins them (codigo, company 1).
insert into DescripcionModificada (idDescripcion, Codigo, idEmpresa, texto) values
    (211, 'S', 1, 'Siempre'), (212, 'CS', 1, 'Casi siempre'), (213, 'SAV', 1, 'Algunas veces'), (214, 'NS', 1, 'Nunca');

insert into ClaseControl (idClase, clase, idDescripcion, valorClase) values
    (1, 1, 161, 3),
    (2, 2, 162, 4),
    (3, 3, 163, 5);

insert into TipoControl (idTipo, idDescripcion) values
    (1, 171),
    (2, 172),
    (3, 173);

insert into EfectividadControl (idEfectividadControl, idDescripcion, valorEfectividad) values
    (1, 181, 3),
    (2, 182, 2),
    (3, 183, 1);

insert into FrecuenciaAplicacionControl (idFrecuenciaAplicacion, nombrefrecuencia, idEmpresa) values
    (1, 'Diaria', 1), (2, 'Semanal', 1), (3, 'Mensual', 1), (4, 'Trimestral', 1), (5, 'Anual', 1), (6, 'Ocasional', 1);

-- States of the follow-up of recommendations, in the order of the statistics (PIVOT [1]..[5]).
insert into EstadosAtencionSeguimientoHallazgos (idEstadoAtencion, DescripcionEstado) values
    (1, 'Implantada'), (2, 'Por iniciar'), (3, 'En proceso'), (4, 'Aplazada'), (5, 'Anulada');

insert into PrioridadRecomendacionesHallazgos (idPrioridadRecomendacion, descripcion) values
    (1, 'Alta'), (2, 'Media'), (3, 'Baja');

-- Impact rating and comparison standards of a finding (DocumentarHallazgos).
insert into prioridadimpacto (idPrioridad, descripcion) values
    (1, 'Alto'), (2, 'Medio'), (3, 'Bajo');
insert into EstandaresComparacion (idEstandarComparacion, descripcion) values
    (1, 'Ley o regulación'), (2, 'Política o procedimiento de la entidad'), (3, 'Buenas prácticas'), (4, 'Estándar internacional');

-- Treatment alternatives of a threat (SeleccionarAlternativaTratamientoEtapa2).
insert into DescripcionModificada (idDescripcion, Codigo, idEmpresa, texto) values
    (201, 'ALTERNATIVA', NULL, 'Evitar'), (202, 'ALTERNATIVA', NULL, 'Reducir'),
    (203, 'ALTERNATIVA', NULL, 'Transferir'), (204, 'ALTERNATIVA', NULL, 'Aceptar');
insert into AlternativaTratamiento (idAlternativa, idDescripcion) values
    (1, 201), (2, 202), (3, 203), (4, 204);

insert into SectorEconomico (idSector, nombreSector, DESCRIPCIONSECTOR) values
    (1, 'Financiero', 'Entidades financieras'),
    (2, 'Asegurador', 'Compañías de seguros'),
    (3, 'Público', 'Entidades del sector público'),
    (4, 'Comercial', 'Empresas comerciales y de servicios'),
    (5, 'Industrial', 'Empresas industriales');

insert into TipoEmpresa (IDTIPOEMPRESA, nombreTipoEmpresa) values
    (1, 'Auditora'), (2, 'Auditada'), (3, 'Vigilada');

-- Study types as the pages compare them (audCaracterizacionAplicacionA: 1 application, else
-- process; audCaracterizacionProcesoB: 2 process, 3 IT, 4 TI), and the scenario type of each audit
-- type (EditarEscenario: 1 application, 2 TI, 3 IT, 4 process scenarios of the study).
insert into TipoEstudio (idTipoEstudio, tipoEstudio) values
    (1, 'Auditoría de aplicaciones'), (2, 'Auditoría de procesos'), (3, 'Auditoría de infraestructura tecnológica'), (4, 'Auditoría de tecnología de información');

insert into TipoAuditoria (idTipoAuditoria, nombreAuditoria, descripcionAuditoria, idTipoEstudio, idTipoEscenario, proceso, seguimiento) values
    (1, 'Auditoría de aplicaciones', 'Auditoría basada en riesgos de una aplicación de computador', 1, 1, false, false),
    (2, 'Auditoría de procesos', 'Auditoría basada en riesgos de un proceso de negocio', 2, 4, true, false);

insert into Divisa (idDivisa, nombreDivisa) values
    (1, 'Peso'), (2, 'Dólar'), (3, 'Euro');

insert into TipoPerdida (idTipoPerdida, descripcionTipo) values
    (1, 'Pérdida directa'), (2, 'Pérdida indirecta'), (3, 'Casi pérdida');

insert into anofiscal (AnnoFiscal, Estado, FechaInicio, FechaFin) values
    (extract(year from now())::integer, 'A', date_trunc('year', now()), date_trunc('year', now()) + interval '1 year - 1 second');

-- Menu options (ids two digits per level; texts in the Menu resource, descripcion for the
-- breadcrumbs of SP_Ruta), one page per option, and every page for every profile (the pages
-- themselves check the profile of the user in the company).
insert into menu (idMenu, descripcion, Enlace, opcional) values
    ('0001', 'Tiempo asignado a los auditores', '~/TiempoAsignadoAuditores.aspx', true),
    ('0002', 'Estadísticas de hallazgos', '~/EstadisticasHallazgosAuditoria.aspx', true),
    ('0003', 'Estadísticas de recomendaciones', '~/audEjecutarAuditoria/EjecutarAuditoriaE8/EnvioAlertasSeguimiento.aspx', true),
    ('03', 'Ayuda', NULL, true),
    ('04', 'Empresas', '~/Configuracion/ListarEmpresas.aspx', true),
    ('0401', 'Seguridad', '~/MenuSeguridad.aspx', true),
    ('040101', 'Usuarios', '~/ListarUsuarios.aspx', true),
    ('040102', 'Cambio de contraseña', '~/Contrasena.aspx', true),
    ('040103', 'Copias de seguridad', NULL, true),
    ('04010301', 'Copias completas de la base de datos', '~/CopiascompletasBDAudiRisk.aspx', true),
    ('0402', 'Planeación anual', '~/MenuPlaneaciones.aspx', true),
    ('040201', 'Planeación de entidades vigiladas', '~/MenuPlaneacionAnual.aspx', true),
    ('04020101', 'Configuración del plan', NULL, true),
    ('0402010101', 'Entidades vigiladas', '~/audConfiguracion/audListarEmpresas.aspx', true),
    ('0402010102', 'Factores de riesgo y cuestionarios', '~/GenerarCuestionariosEntidadesVigiladas.aspx', true),
    ('0402010103', 'Categorías de riesgo aplicables', '~/SeleccionCategoriasRiesgosAplicables.aspx', true),
    ('0402010104', 'Ponderación de factores por sector', '~/ListarSectorParaImpactoxFactor.aspx', true),
    ('04020102', 'Priorización de entidades', NULL, true),
    ('0402010201', 'Cuestionarios de las entidades', '~/ListarEmpresasAuditadas.aspx', true),
    ('0402010202', 'Priorización según nivel de seguridad', '~/VerPriorizacionEntidadSegunNivelSeguridad.aspx', true),
    ('0402010203', 'Priorización externa', '~/VerPriorizacionExterna.aspx', true),
    ('04020103', 'Elaboración del plan', NULL, true),
    ('0402010301', 'Selección de entidades por auditar', '~/SeleccionEmpresasPorAuditar.aspx', true),
    ('0402010302', 'Detalle del plan', '~/ProgramacionListarEmpresasAuditadas.aspx', true),
    ('0402010303', 'Programación de trabajos por entidad', '~/ProgramacionTrabajosAuditoriaporEmpresa.aspx', true),
    ('0402010304', 'Generación del plan', '~/ProgramacionGeneraPlanEmpresa.aspx', true),
    ('04020104', 'Seguimiento del plan', NULL, true),
    ('0402010401', 'Entidades por supervisar', '~/ProgramacionListarEmpresasSupervisar.aspx', true),
    ('0402010402', 'Estado del seguimiento', '~/ReporteEstadoSeguimientoExternas.aspx', true),
    ('0402010403', 'Cumplimiento del plan', '~/ProgramacionListarEmpresasCumplimiento.aspx', true),
    ('040202', 'Planeación de auditoría interna', '~/MenuPlaneacionAnualInterna.aspx', true),
    ('04020201', 'Configuración del plan', NULL, true),
    ('0402020101', 'Trabajos de auditoría', '~/IngresarTrabajosAuditoria.aspx', true),
    ('0402020102', 'Factores de riesgo y cuestionarios', '~/GenerarCuestionarios.aspx', true),
    ('0402020103', 'Categorías de riesgo aplicables', '~/SeleccionCategoriasRiesgosAplicables.aspx', true),
    ('0402020104', 'Ponderación de factores por tipo de auditoría', '~/ListarTiposAuditoriaParaImpactoFactores.aspx', true),
    ('04020202', 'Priorización de trabajos', NULL, true),
    ('0402020201', 'Estimación del nivel de seguridad', '~/ListarTrabajosAuditoriaEstimaSeguridad.aspx', true),
    ('0402020202', 'Resultados de la estimación', '~/ListaTrabajosAuditoriaResultadosEstimaSeguridad.aspx', true),
    ('0402020203', 'Priorización interna', '~/VerPriorizacionInterna.aspx', true),
    ('04020203', 'Elaboración del plan', NULL, true),
    ('0402020301', 'Selección de trabajos', '~/SeleccionTrabajo.aspx', true),
    ('0402020302', 'Cronograma anual', '~/ListarTrabajosParaCronograma.aspx', true),
    ('0402020303', 'Generación del plan', '~/GenerarPlan.aspx', true),
    ('04020204', 'Seguimiento del plan', NULL, true),
    ('0402020401', 'Trabajos por supervisar', '~/ListarTrabajosASupervisar.aspx', true),
    ('0402020402', 'Estado del seguimiento', '~/ReporteEstadoSeguimiento.aspx', true),
    ('0402020403', 'Cantidades del seguimiento', '~/ReporteCantidadesSeguimientoPlan.aspx', true),
    ('0403', 'Configuración', '~/audConfiguracion/MenuConfiguracion.aspx', true),
    ('040302', 'Elementos', NULL, true),
    ('04030201', 'Organización', NULL, true),
    ('0403020101', 'Tipos de proceso', '~/ListarTiposProceso.aspx', true),
    ('0403020102', 'Macroprocesos', '~/ListarMacroprocesos.aspx', true),
    ('0403020103', 'Procesos', '~/Configuracion/ListarProcesos.aspx', true),
    ('0403020104', 'Zonas', '~/ListarZonas.aspx', true),
    ('0403020105', 'Áreas organizacionales', '~/Configuracion/ListarAreasOrganizacionales.aspx', true),
    ('0403020106', 'Cargos', '~/Configuracion/ListarCargos.aspx', true),
    ('0403020107', 'Funcionarios', '~/Configuracion/ListarFuncionario.aspx', true),
    ('0403020108', 'Aplicaciones de computador', '~/ListarAplicacionComputador.aspx', true),
    ('04030202', 'Elementos de riesgo', NULL, true),
    ('0403020201', 'Escenarios', '~/Configuracion/ListarEscenarios.aspx', true),
    ('0403020202', 'Categorías de riesgo', '~/Configuracion/ListarCategorias.aspx', true),
    ('0403020203', 'Amenazas', '~/Configuracion/ListarAmenazas.aspx', true),
    ('0403020204', 'Controles', '~/Configuracion/ListarControles.aspx', true),
    ('0403020205', 'Objetivos de control', '~/Configuracion/ListarObjetivoControl.aspx', true),
    ('0403020206', 'Activos impactados', '~/Configuracion/ListarActivosImpactados.aspx', true),
    ('0403020207', 'Agentes generadores', '~/Configuracion/ListarAgenteGenerador.aspx', true),
    ('0403020208', 'Vulnerabilidades', '~/Configuracion/ListarVulnerabilidades.aspx', true),
    ('0403020209', 'Frecuencia de ejecución de controles', '~/Configuracion/ListarFrecuenciaEjecucionControl.aspx', true),
    ('0403020210', 'Frecuencia de amenazas', '~/ListarFrecuenciaAmenaza.aspx', true),
    ('0403020211', 'Tipos de impacto y rangos de pérdida', '~/SeleccionarTipoImpacto.aspx', true),
    ('0403020212', 'Factores impactados', '~/ListarFactorImpactado.aspx', true),
    ('0403020213', 'Técnicas de auditoría', '~/audConfiguracion/TecnicaAuditoria.aspx', true),
    ('04030203', 'Rastros de cambios', NULL, true),
    ('0403020301', 'Reporte de rastros de cambios', '~/RastrosCambiosEGR.aspx', true),
    ('0403020302', 'Rastros de cambios por tabla', '~/RastrosCambiosBD.aspx', true),
    ('04030204', 'Correo de alertas', '~/ConfiguracionCorreos.aspx', true),
    ('04030205', 'Mensajes recordatorios', '~/ConfiguracionMensajesRecordatorio.aspx', true),
    ('040303', 'Parámetros', NULL, true),
    ('04030301', 'Parámetros de evaluación', NULL, true),
    ('0403030101', 'Parámetros de los controles', '~/EditarParametrosControles.aspx', true),
    ('0403030102', 'Probabilidad e impacto', '~/EditarProbabilidadImpacto.aspx', true),
    ('0403030103', 'Costos de los controles', '~/ListarCostoControles.aspx', true),
    ('0403030104', 'Criterios de información COBIT', '~/audConfiguracion/ListarCriterioCobit.aspx', true),
    ('0403030106', 'Respuestas', '~/EditarRespuesta.aspx', true),
    ('0403030107', 'Evaluación de la auditoría', '~/ParametroEvaluacionAuditoria.aspx', true),
    ('04030302', 'Parámetros de auditoría', NULL, true),
    ('0403030201', 'Tipos de auditoría', '~/ListarTipoAuditoria.aspx', true),
    ('0403030202', 'Objetivos de auditoría', '~/audConfiguracion/ListarObjetivosdeAuditoria.aspx', true),
    ('0403030206', 'Requerimientos del archivo permanente', '~/audConfiguracion/ListarReqArchivoPermanente.aspx', true),
    ('0404', 'Auditorías', '~/audEjecutarAuditoria/ListarAuditoriasE1.aspx', true),
    ('040401', 'Etapa 1: planeación', NULL, true),
    ('04040101', 'Planeación', NULL, true),
    ('0404010101', 'Objetivos de la auditoría', '~/ObjetivosdelaAuditoria.aspx', true),
    ('0404010102', 'Escenarios de la auditoría', '~/SeleccionEscenariosAuditoria.aspx', true),
    ('0404010103', 'Puntos de interés', '~/ListarPuntoInteres.aspx', true),
    ('0404010104', 'Duración estimada', '~/DuracionEstimadaAuditoria.aspx', true),
    ('0404010105', 'Asignación de responsabilidades', '~/asignarResponsabilidades.aspx', true),
    ('0404010106', 'Memorando de planeación', '~/MemorandoPlaneacionE1.aspx', true),
    ('0404010107', 'Programa de trabajo', '~/ProgramadeTrabajo.aspx', true),
    ('04040102', 'Recursos', NULL, true),
    ('0404010201', 'Recursos de tiempo', '~/RecursosTiempo.aspx', true),
    ('0404010202', 'Costos de personal', '~/ListarCostosdePersonal.aspx', true),
    ('0404010203', 'Otros recursos', '~/ListarOtrosRecursos.aspx', true),
    ('04040103', 'Papeles de trabajo', NULL, true),
    ('0404010301', 'Papeles de trabajo de la etapa', '~/ListarPapelesdeTrabajo.aspx', true),
    ('0404010302', 'Tiempo por auditor', '~/Reportes/audEtapa1/RecursosdeTiempoAuditor.aspx', true),
    ('04040104', 'Avance de la etapa', NULL, true),
    ('0404010401', 'Avance de la auditoría', '~/AvanceAuditoria.aspx', true),
    ('0404010402', 'Avance de los auditores', '~/AvanceAuditores.aspx', true),
    ('0404010403', 'Cierre de la etapa', NULL, true),
    ('040402', 'Etapa 2: conocimiento', NULL, true),
    ('04040201', 'Archivo permanente', NULL, true),
    ('0404020101', 'Requerimientos del archivo permanente', '~/SelRequArchivoPermanente.aspx', true),
    ('0404020102', 'Referencias a papeles de trabajo', '~/ListarRefReqArchivoPermanente.aspx', true),
    ('04040202', 'Caracterización', '~/audEjecutarAuditoria/EjecutarAuditoriaE2/audCaracterizacionAplicacionA.aspx', true),
    ('04040203', 'Cifras críticas', '~/audEjecutarAuditoria/EjecutarAuditoriaE2/ListarCifrasCriticas.aspx', true),
    ('04040204', 'Papeles de trabajo', NULL, true),
    ('0404020401', 'Papeles de trabajo de la etapa', '~/ListarPapelesdeTrabajo.aspx', true),
    ('04040205', 'Avance de la etapa', NULL, true),
    ('0404020501', 'Avance de la auditoría', '~/AvanceAuditoria.aspx', true),
    ('0404020502', 'Avance de los auditores', '~/AvanceAuditores.aspx', true),
    ('0404020503', 'Cierre de la etapa', NULL, true),
    ('040403', 'Etapa 3: riesgo inherente', NULL, true),
    ('04040301', 'Riesgos aplicables', '~/SeleccionRiesgosAplicables.aspx', true),
    ('04040302', 'Método Delphi', '~/MetodoDelphy.aspx', true),
    ('04040303', 'Riesgos críticos', '~/SeleccionRiesgosCriticos.aspx', true),
    ('04040304', 'Relación de amenazas y riesgos', '~/ListarRiesgosEstudio.aspx', true),
    ('04040305', 'Documentación de amenazas', '~/ListarAmenazasEstudio.aspx', true),
    ('04040306', 'Reportes de riesgo inherente', '~/SeleccionarReporteRI.aspx', true),
    ('04040307', 'Perfiles de riesgo inherente', NULL, true),
    ('0404030701', 'Perfil por categoría de riesgo', '~/PerfilRICategoriaRiesgo.aspx', true),
    ('0404030702', 'Perfil por área organizacional', '~/PerfilRIAreaOrganizacional.aspx', true),
    ('0404030703', 'Perfil por escenario', '~/PerfilRIEscenario.aspx', true),
    ('0404030704', 'Perfil por agente generador', '~/ReporteRIAgenteGenerador.aspx', true),
    ('0404030705', 'Amenazas por segmento', '~/Reportes/Etapa2/ReporteAmenazaSegmento.aspx', true),
    ('04040308', 'Alternativas de tratamiento', '~/SeleccionarAlternativaTratamientoEtapa2.aspx', true),
    ('04040309', 'Papeles de trabajo', '~/ListarPapelesdeTrabajo.aspx', true),
    ('04040310', 'Avance de la etapa', NULL, true),
    ('0404031001', 'Avance de la auditoría', '~/AvanceAuditoria.aspx', true),
    ('0404031002', 'Avance de los auditores', '~/AvanceAuditores.aspx', true),
    ('0404031003', 'Cierre de la etapa', NULL, true),
    ('040404', 'Etapa 4: localización de amenazas', NULL, true),
    ('04040401', 'Matriz escenarios y áreas', '~/DocumentarMatrizEscenariosVsAreas.aspx', true),
    ('04040402', 'Matriz escenarios y riesgos', '~/DocumentarMatrizEscenariosVsRiesgos.aspx', true),
    ('04040403', 'Matriz áreas y riesgos', '~/DocumentarMatrizAreasVsRiesgos.aspx', true),
    ('04040404', 'Reportes de localización', NULL, true),
    ('0404040402', 'Localización de amenazas', '~/ReporteAmenazasDependenciasEscenarios.aspx', true),
    ('0404040403', 'Amenazas, riesgos y dependencias', '~/ReporteAmenazasRiesgosDependencias.aspx', true),
    ('04040405', 'Objetivos de control por escenario', '~/ListarEscenariosEstudio.aspx', true),
    ('04040406', 'Objetivos de control por amenaza', '~/ListarEscenariosObjetivosEstudio.aspx', true),
    ('04040407', 'Papeles de trabajo', '~/ListarPapelesdeTrabajo.aspx', true),
    ('04040408', 'Avance de la etapa', NULL, true),
    ('0404040801', 'Avance de la auditoría', '~/AvanceAuditoria.aspx', true),
    ('0404040802', 'Avance de los auditores', '~/AvanceAuditores.aspx', true),
    ('0404040803', 'Cierre de la etapa', NULL, true),
    ('040405', 'Etapa 5: controles', NULL, true),
    ('04040501', 'Controles necesarios', '~/IdentificarControlesNecesarios.aspx', true),
    ('04040502', 'Protección existente', NULL, true),
    ('0404050201', 'Amenazas por escenario', '~/ListarAmenazasPorEscenario.aspx', true),
    ('0404050202', 'Riesgo residual', NULL, true),
    ('040405020201', 'Protección y riesgo residual', '~/VerSAPE.aspx', true),
    ('040405020202', 'Protección y riesgo residual por escenario', '~/VerSAPEporEscenario.aspx', true),
    ('040405020203', 'Protección y riesgo residual por área', '~/VerSAPEporArea.aspx', true),
    ('04040503', 'Hallazgos de auditoría', '~/ListarHallazgosdeAuditoria.aspx', true),
    ('04040504', 'Consolidados', NULL, true),
    ('0404050401', 'Consolidado por escenario', '~/ConsolidadoSAPEporEscenario.aspx', true),
    ('0404050402', 'Consolidado por dependencia', '~/ConsolidadoSAPEporDependencia.aspx', true),
    ('0404050403', 'Consolidado por categoría de riesgo', '~/ConsolidadoSAPEporCategoriaRiesgo.aspx', true),
    ('0404050404', 'Distribución de controles en objetivos', '~/DistribucionDeControlesEnObjetivos.aspx', true),
    ('04040505', 'Informes de control interno', NULL, true),
    ('0404050501', 'Carta de entrega', '~/audEjecutarAuditoria/EjecutarAuditoriaE5/CartadeEntrega.aspx', true),
    ('0404050502', 'Informe de control interno detallado', '~/InFormeControInternoDetallado.aspx', true),
    ('0404050503', 'Informe de control interno ejecutivo', '~/InFormeControInternoEjecutivo.aspx', true),
    ('04040507', 'Papeles de trabajo', '~/ListarPapelesdeTrabajo.aspx', true),
    ('04040508', 'Avance de la etapa', NULL, true),
    ('0404050801', 'Avance de la auditoría', '~/AvanceAuditoria.aspx', true),
    ('0404050802', 'Avance de los auditores', '~/AvanceAuditores.aspx', true),
    ('0404050803', 'Cierre de la etapa', NULL, true),
    ('040406', 'Etapa 6: pruebas de cumplimiento', NULL, true),
    ('04040601', 'Controles por verificar', '~/ControlesAVerificar.aspx', true),
    ('0404060101', 'Sitios de prueba', '~/SitioPrueba.aspx', true),
    ('0404060102', 'Amenazas y controles por verificar', '~/SeleccionAmenazasyControlesaVerificar.aspx', true),
    ('0404060103', 'Técnicas de prueba', '~/SeleccionTecnica.aspx', true),
    ('0404060104', 'Alcance de las pruebas', '~/DefinirAlcance.aspx', true),
    ('0404060105', 'Diseño y plan de ejecución', '~/DisenoyplanEjecucionpruebas.aspx', true),
    ('0404060106', 'Lista de comprobación', '~/ListaComprobacion.aspx', true),
    ('0404060107', 'Auditores por regional', '~/AsignarAuditoresporRegional.aspx', true),
    ('04040602', 'Ejecución de las pruebas', NULL, true),
    ('0404060201', 'Respuesta de las listas de comprobación', '~/ResponderCuestionario.aspx', true),
    ('0404060202', 'Evaluación de resultados', '~/EvaluarResultadosCumplimientoEtapaSeis.aspx', true),
    ('0404060203', 'Hallazgos de las pruebas', '~/ListarHallazgosdePruebas.aspx', true),
    ('0404060204', 'Resultados por sitio y amenaza', '~/ResultadosEvaluacionporSitioyAmenaza.aspx', true),
    ('0404060205', 'Informes por sitio', NULL, true),
    ('040406020501', 'Cartas de entrega por sitio', '~/ListaSitiosCartaporSitio.aspx', true),
    ('040406020502', 'Informe detallado por sitio y amenaza', '~/ListaSitiosInFormeE6porSitioAmenazaDetallado.aspx', true),
    ('04040603', 'Resultados por área', NULL, true),
    ('0404060301', 'Resultados por área y sitio', '~/ResultadosEvaluacionporAreaySitio.aspx', true),
    ('0404060302', 'Resultados consolidados por área', '~/ResultadosEvaluacionporAreaConsolidado.aspx', true),
    ('0404060303', 'Comparativo antes y después de las pruebas', '~/ComparativoAntesyDespuesdePruebas.aspx', true),
    ('0404060304', 'Informes por área', NULL, true),
    ('040406030401', 'Cartas de entrega por área', '~/ListarAreasCartaporArea.aspx', true),
    ('040406030402', 'Informe detallado por área y sitio', '~/ListaAreasInFormeE6porAreaSitioDetallado.aspx', true),
    ('04040604', 'Informes consolidados', NULL, true),
    ('0404060401', 'Carta de entrega', '~/audEjecutarAuditoria/EjecutarAuditoriaE5/CartadeEntrega.aspx', true),
    ('0404060402', 'Informe consolidado detallado por área', '~/InFormeCumplimientoporAreaConsolidadoDetallado.aspx', true),
    ('0404060403', 'Informe consolidado ejecutivo por área', '~/InFormeCumplimientoporAreaConsolidadoEjecutivo.aspx', true),
    ('04040605', 'Papeles de trabajo', '~/ListarPapelesdeTrabajo.aspx', true),
    ('04040606', 'Avance de la etapa', NULL, true),
    ('0404060601', 'Avance de la auditoría', '~/AvanceAuditoria.aspx', true),
    ('0404060602', 'Avance de los auditores', '~/AvanceAuditores.aspx', true),
    ('0404060603', 'Cierre de la etapa', NULL, true),
    ('040407', 'Etapa 7: pruebas sustantivas', NULL, true),
    ('04040701', 'Diseño de las pruebas', NULL, true),
    ('0404070101', 'Sitios de prueba', '~/SitioPruebaE7.aspx', true),
    ('0404070102', 'Amenazas y cifras críticas', '~/SeleccionAmenaza.aspx', true),
    ('0404070103', 'Técnicas de prueba', '~/SeleccionTecnicaE7.aspx', true),
    ('0404070104', 'Alcance de las pruebas', '~/DefinirAlcanceE7.aspx', true),
    ('0404070105', 'Diseño y plan de ejecución', '~/DisenoyplanEjecucionpruebas.aspx', true),
    ('0404070106', 'Lista de chequeo', '~/CheckListE7.aspx', true),
    ('0404070107', 'Auditores por regional', '~/AsignarAuditoresporRegional.aspx', true),
    ('04040702', 'Ejecución de las pruebas', NULL, true),
    ('0404070201', 'Respuesta de las listas de chequeo', '~/Cuestionario.aspx', true),
    ('0404070202', 'Resultados de la evaluación', '~/Reportes/audEtapa7/ResultadoEvaluacion.aspx', true),
    ('0404070203', 'Hallazgos de las pruebas', '~/ListarHallazgosdePruebas.aspx', true),
    ('0404070204', 'Exactitud por sitio y amenaza', '~/ResultadoEvaluacionExactitud.aspx', true),
    ('0404070205', 'Informes por sitio', NULL, true),
    ('040407020501', 'Cartas de entrega por sitio', '~/ListaSitiosCartaporSitio.aspx', true),
    ('040407020502', 'Informe de auditoría por sitio', '~/InformeAuditoria.aspx', true),
    ('04040703', 'Resultados por área', NULL, true),
    ('0404070301', 'Exactitud por área', '~/ResultadoEvaluacionExactitudArea.aspx', true),
    ('0404070302', 'Exactitud consolidada por área', '~/ResultadoEvaluacionConsolidadoArea.aspx', true),
    ('0404070303', 'Comparativo del riesgo residual', '~/ComparativoRiesgoResidual.aspx', true),
    ('0404070304', 'Informes por área', NULL, true),
    ('040407030401', 'Cartas de entrega por área', '~/ListarAreasCartaporArea.aspx', true),
    ('040407030402', 'Informe de auditoría por área', '~/InformeAuditoriaArea.aspx', true),
    ('04040704', 'Criterios de información COBIT', NULL, true),
    ('0404070401', 'Selección de criterios', '~/SeleccionCriterio.aspx', true),
    ('0404070402', 'Cuestionario de criterios', '~/CuestionarioCriterio.aspx', true),
    ('0404070403', 'Resultados de la evaluación de criterios', '~/ResultadoEvaluacionCriterio.aspx', true),
    ('0404070404', 'Conclusión de criterios', '~/ConclusionCriterio.aspx', true),
    ('04040705', 'Informes consolidados', NULL, true),
    ('0404070501', 'Carta de entrega', '~/audEjecutarAuditoria/EjecutarAuditoriaE5/CartadeEntrega.aspx', true),
    ('0404070502', 'Informe consolidado por área', '~/PortadaIAConsolidadoArea.aspx', true),
    ('0404070503', 'Informe ejecutivo por área', '~/PortadaIAEjecutivoArea.aspx', true),
    ('04040706', 'Papeles de trabajo', '~/ListarPapelesdeTrabajo.aspx', true),
    ('04040707', 'Avance de la etapa', NULL, true),
    ('0404070701', 'Avance de la auditoría', '~/AvanceAuditoria.aspx', true),
    ('0404070702', 'Evaluación de la exactitud', '~/EvaluarExactitud.aspx', true),
    ('0404070703', 'Avance de los auditores', '~/AvanceAuditores.aspx', true),
    ('040408', 'Etapa 8: seguimiento', NULL, true),
    ('04040801', 'Seguimiento del control interno', NULL, true),
    ('0404080101', 'Hallazgos por escenario', '~/ListarHallazgosdeAuditoriaporEscenario.aspx', true),
    ('0404080102', 'Ejecución del seguimiento', '~/EjecucionSeguimienotHallazgosyRecomendacionesControInterno.aspx', true),
    ('0404080103', 'Informes', NULL, true),
    ('040408010301', 'Carta de entrega', '~/audEjecutarAuditoria/EjecutarAuditoriaE5/CartadeEntrega.aspx', true),
    ('040408010302', 'Informe de seguimiento', '~/InFormeSeguimientoControlInterno.aspx', true),
    ('04040802', 'Seguimiento de las pruebas de cumplimiento', NULL, true),
    ('0404080201', 'Hallazgos por sitio', '~/ListarHallazgosdeAuditoriaporSitio.aspx', true),
    ('0404080202', 'Ejecución del seguimiento', '~/EjecucionSeguimienotHallazgosyRecomendacionesControInterno.aspx', true),
    ('0404080203', 'Informes', NULL, true),
    ('040408020301', 'Carta de entrega', '~/audEjecutarAuditoria/EjecutarAuditoriaE5/CartadeEntrega.aspx', true),
    ('040408020302', 'Informe de seguimiento', '~/InFormeSeguimientoPruebas.aspx', true),
    ('04040803', 'Seguimiento de las pruebas sustantivas', NULL, true),
    ('0404080301', 'Hallazgos por sitio', '~/ListarHallazgosdeAuditoriaporSitio.aspx', true),
    ('0404080302', 'Ejecución del seguimiento', '~/EjecucionSeguimienotHallazgosyRecomendacionesControInterno.aspx', true),
    ('0404080303', 'Informes', NULL, true),
    ('040408030301', 'Carta de entrega', '~/audEjecutarAuditoria/EjecutarAuditoriaE5/CartadeEntrega.aspx', true),
    ('040408030302', 'Informe de seguimiento', '~/InFormeSeguimientoPruebas.aspx', true),
    ('0407', 'Estado de auditorías planeadas', '~/EstadoAuditoriasPlaneadas.aspx', true);

insert into Pagina (idPagina, idMenu, nombre) values
    (1, '0001', 'TiempoAsignadoAuditores'),
    (2, '0002', 'EstadisticasHallazgosAuditoria'),
    (3, '0003', 'EstadisticasRecomendaciones'),
    (4, '03', 'Ayuda'),
    (5, '04', 'ListarEmpresas'),
    (6, '0401', 'MenuSeguridad'),
    (7, '040101', 'ListarUsuarios'),
    (8, '040102', 'Contrasena'),
    (9, '040103', 'Copias de seguridad'),
    (10, '04010301', 'CopiascompletasBDAudiRisk'),
    (11, '0402', 'MenuPlaneaciones'),
    (12, '040201', 'MenuPlaneacionAnual'),
    (13, '04020101', 'Configuración del plan'),
    (14, '0402010101', 'audListarEmpresas'),
    (15, '0402010102', 'GenerarCuestionariosEntidadesVigiladas'),
    (16, '0402010103', 'SeleccionCategoriasRiesgosAplicables'),
    (17, '0402010104', 'ListarSectorParaImpactoxFactor'),
    (18, '04020102', 'Priorización de entidades'),
    (19, '0402010201', 'ListarEmpresasAuditadas'),
    (20, '0402010202', 'VerPriorizacionEntidadSegunNivelSeguridad'),
    (21, '0402010203', 'VerPriorizacionExterna'),
    (22, '04020103', 'Elaboración del plan'),
    (23, '0402010301', 'SeleccionEmpresasPorAuditar'),
    (24, '0402010302', 'ProgramacionListarEmpresasAuditadas'),
    (25, '0402010303', 'ProgramacionTrabajosAuditoriaporEmpresa'),
    (26, '0402010304', 'ProgramacionGeneraPlanEmpresa'),
    (27, '04020104', 'Seguimiento del plan'),
    (28, '0402010401', 'ProgramacionListarEmpresasSupervisar'),
    (29, '0402010402', 'ReporteEstadoSeguimientoExternas'),
    (30, '0402010403', 'ProgramacionListarEmpresasCumplimiento'),
    (31, '040202', 'MenuPlaneacionAnualInterna'),
    (32, '04020201', 'Configuración del plan'),
    (33, '0402020101', 'IngresarTrabajosAuditoria'),
    (34, '0402020102', 'GenerarCuestionarios'),
    (35, '0402020103', 'SeleccionCategoriasRiesgosAplicables'),
    (36, '0402020104', 'ListarTiposAuditoriaParaImpactoFactores'),
    (37, '04020202', 'Priorización de trabajos'),
    (38, '0402020201', 'ListarTrabajosAuditoriaEstimaSeguridad'),
    (39, '0402020202', 'ListaTrabajosAuditoriaResultadosEstimaSeguridad'),
    (40, '0402020203', 'VerPriorizacionInterna'),
    (41, '04020203', 'Elaboración del plan'),
    (42, '0402020301', 'SeleccionTrabajo'),
    (43, '0402020302', 'ListarTrabajosParaCronograma'),
    (44, '0402020303', 'GenerarPlan'),
    (45, '04020204', 'Seguimiento del plan'),
    (46, '0402020401', 'ListarTrabajosASupervisar'),
    (47, '0402020402', 'ReporteEstadoSeguimiento'),
    (48, '0402020403', 'ReporteCantidadesSeguimientoPlan'),
    (49, '0403', 'MenuConfiguracion'),
    (50, '040302', 'Elementos'),
    (51, '04030201', 'Organización'),
    (52, '0403020101', 'ListarTiposProceso'),
    (53, '0403020102', 'ListarMacroprocesos'),
    (54, '0403020103', 'ListarProcesos'),
    (55, '0403020104', 'ListarZonas'),
    (56, '0403020105', 'ListarAreasOrganizacionales'),
    (57, '0403020106', 'ListarCargos'),
    (58, '0403020107', 'Funcionario'),
    (59, '0403020108', 'ListarAplicacionComputador'),
    (60, '04030202', 'Elementos de riesgo'),
    (61, '0403020201', 'ListarEscenarios'),
    (62, '0403020202', 'ListarCategorias'),
    (63, '0403020203', 'ListarAmenazas'),
    (64, '0403020204', 'ListarControles'),
    (65, '0403020205', 'ListarObjetivoControl'),
    (66, '0403020206', 'ListarActivosImpactados'),
    (67, '0403020207', 'ListarAgenteGenerador'),
    (68, '0403020208', 'ListarVulnerabilidades'),
    (69, '0403020209', 'ListarFrecuenciaEjecucionControl'),
    (70, '0403020210', 'ListarFrecuenciaAmenaza'),
    (71, '0403020211', 'SeleccionarTipoImpacto'),
    (72, '0403020212', 'ListarFactorImpactado'),
    (73, '0403020213', 'TecanicaAuditoria'),
    (74, '04030203', 'Rastros de cambios'),
    (75, '0403020301', 'ReporteRastrosCambios'),
    (76, '0403020302', 'RastrosCambiosBD'),
    (77, '04030204', 'ConfiguracionCorreos'),
    (78, '04030205', 'ConfiguracionMensajesRecordatorio'),
    (79, '040303', 'Parámetros'),
    (80, '04030301', 'Parámetros de evaluación'),
    (81, '0403030101', 'EditarParametrosControles'),
    (82, '0403030102', 'EditarProbabilidadImpacto'),
    (83, '0403030103', 'ListarCostoControles'),
    (84, '0403030104', 'ListarCriterioCobit'),
    (85, '0403030106', 'EditarRespuesta'),
    (86, '0403030107', 'ParametroEvaluacionAuditoria'),
    (87, '04030302', 'Parámetros de auditoría'),
    (88, '0403030201', 'ListarTipoAuditoria'),
    (89, '0403030202', 'ListarObjetivosdeAuditoria'),
    (90, '0403030206', 'ListarReqArchivoPermanente'),
    (91, '0404', 'ListarAuditoriasE1'),
    (92, '040401', 'Etapa 1: planeación'),
    (93, '04040101', 'Planeación'),
    (94, '0404010101', 'ObjetivosdelaAuditoria'),
    (95, '0404010102', 'SeleccionEscenariosAuditoria'),
    (96, '0404010103', 'ListarPuntoInteres'),
    (97, '0404010104', 'DuracionEstimadaAuditoria'),
    (98, '0404010105', 'asignarResponsabilidades'),
    (99, '0404010106', 'MemorandoPlaneacionE1'),
    (100, '0404010107', 'ProgramadeTrabajo'),
    (101, '04040102', 'Recursos'),
    (102, '0404010201', 'RecursosTiempo'),
    (103, '0404010202', 'ListarCostosdePersonal'),
    (104, '0404010203', 'ListarOtrosRecursos'),
    (105, '04040103', 'Papeles de trabajo'),
    (106, '0404010301', 'ListarPapelesdeTrabajo'),
    (107, '0404010302', 'RecursosdeTiempoAuditor'),
    (108, '04040104', 'Avance de la etapa'),
    (109, '0404010401', 'AvanceAuditoria'),
    (110, '0404010402', 'AvanceAuditores'),
    (111, '0404010403', 'Cierre de la etapa'),
    (112, '040402', 'Etapa 2: conocimiento'),
    (113, '04040201', 'Archivo permanente'),
    (114, '0404020101', 'SelRequArchivoPermanente'),
    (115, '0404020102', 'ListarRefReqArchivoPermanente'),
    (116, '04040202', 'audCaracterizacionAplicacionA'),
    (117, '04040203', 'ListarCifrasCriticas'),
    (118, '04040204', 'Papeles de trabajo'),
    (119, '0404020401', 'ListarPapelesdeTrabajo'),
    (120, '04040205', 'Avance de la etapa'),
    (121, '0404020501', 'AvanceAuditoria'),
    (122, '0404020502', 'AvanceAuditores'),
    (123, '0404020503', 'Cierre de la etapa'),
    (124, '040403', 'Etapa 3: riesgo inherente'),
    (125, '04040301', 'SeleccionRiesgosAplicables'),
    (126, '04040302', 'MetodoDelphy'),
    (127, '04040303', 'SeleccionRiesgosCriticos'),
    (128, '04040304', 'ListarRiesgosEstudio'),
    (129, '04040305', 'ListarAmenazasEstudio'),
    (130, '04040306', 'SeleccionarReporteRI'),
    (131, '04040307', 'Perfiles de riesgo inherente'),
    (132, '0404030701', 'PerfilRICategoriaRiesgo'),
    (133, '0404030702', 'PerfilRIAreaOrganizacional'),
    (134, '0404030703', 'PerfilRIEscenario'),
    (135, '0404030704', 'ReporteRIAgenteGenerador'),
    (136, '0404030705', 'ReporteAmenazaSegmento'),
    (137, '04040308', 'SeleccionarAlternativaTratamientoEtapa2'),
    (138, '04040309', 'ListarPapelesdeTrabajo'),
    (139, '04040310', 'Avance de la etapa'),
    (140, '0404031001', 'AvanceAuditoria'),
    (141, '0404031002', 'AvanceAuditores'),
    (142, '0404031003', 'Cierre de la etapa'),
    (143, '040404', 'Etapa 4: localización de amenazas'),
    (144, '04040401', 'DocumentarMatrizEscenariosVsAreas'),
    (145, '04040402', 'DocumentarMatrizEscenariosVsRiesgos'),
    (146, '04040403', 'DocumentarMatrizAreasVsRiesgos'),
    (147, '04040404', 'Reportes de localización'),
    (148, '0404040402', 'ReporteAmenazasDependenciasEscenarios'),
    (149, '0404040403', 'ReporteAmenazasRiesgosDependencias'),
    (150, '04040405', 'ListarEscenariosEstudio'),
    (151, '04040406', 'ListarEscenariosObjetivosEstudio'),
    (152, '04040407', 'ListarPapelesdeTrabajo'),
    (153, '04040408', 'Avance de la etapa'),
    (154, '0404040801', 'AvanceAuditoria'),
    (155, '0404040802', 'AvanceAuditores'),
    (156, '0404040803', 'Cierre de la etapa'),
    (157, '040405', 'Etapa 5: controles'),
    (158, '04040501', 'IdentificarControlesNecesarios'),
    (159, '04040502', 'Protección existente'),
    (160, '0404050201', 'ListarAmenazasPorEscenario'),
    (161, '0404050202', 'Riesgo residual'),
    (162, '040405020201', 'VerSAPE'),
    (163, '040405020202', 'VerSAPEporEscenario'),
    (164, '040405020203', 'VerSAPEporArea'),
    (165, '04040503', 'ListarHallazgosdeAuditoria'),
    (166, '04040504', 'Consolidados'),
    (167, '0404050401', 'ConsolidadoSAPEporEscenario'),
    (168, '0404050402', 'ConsolidadoSAPEporDependencia'),
    (169, '0404050403', 'ConsolidadoSAPEporCategoriaRiesgo'),
    (170, '0404050404', 'DistribucionDeControlesEnObjetivos'),
    (171, '04040505', 'Informes de control interno'),
    (172, '0404050501', 'CartadeEntrega'),
    (173, '0404050502', 'InFormeControInternoDetallado'),
    (174, '0404050503', 'InFormeControInternoEjecutivo'),
    (175, '04040507', 'ListarPapelesdeTrabajo'),
    (176, '04040508', 'Avance de la etapa'),
    (177, '0404050801', 'AvanceAuditoria'),
    (178, '0404050802', 'AvanceAuditores'),
    (179, '0404050803', 'Cierre de la etapa'),
    (180, '040406', 'Etapa 6: pruebas de cumplimiento'),
    (181, '04040601', 'ControlesAVerificar'),
    (182, '0404060101', 'SitioPrueba'),
    (183, '0404060102', 'SeleccionAmenazasyControlesaVerificar'),
    (184, '0404060103', 'SeleccionTecnica'),
    (185, '0404060104', 'DefinirAlcance'),
    (186, '0404060105', 'DisenoyplanEjecucionpruebas'),
    (187, '0404060106', 'ListaComprobacion'),
    (188, '0404060107', 'AsignarAuditoresporRegional'),
    (189, '04040602', 'Ejecución de las pruebas'),
    (190, '0404060201', 'ResponderCuestionario'),
    (191, '0404060202', 'EvaluarResultadosCumplimientoEtapaSeis'),
    (192, '0404060203', 'ListarHallazgosdePruebas'),
    (193, '0404060204', 'ResultadosEvaluacionporSitioyAmenaza'),
    (194, '0404060205', 'Informes por sitio'),
    (195, '040406020501', 'ListaSitiosCartaporSitio'),
    (196, '040406020502', 'ListaSitiosInFormeE6porSitioAmenazaDetallado'),
    (197, '04040603', 'Resultados por área'),
    (198, '0404060301', 'ResultadosEvaluacionporAreaySitio'),
    (199, '0404060302', 'ResultadosEvaluacionporAreaConsolidado'),
    (200, '0404060303', 'ComparativoAntesyDespuesdePruebas'),
    (201, '0404060304', 'Informes por área'),
    (202, '040406030401', 'ListarAreasCartaporArea'),
    (203, '040406030402', 'ListaAreasInFormeE6porAreaSitioDetallado'),
    (204, '04040604', 'Informes consolidados'),
    (205, '0404060401', 'CartadeEntrega'),
    (206, '0404060402', 'InFormeCumplimientoporAreaConsolidadoDetallado'),
    (207, '0404060403', 'InFormeCumplimientoporAreaConsolidadoEjecutivo'),
    (208, '04040605', 'ListarPapelesdeTrabajo'),
    (209, '04040606', 'Avance de la etapa'),
    (210, '0404060601', 'AvanceAuditoria'),
    (211, '0404060602', 'AvanceAuditores'),
    (212, '0404060603', 'Cierre de la etapa'),
    (213, '040407', 'Etapa 7: pruebas sustantivas'),
    (214, '04040701', 'Diseño de las pruebas'),
    (215, '0404070101', 'SitioPruebaE7'),
    (216, '0404070102', 'SeleccionAmenaza'),
    (217, '0404070103', 'SeleccionTecnicaE7'),
    (218, '0404070104', 'DefinirAlcanceE7'),
    (219, '0404070105', 'DisenoyplanEjecucionpruebas'),
    (220, '0404070106', 'CheckListE7'),
    (221, '0404070107', 'AsignarAuditoresporRegional'),
    (222, '04040702', 'Ejecución de las pruebas'),
    (223, '0404070201', 'Cuestionario'),
    (224, '0404070202', 'ResultadoEvaluacion'),
    (225, '0404070203', 'ListarHallazgosdePruebas'),
    (226, '0404070204', 'ResultadoEvaluacionExactitud'),
    (227, '0404070205', 'Informes por sitio'),
    (228, '040407020501', 'ListaSitiosCartaporSitio'),
    (229, '040407020502', 'InformeAuditoria'),
    (230, '04040703', 'Resultados por área'),
    (231, '0404070301', 'ResultadoEvaluacionExactitudArea'),
    (232, '0404070302', 'ResultadoEvaluacionConsolidadoArea'),
    (233, '0404070303', 'ComparativoRiesgoResidual'),
    (234, '0404070304', 'Informes por área'),
    (235, '040407030401', 'ListarAreasCartaporArea'),
    (236, '040407030402', 'InformeAuditoriaArea'),
    (237, '04040704', 'Criterios de información COBIT'),
    (238, '0404070401', 'SeleccionCriterio'),
    (239, '0404070402', 'CuestionarioCriterio'),
    (240, '0404070403', 'ResultadoEvaluacionCriterio'),
    (241, '0404070404', 'ConclusionCriterio'),
    (242, '04040705', 'Informes consolidados'),
    (243, '0404070501', 'CartadeEntrega'),
    (244, '0404070502', 'PortadaIAConsolidadoArea'),
    (245, '0404070503', 'PortadaIAEjecutivoArea'),
    (246, '04040706', 'ListarPapelesdeTrabajo'),
    (247, '04040707', 'Avance de la etapa'),
    (248, '0404070701', 'AvanceAuditoria'),
    (249, '0404070702', 'EvaluarExactitud'),
    (250, '0404070703', 'AvanceAuditores'),
    (251, '040408', 'Etapa 8: seguimiento'),
    (252, '04040801', 'Seguimiento del control interno'),
    (253, '0404080101', 'ListarHallazgosdeAuditoriaporEscenario'),
    (254, '0404080102', 'EjecucionSeguimienotHallazgosyRecomendacionesControInterno'),
    (255, '0404080103', 'Informes'),
    (256, '040408010301', 'CartadeEntrega'),
    (257, '040408010302', 'InFormeSeguimientoControlInterno'),
    (258, '04040802', 'Seguimiento de las pruebas de cumplimiento'),
    (259, '0404080201', 'ListarHallazgosdeAuditoriaporSitio'),
    (260, '0404080202', 'EjecucionSeguimienotHallazgosyRecomendacionesControInterno'),
    (261, '0404080203', 'Informes'),
    (262, '040408020301', 'CartadeEntrega'),
    (263, '040408020302', 'InFormeSeguimientoPruebas'),
    (264, '04040803', 'Seguimiento de las pruebas sustantivas'),
    (265, '0404080301', 'ListarHallazgosdeAuditoriaporSitio'),
    (266, '0404080302', 'EjecucionSeguimienotHallazgosyRecomendacionesControInterno'),
    (267, '0404080303', 'Informes'),
    (268, '040408030301', 'CartadeEntrega'),
    (269, '040408030302', 'InFormeSeguimientoPruebas'),
    (270, '0407', 'EstadoAuditoriasPlaneadas');

insert into PaginaPerfil (idPaginaPerfil, idPagina, idPerfil)
select row_number() over (order by f.idPerfil, p.idPagina), p.idPagina, f.idPerfil
from Pagina p cross join Perfil f;

-- First company (the auditing company) and first user.
insert into Empresa (idEmpresa, nombreEmpresa, descripcionEmpresa, codigo, idSector, idTipoEmpresa, idMetodo,
                     auditora, pertenecePlan, fechaConstitucion, direccionPrincipal, telefono, ciudad)
values (1, 'Empresa principal', 'Primera empresa', 'EMP001', 1, 1, 1, true, false, date '2000-01-01', '', '', '');

insert into RiesgoInherenteEmpresa (idRiesgoInherenteEmpresa, idEmpresa, idRiesgo, idDescripcion)
select r.idRiesgo, 1, r.idRiesgo, 100 + r.idRiesgo from RiesgoInherente r;
insert into ProtExistenteRiesgoResidualEmpresa (idProteccionEmpresa, idEmpresa, idProteccion, idDescripcionPE, idDescripcionRR)
select p.idProteccion, 1, p.idProteccion, 110 + p.idProteccion, 120 + p.idProteccion from ProtExistenteRiesgoResidual p;
insert into ImpactoEmpresa (idEmpresa, idImpacto, idDescripcion)
select 1, i.idImpacto, 130 + i.idImpacto from Impacto i;
insert into ProbabilidadEmpresa (idProbabilidadEmpresa, idEmpresa, idProbabilidad, idDescripcion)
select p.idProbabilidad, 1, p.idProbabilidad, 140 + p.idProbabilidad from Probabilidad p;
-- Each answer has its text and its own abbreviation (EditarRespuesta saves both).
insert into DescripcionModificada (idDescripcion, Codigo, idEmpresa, texto) values
    (155, 'RESPUESTA', NULL, 'S'), (156, 'RESPUESTA', NULL, 'CS'), (157, 'RESPUESTA', NULL, 'AV'), (158, 'RESPUESTA', NULL, 'N');
insert into RespuestaEmpresa (idRespuestaEmpresa, idEmpresa, idRespuesta, idDescripcion, idDescripcionA)
select r.idRespuesta, 1, r.idRespuesta, 150 + r.idRespuesta, 154 + r.idRespuesta from Respuesta r;

-- Company 1's threat frequencies, one per probability (ListarFrecuenciaAmenaza edits them).
insert into DescripcionModificada (idDescripcion, Codigo, idEmpresa, texto) values
    (221, 'FRECUENCIA', 1, 'Muy rara vez'), (222, 'FRECUENCIA', 1, 'Rara vez'), (223, 'FRECUENCIA', 1, 'Una vez al año'),
    (224, 'FRECUENCIA', 1, 'Mensual'), (225, 'FRECUENCIA', 1, 'Semanal');
insert into FrecuenciaOcurrenciaEmpresa (idFrecuencia, idDescripcion, idEmpresa, idProbabilidad, numeroVecesAno) values
    (1, 221, 1, 1, 0.1), (2, 222, 1, 2, 0.5), (3, 223, 1, 3, 1), (4, 224, 1, 4, 12), (5, 225, 1, 5, 52);

-- The monetary impact type, which the loss-range pages treat as type 1, chosen by company 1 with
-- its loss ranges (in millions) by impact level.
insert into TipoImpacto (idTipoImpacto, descripcion, detalleDescripcion) values
    (1, 'Económico', 'Pérdida económica en dinero');
insert into TipoImpactoEmpresa (idEmpresa, idTipoImpacto, nombreTipoImpacto, seleccionado) values
    (1, 1, 'Económico', true);
insert into RangoPerdidaEmpresa (idRango, idEmpresa, idImpacto, idTipoImpacto, descripcion, valorInicial, valorFinal) values
    (1, 1, 1, 1, '', 0, 1), (2, 1, 2, 1, '', 1, 10), (3, 1, 3, 1, '', 10, 100), (4, 1, 4, 1, '', 100, 1000), (5, 1, 5, 1, '', 1000, 10000);

-- Models of the control objectives (EditarEscenario: 2 application, 1 TI, 3 IT scenarios).
insert into Modelo (idModelo, descripcionModelo) values
    (1, 'Tecnología de información'), (2, 'Aplicación'), (3, 'Infraestructura tecnológica');

-- Auditors' responsibilities in the external plan (jerarquia orders them) and the internal plan's
-- auditor levels, by the number of auditors of a job, with the share of work of each position.
insert into Responsabilidades (idresponsabilidad, nombreResponsabilidad, jerarquia) values
    (1, 'Gerente', 3), (2, 'Supervisor', 2), (3, 'Auditor', 1);
insert into NivelesAuditorPlaneacion (idNivel, DescripcionNivel, numeroAuditores) values
    (1, 'Supervisor', 1), (2, 'Auditor', 2);
insert into CargosNivelesAuditorPlaneacion (idCargoNivel, DescripcionCargoNivel, idNivel, porcentajeTrabajo) values
    (1, 'Supervisor', 1, 20), (2, 'Auditor', 2, 80);

-- The working papers of each audit stage: its reports (ListarPapelesdeTrabajo opens them).
insert into PapelesdeTrabajo (idPapel, idEtapa, descripcionpapelTrabajo, enlace) values
    (10, '040401', 'Objetivos de la auditoría', '~/Reportes/audEtapa1/objetivosdeAuditoria.aspx'),
    (11, '040401', 'Recursos de tiempo', '~/Reportes/audEtapa1/RecursosdeTiempo.aspx'),
    (12, '040401', 'Costos de personal', '~/Reportes/audEtapa1/CostosPersonal.aspx'),
    (13, '040401', 'Otros recursos', '~/Reportes/audEtapa1/OtrosRecursos.aspx'),
    (14, '040402', 'Requerimientos del archivo permanente', '~/Reportes/audEtapa2/ReqArchivoPermanenteSeleccionado.aspx'),
    (15, '040402', 'Cifras críticas', '~/Reportes/audEtapa2/CifrasCriticas.aspx'),
    (16, '040403', 'Riesgos críticos', '~/Reportes/Etapa2/ReporteRiesgosCriticosAplicablesAlEGR.aspx'),
    (17, '040403', 'Documentación de amenazas', '~/Reportes/Etapa2/ReporteDocumentacionAmenazas.aspx'),
    (18, '040404', 'Escenarios y áreas', '~/Reportes/Etapa3/ReporteRelacionEscenariosAreasOrganizacionales.aspx'),
    (19, '040404', 'Objetivos de control por escenario', '~/Reportes/Etapa3/ReporteEscenariosObjetivosControl.aspx'),
    (20, '040405', 'Hallazgos', '~/Reportes/audEtapa5/Hallazgos.aspx'),
    (21, '040405', 'Protección existente por escenario', '~/Reportes/audEtapa5/ReporteConsolidadoPEporEscenario.aspx'),
    (22, '040406', 'Sitios de prueba', '~/Reportes/audEtapa6/SitioPruebaSeleccionado.aspx'),
    (23, '040406', 'Lista de comprobación diligenciada', '~/Reportes/audEtapa6/ListaComprobacionDiligenciada.aspx'),
    (24, '040407', 'Sitios de prueba', '~/Reportes/audEtapa7/SitioPruebaSeleccionadoE7.aspx'),
    (25, '040407', 'Resultados de la evaluación', '~/Reportes/audEtapa7/ResultadoEvaluacion.aspx');

insert into Usuario (idUsuario, login, password, nombreUsuario, apellidoUsuario, cedula, email, activo, debeCambiarPassword,
                     fechaUltimoCambioPassword, vencimientoPassword, idEmpresa, idArea, idOficina, idPerfil)
values (1, 'admin', 'FU93MBAeuRxbSICozYFwdVuy7nHvSglucttSCjq+pME=', 'Administrador', 'ZalsaNex', '1', 'admin@localhost.localdomain', true, false,
        now(), 365, 1, 0, 0, 16);

insert into UsuarioEstudio (idUsuarioEstudio, idUsuario, idEmpresa, idPerfil, idEstudio)
values (1, 1, 1, 16, NULL);

-- Company 1 sends its alerts to the SMTP receiver that scripts/start.sh runs on this machine.
insert into ConfiguraCorreo (idEmpresa, Host, puerto, emailEnvios, NombreIdentificarEnvio, HabilitaSSL, pasWord) values
    (1, '127.0.0.1', 2525, 'zalsanex@localhost.localdomain', 'ZalsaNex', false, '');

-- Cost and benefit scales of the controls; a pair is reasonable when the benefit is at least as
-- high as the cost (the protection evaluation compares with 'Razonable').
insert into Costo (idCosto, significadoCosto) values (1, 'Alto'), (2, 'Medio'), (3, 'Bajo');
-- Cost ranges of company 1's controls (ListarCostoControles, EditarCostoControles edit them), one
-- after the other: GestorCostoControl refuses a range that overlaps another of the company.
insert into CostoControl (idFactorCostoControl, idEmpresa, significadoCosto, valorInicial, valorFinal) values
    (1, 1, 'Bajo', 0, 1000000), (2, 1, 'Medio', 1000001, 10000000), (3, 1, 'Alto', 10000001, 100000000);
insert into Beneficio (idBeneficio, significadoBeneficio) values (1, 'Alto'), (2, 'Medio'), (3, 'Bajo');
insert into Eficiencia (idBeneficio, idCosto, relacionBeneficioCosto) values
    (1, 1, 'Razonable'), (1, 2, 'Razonable'), (1, 3, 'Razonable'),
    (2, 1, 'No razonable'), (2, 2, 'Razonable'), (2, 3, 'Razonable'),
    (3, 1, 'No razonable'), (3, 2, 'No razonable'), (3, 3, 'Razonable');

-- Report level of each delivery letter, by the menu id its pages get (CartaEntrega, CartadeEntrega).
insert into NivelesCarta (idMenu, NivelInforme) values
    ('0404050501', 'CI'), ('040406020501', 'SA'), ('040406030401', 'AS'), ('0404060401', 'AC'),
    ('040407020501', 'SA'), ('040407030401', 'AS'), ('0404070501', 'AC'),
    ('040408010301', 'P5'), ('040408020301', 'P6'), ('040408030301', 'P7');

-- Courtesy and farewell phrases of the delivery letters (CartadeEntrega).
insert into fraseCortesia (idFraseCortesia, fraseCortesia) values
    (1, 'Cordial saludo'), (2, 'Respetado señor'), (3, 'Respetada señora');
insert into FrasesDespedida (idFraseDespedida, fraseDespedida) values
    (1, 'Atentamente'), (2, 'Cordialmente');

-- The change trail starts empty: the rows above are the database's, not a user's changes.
delete from RastroCambios;

-- Identity sequences past the ids given above.
do $$
declare
    c record;
begin
    for c in select table_name, column_name from information_schema.columns
             where table_schema = 'public' and is_identity = 'YES' loop
        execute format('select setval(pg_get_serial_sequence(%L, %L), greatest(coalesce(max(%I), 0), 1), max(%I) is not null) from %I',
                       c.table_name, c.column_name, c.column_name, c.column_name, c.table_name);
    end loop;
end $$;

-- SiteMapDao.ObtenerMenu has no ORDER BY and the master page builds the menu tree assuming each
-- option comes after its parent, as SQL Server returns them (clustered on idMenu). Keep menu
-- physically in idMenu order and give the planner statistics, so that it scans menu first.
cluster menu using menu_pkey;
analyze;

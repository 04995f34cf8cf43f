-- Schema of the database shared by DORBEREL and CALRALIX (rallalin_allsports), plus the
-- Calendario table of optaesp_allsports (frmArreglos). Re-loadable: CREATE ... IF NOT EXISTS
-- and INSERT IGNORE. Load: mariadb rallalin_allsports < db/schema.sql
-- Conventions the code relies on: dates are text yyyymmdd (CHAR(8)), FechaPago yyyymm, Hora text
-- hhmm; text columns are NOT NULL DEFAULT '' (the code Trims them); every column has a default
-- because INSERTs list only some columns.

-- ---------------------------------------------------------------- lookups, users, system
CREATE TABLE IF NOT EXISTS Conceptos (
  idTipo INT NOT NULL DEFAULT 0, idConcepto INT NOT NULL DEFAULT 0,
  nbConcepto VARCHAR(100) NOT NULL DEFAULT '', abrConcepto VARCHAR(50) NOT NULL DEFAULT '',
  descripcion TEXT NOT NULL DEFAULT '', DescCorta VARCHAR(50) NOT NULL DEFAULT '',
  idTitulo INT NOT NULL DEFAULT 0, Titulo VARCHAR(100) NOT NULL DEFAULT '',
  PRIMARY KEY (idTipo, idConcepto));

CREATE TABLE IF NOT EXISTS ConceptosDeportes (
  idDeporte INT NOT NULL DEFAULT 0, idTipo INT NOT NULL DEFAULT 0, idConcepto INT NOT NULL DEFAULT 0,
  nbConcepto VARCHAR(100) NOT NULL DEFAULT '', Descripcion TEXT NOT NULL DEFAULT '',
  PRIMARY KEY (idDeporte, idTipo, idConcepto));

CREATE TABLE IF NOT EXISTS Paises (
  Pais CHAR(3) NOT NULL DEFAULT '', nbPais VARCHAR(100) NOT NULL DEFAULT '',
  PaisGS VARCHAR(10) NOT NULL DEFAULT '', Siglas VARCHAR(10) NOT NULL DEFAULT '', PRIMARY KEY (Pais));

CREATE TABLE IF NOT EXISTS Provincias (
  idProvincia INT NOT NULL DEFAULT 0, Provincia VARCHAR(100) NOT NULL DEFAULT '',
  Pais CHAR(3) NOT NULL DEFAULT '', PRIMARY KEY (idProvincia));

CREATE TABLE IF NOT EXISTS TimeZones (
  idZona INT NOT NULL DEFAULT 0, Pais CHAR(3) NOT NULL DEFAULT '', Pais_Zona VARCHAR(100) NOT NULL DEFAULT '',
  UTCInvierno INT NOT NULL DEFAULT 0, PRIMARY KEY (idZona));

CREATE TABLE IF NOT EXISTS Temporadas (
  idTemporada INT NOT NULL DEFAULT 0, nbTemporada VARCHAR(50) NOT NULL DEFAULT '', PRIMARY KEY (idTemporada));

CREATE TABLE IF NOT EXISTS Rangos (
  Tabla VARCHAR(30) NOT NULL DEFAULT '', idDeporte INT NOT NULL DEFAULT 0,
  Desde INT NOT NULL DEFAULT 0, Hasta INT NOT NULL DEFAULT 0, PRIMARY KEY (Tabla, idDeporte));

CREATE TABLE IF NOT EXISTS Documentadores (
  idDoc INT NOT NULL AUTO_INCREMENT, nbDoc VARCHAR(100) NOT NULL DEFAULT '', idTipoDoc INT NOT NULL DEFAULT 0,
  Direccion VARCHAR(200) NOT NULL DEFAULT '', Telefono VARCHAR(30) NOT NULL DEFAULT '',
  Movil VARCHAR(30) NOT NULL DEFAULT '', eMail VARCHAR(200) NOT NULL DEFAULT '', Empleado INT NOT NULL DEFAULT 0,
  Password VARCHAR(50) NOT NULL DEFAULT '', NivelAcceso INT NOT NULL DEFAULT 0, PRIMARY KEY (idDoc));

CREATE TABLE IF NOT EXISTS Maquinas (
  idMaquina INT NOT NULL DEFAULT 0, nbMaquina VARCHAR(100) NOT NULL DEFAULT '', DiscoDat VARCHAR(10) NOT NULL DEFAULT '',
  Servidor INT NOT NULL DEFAULT 0, Transmisor INT NOT NULL DEFAULT 0, PRIMARY KEY (idMaquina));

-- ---------------------------------------------------------------- competitions
CREATE TABLE IF NOT EXISTS Competiciones (
  idCompe INT NOT NULL DEFAULT 0, idDeporte INT NOT NULL DEFAULT 0,
  nbCompe VARCHAR(150) NOT NULL DEFAULT '', nbCompeOficial VARCHAR(200) NOT NULL DEFAULT '',
  Temporada INT NOT NULL DEFAULT 0, idTemporada INT NOT NULL DEFAULT 0, idCategoria INT NOT NULL DEFAULT 0,
  idTipoCompe INT NOT NULL DEFAULT 0, idTipoEquipo INT NOT NULL DEFAULT 0, Division INT NOT NULL DEFAULT 0,
  Pais CHAR(3) NOT NULL DEFAULT '', chkNacional INT NOT NULL DEFAULT 0,
  opcResultados INT NOT NULL DEFAULT 0, opcClasificacion INT NOT NULL DEFAULT 0, opcCarrusel INT NOT NULL DEFAULT 0,
  PuntosGanar INT NOT NULL DEFAULT 0, PuntosEmpatar INT NOT NULL DEFAULT 0, PuntosPerder INT NOT NULL DEFAULT 0,
  NTitulares INT NOT NULL DEFAULT 0, NReservas INT NOT NULL DEFAULT 0, Cambios INT NOT NULL DEFAULT 0,
  NJornadas INT NOT NULL DEFAULT 0, opcAgencia INT NOT NULL DEFAULT 0, PaginaWeb VARCHAR(200) NOT NULL DEFAULT '',
  idEstado INT NOT NULL DEFAULT 0, chkOndenOctavos INT NOT NULL DEFAULT 0, chkPF5 INT NOT NULL DEFAULT 0,
  idTipoClasificacion INT NOT NULL DEFAULT 0, idTipoPrevia INT NOT NULL DEFAULT 0, idCompeUnico INT NOT NULL DEFAULT 0,
  idTipoFicha INT NOT NULL DEFAULT 0, idCategoriaAgenda INT NOT NULL DEFAULT 0,
  FechaInicio CHAR(8) NOT NULL DEFAULT '', FechaFin CHAR(8) NOT NULL DEFAULT '', InfoAdicional TEXT NOT NULL DEFAULT '',
  idCompeOpta INT NOT NULL DEFAULT 0, idSeasonOpta INT NOT NULL DEFAULT 0, idDirectosOpta INT NOT NULL DEFAULT 0,
  bdPruebas INT NOT NULL DEFAULT 0, JornadaInicio INT NOT NULL DEFAULT 0, idTipoEstadio INT NOT NULL DEFAULT 0,
  NVersionCal INT NOT NULL DEFAULT 0, usrAlta VARCHAR(50) NOT NULL DEFAULT '', usrModif VARCHAR(50) NOT NULL DEFAULT '',
  usrCrea VARCHAR(50) NOT NULL DEFAULT '', idCompeGsmUnico INT NOT NULL DEFAULT 0, idSeasonGsm INT NOT NULL DEFAULT 0,
  idCompeSDAPI VARCHAR(50) NOT NULL DEFAULT '', PRIMARY KEY (idCompe));

CREATE TABLE IF NOT EXISTS CompeticionesUID (
  idCompeUnico INT NOT NULL DEFAULT 0, idDeporte INT NOT NULL DEFAULT 0, nbCompe VARCHAR(150) NOT NULL DEFAULT '',
  abrCompeUnico VARCHAR(50) NOT NULL DEFAULT '', idTipoEquipo INT NOT NULL DEFAULT 0,
  idCompeOpta INT NOT NULL DEFAULT 0, idCompeGSMUnico INT NOT NULL DEFAULT 0, PRIMARY KEY (idCompeUnico));

CREATE TABLE IF NOT EXISTS CompeticionesUID_Detalle (
  id INT NOT NULL AUTO_INCREMENT, idCompe INT NOT NULL DEFAULT 0, idCompeUnico INT NOT NULL DEFAULT 0,
  nbCompe VARCHAR(150) NOT NULL DEFAULT '', Temporada INT NULL DEFAULT NULL, idTipoCompe INT NOT NULL DEFAULT 0,
  nbDescri VARCHAR(50) NOT NULL DEFAULT '', opcAgencia INT NOT NULL DEFAULT 0, ok INT NOT NULL DEFAULT 0,
  PRIMARY KEY (id));

CREATE TABLE IF NOT EXISTS CompeticionesFases (
  idCompe INT NOT NULL DEFAULT 0, CodFase INT NOT NULL DEFAULT 0, TFases INT NOT NULL DEFAULT 0,
  NJornadas INT NOT NULL DEFAULT 0, NVictorias INT NOT NULL DEFAULT 0, NGrupos INT NOT NULL DEFAULT 0,
  TGrupos INT NOT NULL DEFAULT 0, GrupoInicio INT NOT NULL DEFAULT 0, NClasificados INT NOT NULL DEFAULT 0,
  Puesto INT NOT NULL DEFAULT 0, DesFase VARCHAR(100) NOT NULL DEFAULT '', PRIMARY KEY (idCompe, CodFase));

CREATE TABLE IF NOT EXISTS CompeticionesCLF (
  idAuto INT NOT NULL AUTO_INCREMENT, idCompeUnico INT NOT NULL DEFAULT 0, HastaTemporada INT NOT NULL DEFAULT 0,
  idClasi INT NOT NULL DEFAULT 0, CodFase INT NOT NULL DEFAULT 0, Grupo VARCHAR(10) NOT NULL DEFAULT '',
  DesdePuesto INT NOT NULL DEFAULT 0, HastaPuesto INT NOT NULL DEFAULT 0, PRIMARY KEY (idAuto));

CREATE TABLE IF NOT EXISTS Puntos (
  idCompeUnico INT NOT NULL DEFAULT 0, HastaTemporada INT NOT NULL DEFAULT 0, Jornada INT NOT NULL DEFAULT 0,
  idTipoProtagonista INT NOT NULL DEFAULT 0, idPruebaUnico INT NOT NULL DEFAULT 0, Puesto INT NOT NULL DEFAULT 0,
  Puntos INT NOT NULL DEFAULT 0,
  PRIMARY KEY (idCompeUnico, HastaTemporada, Jornada, idTipoProtagonista, idPruebaUnico, Puesto));

CREATE TABLE IF NOT EXISTS PuntosTipos (
  idCompeUnico INT NOT NULL DEFAULT 0, idPruebaUnico INT NOT NULL DEFAULT 0,
  nbPruebaPuntos VARCHAR(100) NOT NULL DEFAULT '', PRIMARY KEY (idCompeUnico, idPruebaUnico));

CREATE TABLE IF NOT EXISTS Garbeto_Gsm (
  idCompe INT NOT NULL DEFAULT 0, idCompeSDAPI VARCHAR(50) NOT NULL DEFAULT '', PRIMARY KEY (idCompe));

-- Sanctions that change a classification (frmSanciones): idTipoSancion 2 team / 6 player,
-- idProtagonista the team or player id, Puntos the points taken.
CREATE TABLE IF NOT EXISTS Sanciones (
  idSancion INT NOT NULL DEFAULT 0, idCompe INT NOT NULL DEFAULT 0, idTipoSancion INT NOT NULL DEFAULT 0,
  idProtagonista INT NOT NULL DEFAULT 0, Puntos INT NOT NULL DEFAULT 0, Observaciones VARCHAR(255) NOT NULL DEFAULT '',
  usrAlta VARCHAR(50) NOT NULL DEFAULT '', usrModif VARCHAR(50) NOT NULL DEFAULT '', PRIMARY KEY (idSancion));

CREATE TABLE IF NOT EXISTS Calendario (
  idCompe INT NOT NULL DEFAULT 0, idCal INT NOT NULL DEFAULT 0, CodFase INT NOT NULL DEFAULT 0,
  Jornada INT NOT NULL DEFAULT 0, Grupo VARCHAR(10) NOT NULL DEFAULT '', Orden INT NOT NULL DEFAULT 0,
  idLoc INT NOT NULL DEFAULT 0, idVis INT NOT NULL DEFAULT 0,
  nbLoc VARCHAR(100) NOT NULL DEFAULT '', nbVis VARCHAR(100) NOT NULL DEFAULT '',
  idLoc2 INT NOT NULL DEFAULT 0, idVis2 INT NOT NULL DEFAULT 0,
  nbLoc2 VARCHAR(100) NOT NULL DEFAULT '', nbVis2 VARCHAR(100) NOT NULL DEFAULT '',
  idEstado INT NOT NULL DEFAULT 0, Fecha CHAR(8) NOT NULL DEFAULT '', Hora VARCHAR(5) NOT NULL DEFAULT '',
  ResLoc INT NOT NULL DEFAULT 0, ResVis INT NOT NULL DEFAULT 0,
  PaisLoc CHAR(3) NOT NULL DEFAULT '', PaisVis CHAR(3) NOT NULL DEFAULT '',
  PaisLoc2 CHAR(3) NOT NULL DEFAULT '', PaisVis2 CHAR(3) NOT NULL DEFAULT '',
  FechaUTC VARCHAR(20) NOT NULL DEFAULT '', idEstadio INT NOT NULL DEFAULT 0, PuestoFinal INT NOT NULL DEFAULT 0,
  idCalOpta INT NOT NULL DEFAULT -1, idCalDavis INT NOT NULL DEFAULT 0, idTV INT NOT NULL DEFAULT 0,
  GSDirecto INT NOT NULL DEFAULT 0, Enviado INT NOT NULL DEFAULT 0, NombrePartido VARCHAR(200) NOT NULL DEFAULT '',
  FechaNBA CHAR(8) NOT NULL DEFAULT '', PRIMARY KEY (idCompe, idCal));

CREATE TABLE IF NOT EXISTS CalendarioDavis LIKE Calendario;

CREATE TABLE IF NOT EXISTS CalendarioArbitros (
  idCompe INT NOT NULL DEFAULT 0, idCal INT NOT NULL DEFAULT 0, idArbitro INT NOT NULL DEFAULT 0,
  idOrden INT NOT NULL DEFAULT 0, PRIMARY KEY (idCompe, idCal, idArbitro));

CREATE TABLE IF NOT EXISTS CalendarioPruebas (
  idCompe INT NOT NULL DEFAULT 0, idCal INT NOT NULL DEFAULT 0, idPrueba INT NOT NULL DEFAULT 0,
  PRIMARY KEY (idCompe, idCal, idPrueba));

-- ---------------------------------------------------------------- teams, players, people, venues
CREATE TABLE IF NOT EXISTS Equipos (
  idEquipo INT NOT NULL DEFAULT 0, nbEquipo VARCHAR(100) NOT NULL DEFAULT '', nbEquipoOficial VARCHAR(200) NOT NULL DEFAULT '',
  abrEquipo VARCHAR(10) NOT NULL DEFAULT '', idDeporte INT NOT NULL DEFAULT 0, idTipoEquipo INT NOT NULL DEFAULT 0,
  Division INT NOT NULL DEFAULT 0, Grupo INT NOT NULL DEFAULT 0, InternacionalRkg INT NOT NULL DEFAULT 0,
  Fundacion INT NOT NULL DEFAULT 0, Pais CHAR(3) NOT NULL DEFAULT '', Provincia VARCHAR(100) NOT NULL DEFAULT '',
  Localidad VARCHAR(100) NOT NULL DEFAULT '', idEstadio INT NOT NULL DEFAULT 0, idPresidente INT NOT NULL DEFAULT 0,
  idEntrenador INT NOT NULL DEFAULT 0, PaginaWeb VARCHAR(200) NOT NULL DEFAULT '', idEquipoOpta INT NOT NULL DEFAULT 0,
  idEquipoGSM INT NOT NULL DEFAULT 0, idEquipoSDAPI VARCHAR(50) NOT NULL DEFAULT '',
  usrAlta VARCHAR(50) NOT NULL DEFAULT '', usrModif VARCHAR(50) NOT NULL DEFAULT '', PRIMARY KEY (idEquipo));

CREATE TABLE IF NOT EXISTS EquiposTemporadas (
  idCompe INT NOT NULL DEFAULT 0, idEquipo INT NOT NULL DEFAULT 0, nbEquipoTem VARCHAR(100) NOT NULL DEFAULT '',
  idEstado INT NOT NULL DEFAULT 0, Division INT NOT NULL DEFAULT 0, Temporada INT NOT NULL DEFAULT 0,
  idDeporte INT NOT NULL DEFAULT 0, idEstadio INT NOT NULL DEFAULT 0, Pais CHAR(3) NOT NULL DEFAULT '',
  PRIMARY KEY (idCompe, idEquipo));

CREATE TABLE IF NOT EXISTS EquiposPlantillas (
  idTemporada INT NOT NULL DEFAULT 0, idEquipo INT NOT NULL DEFAULT 0, idJugador INT NOT NULL DEFAULT 0,
  idEquipoPlantilla INT NOT NULL DEFAULT 0, Dorsal INT NOT NULL DEFAULT 0, idEstado INT NOT NULL DEFAULT 0,
  PRIMARY KEY (idTemporada, idEquipo, idJugador));

CREATE TABLE IF NOT EXISTS Equipaciones (
  idEquipo INT NOT NULL DEFAULT 0, idEquipacion INT NOT NULL DEFAULT 0, idPrenda INT NOT NULL DEFAULT 0,
  codColor INT NOT NULL DEFAULT 0, codColorHtml VARCHAR(6) NOT NULL DEFAULT '',
  PRIMARY KEY (idEquipo, idEquipacion, idPrenda));

CREATE TABLE IF NOT EXISTS EquiposOpta (
  idEquipoOpta INT NOT NULL DEFAULT 0, nbEquipoOpta VARCHAR(100) NOT NULL DEFAULT '',
  idDeporte INT NOT NULL DEFAULT 0, PRIMARY KEY (idEquipoOpta));

CREATE TABLE IF NOT EXISTS Jugadores (
  idJugador INT NOT NULL DEFAULT 0, idDeporte INT NOT NULL DEFAULT 0, idEquipo INT NOT NULL DEFAULT 0,
  idEquipoSeleccion INT NOT NULL DEFAULT 0, idEquipoPlantilla INT NOT NULL DEFAULT 0,
  nbJugador VARCHAR(100) NOT NULL DEFAULT '', ncJugador VARCHAR(200) NOT NULL DEFAULT '', abrJugador VARCHAR(50) NOT NULL DEFAULT '',
  Pais CHAR(3) NOT NULL DEFAULT '', PaisNac CHAR(3) NOT NULL DEFAULT '', LocalidadNac VARCHAR(100) NOT NULL DEFAULT '',
  ProvinciaNac VARCHAR(100) NOT NULL DEFAULT '', FechaNac VARCHAR(8) NOT NULL DEFAULT '',
  Dorsal INT NOT NULL DEFAULT 0, DorsalSeleccion INT NOT NULL DEFAULT 0, idDemarcacion INT NOT NULL DEFAULT 0,
  idDemarcacionDet INT NOT NULL DEFAULT 0, Altura INT NOT NULL DEFAULT 0, Peso INT NOT NULL DEFAULT 0,
  InternacionalDebut VARCHAR(8) NOT NULL DEFAULT '', InternacionalNro INT NOT NULL DEFAULT 0,
  idJugadorGSM INT NOT NULL DEFAULT 0, idJugadorOpta INT NOT NULL DEFAULT 0, idConcepto2 INT NOT NULL DEFAULT 0,
  usrAlta VARCHAR(50) NOT NULL DEFAULT '', usrModif VARCHAR(50) NOT NULL DEFAULT '', PRIMARY KEY (idJugador));

CREATE TABLE IF NOT EXISTS JugadoresTemporadas (
  idCompe INT NOT NULL DEFAULT 0, idEquipo INT NOT NULL DEFAULT 0, idJugador INT NOT NULL DEFAULT 0,
  idEquipoPlantilla INT NOT NULL DEFAULT 0, Dorsal INT NOT NULL DEFAULT 0, idEstado INT NOT NULL DEFAULT 0,
  FechaAlta CHAR(8) NOT NULL DEFAULT '', FechaBaja CHAR(8) NOT NULL DEFAULT '', usrCrea VARCHAR(50) NOT NULL DEFAULT '',
  idPuesto INT NOT NULL DEFAULT 0, PRIMARY KEY (idCompe, idEquipo, idJugador));

CREATE TABLE IF NOT EXISTS Palmares_Jugadores (
  idTipoProtagonista INT NOT NULL DEFAULT 0, idProtagonista INT NOT NULL DEFAULT 0, NPJ INT NOT NULL DEFAULT 0,
  idEquipo INT NOT NULL DEFAULT 0, idCompeUnico INT NOT NULL DEFAULT 0, Year INT NOT NULL DEFAULT 0);

CREATE TABLE IF NOT EXISTS Estadios (
  idEstadio INT NOT NULL DEFAULT 0, nbEstadio VARCHAR(150) NOT NULL DEFAULT '', idDeporte INT NOT NULL DEFAULT 0,
  Pais CHAR(3) NOT NULL DEFAULT '', Localidad VARCHAR(100) NOT NULL DEFAULT '', Provincia VARCHAR(100) NOT NULL DEFAULT '',
  Direccion VARCHAR(200) NOT NULL DEFAULT '', Telefono VARCHAR(30) NOT NULL DEFAULT '', Capacidad INT NOT NULL DEFAULT 0,
  Largo INT NOT NULL DEFAULT 0, Ancho INT NOT NULL DEFAULT 0, idZonaHoraria INT NOT NULL DEFAULT 0,
  Coordenadas VARCHAR(100) NOT NULL DEFAULT '', Fundacion INT NOT NULL DEFAULT 0,
  FechaUltModif VARCHAR(20) NOT NULL DEFAULT '', usrAlta VARCHAR(50) NOT NULL DEFAULT '',
  usrModif VARCHAR(50) NOT NULL DEFAULT '', idEstadioOpta INT NOT NULL DEFAULT 0, PRIMARY KEY (idEstadio));

CREATE TABLE IF NOT EXISTS EstadiosTemporadas (
  idCompe INT NOT NULL DEFAULT 0, idEstadio INT NOT NULL DEFAULT 0, Temporada INT NOT NULL DEFAULT 0,
  idDeporte INT NOT NULL DEFAULT 0, PRIMARY KEY (idCompe, idEstadio));

CREATE TABLE IF NOT EXISTS Entrenadores (
  idEntrenador INT NOT NULL DEFAULT 0, nbEntrenador VARCHAR(100) NOT NULL DEFAULT '', ncEntrenador VARCHAR(200) NOT NULL DEFAULT '',
  Pais CHAR(3) NOT NULL DEFAULT '', Localidad VARCHAR(100) NOT NULL DEFAULT '', Provincia VARCHAR(100) NOT NULL DEFAULT '',
  FechaNac VARCHAR(8) NOT NULL DEFAULT '', idEntrenadorOpta INT NOT NULL DEFAULT 0, idDeporte INT NOT NULL DEFAULT 0,
  idTipoEntrenador INT NOT NULL DEFAULT 0, usrAlta VARCHAR(50) NOT NULL DEFAULT '',
  usrModif VARCHAR(50) NOT NULL DEFAULT '', PRIMARY KEY (idEntrenador));

CREATE TABLE IF NOT EXISTS EntrenadoresEquipos (
  idEquipo INT NOT NULL DEFAULT 0, idEntrenador INT NOT NULL DEFAULT 0, idEstado INT NOT NULL DEFAULT 0,
  FechaAlta CHAR(8) NOT NULL DEFAULT '', FechaBaja CHAR(8) NOT NULL DEFAULT '', PRIMARY KEY (idEquipo, idEntrenador));

CREATE TABLE IF NOT EXISTS EntrenadoresTemporadas (
  idCompe INT NOT NULL DEFAULT 0, idEntrenador INT NOT NULL DEFAULT 0, idEquipo INT NOT NULL DEFAULT 0,
  idEstado INT NOT NULL DEFAULT 0, FechaAlta CHAR(8) NOT NULL DEFAULT '', FechaBaja CHAR(8) NOT NULL DEFAULT '',
  PRIMARY KEY (idCompe, idEntrenador, idEquipo));

CREATE TABLE IF NOT EXISTS Presidentes (
  idPresidente INT NOT NULL DEFAULT 0, nbPresidente VARCHAR(100) NOT NULL DEFAULT '', Pais CHAR(3) NOT NULL DEFAULT '',
  Localidad VARCHAR(100) NOT NULL DEFAULT '', Provincia VARCHAR(100) NOT NULL DEFAULT '',
  FechaNac VARCHAR(8) NOT NULL DEFAULT '', usrAlta VARCHAR(50) NOT NULL DEFAULT '',
  usrModif VARCHAR(50) NOT NULL DEFAULT '', PRIMARY KEY (idPresidente));

CREATE TABLE IF NOT EXISTS Arbitros (
  idArbitro INT NOT NULL DEFAULT 0, nbArbitro VARCHAR(100) NOT NULL DEFAULT '', ncArbitro VARCHAR(200) NOT NULL DEFAULT '',
  Division INT NOT NULL DEFAULT 0, Colegio VARCHAR(100) NOT NULL DEFAULT '', Pais CHAR(3) NOT NULL DEFAULT '',
  Localidad VARCHAR(100) NOT NULL DEFAULT '', Provincia VARCHAR(100) NOT NULL DEFAULT '',
  FechaNac VARCHAR(8) NOT NULL DEFAULT '', Profesion VARCHAR(100) NOT NULL DEFAULT '',
  InternacionalNro INT NOT NULL DEFAULT 0, idDeporte INT NOT NULL DEFAULT 0, idArbitroOpta INT NOT NULL DEFAULT 0,
  idTipoArbitro INT NOT NULL DEFAULT 0, Observaciones TEXT NOT NULL DEFAULT '',
  usrAlta VARCHAR(50) NOT NULL DEFAULT '', usrModif VARCHAR(50) NOT NULL DEFAULT '', PRIMARY KEY (idArbitro));

CREATE TABLE IF NOT EXISTS ArbitrosTemporadas (
  idCompe INT NOT NULL DEFAULT 0, idArbitro INT NOT NULL DEFAULT 0, PRIMARY KEY (idCompe, idArbitro));

-- ---------------------------------------------------------------- TV, clients, services, lists, aliases (CALRALIX)
CREATE TABLE IF NOT EXISTS Televisiones (
  idTV INT NOT NULL DEFAULT 0, idClase INT NOT NULL DEFAULT 1, nbTV VARCHAR(100) NOT NULL DEFAULT '',
  Descripcion VARCHAR(200) NOT NULL DEFAULT '', NombreCorto VARCHAR(50) NOT NULL DEFAULT '',
  idCategoria INT NOT NULL DEFAULT 0, idTipo INT NOT NULL DEFAULT 0, idsTelevisiones VARCHAR(255) NOT NULL DEFAULT '',
  Servicios VARCHAR(255) NOT NULL DEFAULT '', PRIMARY KEY (idTV, idClase));

CREATE TABLE IF NOT EXISTS TelevisionesProgramacion (
  idProgramacion INT NOT NULL DEFAULT 0, idCategoria INT NOT NULL DEFAULT 0, idTV INT NOT NULL DEFAULT 0,
  idDeporte INT NOT NULL DEFAULT 0, idCompe INT NOT NULL DEFAULT 0, nbCompe VARCHAR(150) NOT NULL DEFAULT '',
  idCal INT NOT NULL DEFAULT 0, nbProgramacion VARCHAR(200) NOT NULL DEFAULT '', CodFase INT NOT NULL DEFAULT 0,
  Jornada INT NOT NULL DEFAULT 0, Fecha CHAR(8) NOT NULL DEFAULT '', Hora VARCHAR(5) NOT NULL DEFAULT '',
  idTipoProgramacion INT NOT NULL DEFAULT 0, PRIMARY KEY (idProgramacion));

CREATE TABLE IF NOT EXISTS ClientesMaster (
  idClienteMaster INT NOT NULL DEFAULT 0, nbClienteMaster VARCHAR(100) NOT NULL DEFAULT '',
  Contacto1_Nombre VARCHAR(100) NOT NULL DEFAULT '', Contacto1_Telefono VARCHAR(30) NOT NULL DEFAULT '', Contacto1_email VARCHAR(200) NOT NULL DEFAULT '',
  Contacto2_Nombre VARCHAR(100) NOT NULL DEFAULT '', Contacto2_Telefono VARCHAR(30) NOT NULL DEFAULT '', Contacto2_email VARCHAR(200) NOT NULL DEFAULT '',
  Contacto3_Nombre VARCHAR(100) NOT NULL DEFAULT '', Contacto3_Telefono VARCHAR(30) NOT NULL DEFAULT '', Contacto3_email VARCHAR(200) NOT NULL DEFAULT '',
  idClienteValde INT NOT NULL DEFAULT 0, usrAlta VARCHAR(50) NOT NULL DEFAULT '', PRIMARY KEY (idClienteMaster));

CREATE TABLE IF NOT EXISTS Clientes (
  idCliente INT NOT NULL DEFAULT 0, nbCliente VARCHAR(100) NOT NULL DEFAULT '', idClienteMaster INT NOT NULL DEFAULT 0,
  Contacto1_Nombre VARCHAR(100) NOT NULL DEFAULT '', Contacto1_Telefono VARCHAR(30) NOT NULL DEFAULT '', Contacto1_email VARCHAR(200) NOT NULL DEFAULT '',
  Contacto2_Nombre VARCHAR(100) NOT NULL DEFAULT '', Contacto2_Telefono VARCHAR(30) NOT NULL DEFAULT '', Contacto2_email VARCHAR(200) NOT NULL DEFAULT '',
  Contacto3_Nombre VARCHAR(100) NOT NULL DEFAULT '', Contacto3_Telefono VARCHAR(30) NOT NULL DEFAULT '', Contacto3_email VARCHAR(200) NOT NULL DEFAULT '',
  idTipoEnvio INT NOT NULL DEFAULT 0, Trace INT NOT NULL DEFAULT 0, TraceEnvios INT NOT NULL DEFAULT 0,
  emailError VARCHAR(200) NOT NULL DEFAULT '', emailErrorAdd VARCHAR(200) NOT NULL DEFAULT '', Prioridad INT NOT NULL DEFAULT 0,
  Envio_ftp_Host VARCHAR(200) NOT NULL DEFAULT '', Envio_ftp_Usuario VARCHAR(100) NOT NULL DEFAULT '',
  Envio_ftp_Password VARCHAR(100) NOT NULL DEFAULT '', Envio_ftp_Directorio VARCHAR(200) NOT NULL DEFAULT '',
  Envio_ftp_Puerto INT NOT NULL DEFAULT 0, Envio_ftp_Cuenta VARCHAR(100) NOT NULL DEFAULT '',
  Envio_ftp_Passive INT NOT NULL DEFAULT 0, Envio_ftp_ftps INT NOT NULL DEFAULT 0, Envio_ftp_Url VARCHAR(200) NOT NULL DEFAULT '',
  Envio_http_url VARCHAR(200) NOT NULL DEFAULT '', Envio_http_Usuario VARCHAR(100) NOT NULL DEFAULT '',
  Envio_http_Password VARCHAR(100) NOT NULL DEFAULT '', Envio_mail_Direccion VARCHAR(255) NOT NULL DEFAULT '',
  Envio_mail_BCC VARCHAR(255) NOT NULL DEFAULT '', Observaciones TEXT NOT NULL DEFAULT '',
  NoPermitirCambios INT NOT NULL DEFAULT 0, idCuarentena INT NOT NULL DEFAULT 0,
  usrAlta VARCHAR(50) NOT NULL DEFAULT '', PRIMARY KEY (idCliente));

CREATE TABLE IF NOT EXISTS Productos (
  idProducto INT NOT NULL DEFAULT 0, siglasProducto VARCHAR(10) NOT NULL DEFAULT '', nbProducto VARCHAR(100) NOT NULL DEFAULT '',
  nbProductoING VARCHAR(100) NOT NULL DEFAULT '', idTipoProducto INT NOT NULL DEFAULT 0, idTipoXml INT NOT NULL DEFAULT 0,
  SiglasOpta VARCHAR(20) NOT NULL DEFAULT '', idSiglasOpta INT NOT NULL DEFAULT 0, idTipoValde INT NOT NULL DEFAULT 0,
  chkGenerico INT NOT NULL DEFAULT 0, chkVisible INT NOT NULL DEFAULT 0, PRIMARY KEY (idProducto));

CREATE TABLE IF NOT EXISTS Servicios (
  idServicio INT NOT NULL DEFAULT 0, usrAlta VARCHAR(50) NOT NULL DEFAULT '', idProducto INT NOT NULL DEFAULT 0,
  idCompe INT NOT NULL DEFAULT 0, idCliente INT NOT NULL DEFAULT 0, SiglasProducto VARCHAR(10) NOT NULL DEFAULT '',
  idTipoTabla INT NOT NULL DEFAULT 0, idTabla INT NOT NULL DEFAULT 0, idEquipo INT NOT NULL DEFAULT 0,
  Prioridad INT NOT NULL DEFAULT 0, idTransmisor INT NOT NULL DEFAULT 0, Prohibido INT NOT NULL DEFAULT 0,
  chkUnico INT NOT NULL DEFAULT 0, idCuarentena INT NOT NULL DEFAULT 0,
  idUnico INT NOT NULL DEFAULT 0, PRIMARY KEY (idServicio));

CREATE TABLE IF NOT EXISTS ClasificacionesXml (
  idTabla INT NOT NULL DEFAULT 0, nbTabla VARCHAR(100) NOT NULL DEFAULT '', siglasProducto VARCHAR(10) NOT NULL DEFAULT '',
  idDeporte INT NOT NULL DEFAULT 0, PRIMARY KEY (idTabla));

CREATE TABLE IF NOT EXISTS Noticias (
  idNoticia INT NOT NULL AUTO_INCREMENT, idSeccion INT NOT NULL DEFAULT 0, idAccion INT NOT NULL DEFAULT 0,
  Titulo VARCHAR(255) NOT NULL DEFAULT '', Noticia TEXT NOT NULL DEFAULT '', PRIMARY KEY (idNoticia));

CREATE TABLE IF NOT EXISTS Listas (
  idLista INT NOT NULL DEFAULT 0, nbLista VARCHAR(100) NOT NULL DEFAULT '', idTipoLista INT NOT NULL DEFAULT 0,
  idTipoProtagonista INT NOT NULL DEFAULT 0, PRIMARY KEY (idLista));

CREATE TABLE IF NOT EXISTS Listas_Items (
  idLista INT NOT NULL DEFAULT 0, idItem INT NOT NULL DEFAULT 0, idTipoItem INT NOT NULL DEFAULT 0,
  PRIMARY KEY (idLista, idItem, idTipoItem));

CREATE TABLE IF NOT EXISTS Alias (
  idTipoItem INT NOT NULL DEFAULT 0, idAlias INT NOT NULL DEFAULT 0, idItem INT NOT NULL DEFAULT 0,
  nbAlias VARCHAR(200) NOT NULL DEFAULT '', idItemOpta INT NOT NULL DEFAULT 0, usrModif VARCHAR(50) NOT NULL DEFAULT '',
  PRIMARY KEY (idTipoItem, idAlias, idItem));

CREATE TABLE IF NOT EXISTS AliasClientes (
  idCliente INT NOT NULL DEFAULT 0, nbCliente VARCHAR(100) NOT NULL DEFAULT '', lstIdAlias VARCHAR(255) NOT NULL DEFAULT '',
  lstNbAlias VARCHAR(255) NOT NULL DEFAULT '', PRIMARY KEY (idCliente));

-- ---------------------------------------------------------------- agency (DORBEREL)
CREATE TABLE IF NOT EXISTS Agencia_Clientes (
  idCliente INT NOT NULL DEFAULT 0, nbCliente VARCHAR(100) NOT NULL DEFAULT '', email VARCHAR(255) NOT NULL DEFAULT '',
  HoraCierre VARCHAR(10) NOT NULL DEFAULT '',
  Contacto1_Nombre VARCHAR(100) NOT NULL DEFAULT '', Contacto1_Telefono VARCHAR(30) NOT NULL DEFAULT '', Contacto1_email VARCHAR(200) NOT NULL DEFAULT '',
  Contacto2_Nombre VARCHAR(100) NOT NULL DEFAULT '', Contacto2_Telefono VARCHAR(30) NOT NULL DEFAULT '', Contacto2_email VARCHAR(200) NOT NULL DEFAULT '',
  Contacto3_Nombre VARCHAR(100) NOT NULL DEFAULT '', Contacto3_Telefono VARCHAR(30) NOT NULL DEFAULT '', Contacto3_email VARCHAR(200) NOT NULL DEFAULT '',
  FormaPago INT NOT NULL DEFAULT 0, PrecioFijo DECIMAL(10,2) NOT NULL DEFAULT 0,
  RazonSocial VARCHAR(200) NOT NULL DEFAULT '', Direccion VARCHAR(200) NOT NULL DEFAULT '',
  Localidad VARCHAR(100) NOT NULL DEFAULT '', CIF VARCHAR(20) NOT NULL DEFAULT '', IVA VARCHAR(10) NOT NULL DEFAULT '',
  idEstado INT NOT NULL DEFAULT 0, PRIMARY KEY (idCliente));

CREATE TABLE IF NOT EXISTS Agencia_Colaboradores (
  idColaborador INT NOT NULL AUTO_INCREMENT, Nombre VARCHAR(100) NOT NULL DEFAULT '',
  Apellido1 VARCHAR(100) NOT NULL DEFAULT '', Apellido2 VARCHAR(100) NOT NULL DEFAULT '', NIF VARCHAR(9) NOT NULL DEFAULT '',
  Cuenta VARCHAR(23) NOT NULL DEFAULT '', IBAN VARCHAR(24) NOT NULL DEFAULT '', BIC_SWIFT VARCHAR(11) NOT NULL DEFAULT '',
  Direccion VARCHAR(200) NOT NULL DEFAULT '', Localidad VARCHAR(100) NOT NULL DEFAULT '', CP VARCHAR(5) NOT NULL DEFAULT '',
  Provincia VARCHAR(100) NOT NULL DEFAULT '', idProvincia INT NOT NULL DEFAULT 0,
  Telefono1 VARCHAR(30) NOT NULL DEFAULT '', Telefono2 VARCHAR(30) NOT NULL DEFAULT '', Telefono3 VARCHAR(30) NOT NULL DEFAULT '',
  Movil VARCHAR(30) NOT NULL DEFAULT '', email VARCHAR(200) NOT NULL DEFAULT '', Observaciones TEXT NOT NULL DEFAULT '',
  Coordinador INT NOT NULL DEFAULT 0, Tipo INT NOT NULL DEFAULT 0, idPago INT NOT NULL DEFAULT 0,
  Historico INT NOT NULL DEFAULT 0, usrAlta VARCHAR(50) NOT NULL DEFAULT '', usrModif VARCHAR(50) NOT NULL DEFAULT '',
  NoPagar INT NOT NULL DEFAULT 0, Fijo DECIMAL(10,2) NOT NULL DEFAULT 0, PorIRPF DECIMAL(10,2) NOT NULL DEFAULT 0,
  Zona VARCHAR(100) NOT NULL DEFAULT '', Firma INT NOT NULL DEFAULT 0, PRIMARY KEY (idColaborador));

CREATE TABLE IF NOT EXISTS Agencia_Productos (
  idProducto INT NOT NULL DEFAULT 0, siglasProducto VARCHAR(10) NOT NULL DEFAULT '', nbProducto VARCHAR(100) NOT NULL DEFAULT '',
  ncProducto VARCHAR(200) NOT NULL DEFAULT '', idTipoProducto INT NOT NULL DEFAULT 0,
  PrecioColab DECIMAL(10,2) NOT NULL DEFAULT 0, PrecioCli DECIMAL(10,2) NOT NULL DEFAULT 0,
  usrAlta VARCHAR(50) NOT NULL DEFAULT '', PRIMARY KEY (idProducto));

CREATE TABLE IF NOT EXISTS Agencia_Servicios (
  idServicio INT NOT NULL DEFAULT 0, idCliente INT NOT NULL DEFAULT 0, idCompe INT NOT NULL DEFAULT 0,
  idProducto INT NOT NULL DEFAULT 0, SiglasProducto VARCHAR(10) NOT NULL DEFAULT '', idEquipo INT NOT NULL DEFAULT 0,
  chkLoc INT NOT NULL DEFAULT 0, chkVis INT NOT NULL DEFAULT 0, Precio DECIMAL(10,2) NOT NULL DEFAULT 0,
  PrecioTel DECIMAL(10,2) NOT NULL DEFAULT 0, usrAlta VARCHAR(50) NOT NULL DEFAULT '', PRIMARY KEY (idServicio));

CREATE TABLE IF NOT EXISTS Agencia_Planificacion (
  idPlanificacion INT NOT NULL AUTO_INCREMENT, idCompe INT NOT NULL DEFAULT 0, idCliente INT NOT NULL DEFAULT 0,
  idCal INT NOT NULL DEFAULT 0, idLoc INT NOT NULL DEFAULT 0, idVis INT NOT NULL DEFAULT 0, idDeporte INT NOT NULL DEFAULT 0,
  SiglasProducto VARCHAR(10) NOT NULL DEFAULT '', idTipoProducto INT NOT NULL DEFAULT 0,
  idColaborador INT NOT NULL DEFAULT 0, idColaboradorPago INT NOT NULL DEFAULT 0, idPago INT NOT NULL DEFAULT 0,
  idRedactor INT NOT NULL DEFAULT 0, Jornada INT NOT NULL DEFAULT 0, codFase INT NOT NULL DEFAULT 0,
  nbLoc VARCHAR(100) NOT NULL DEFAULT '', nbVis VARCHAR(100) NOT NULL DEFAULT '', Partido VARCHAR(200) NOT NULL DEFAULT '',
  Localidad VARCHAR(100) NOT NULL DEFAULT '', Provincia VARCHAR(100) NOT NULL DEFAULT '',
  Fecha CHAR(8) NOT NULL DEFAULT '', Hora VARCHAR(5) NOT NULL DEFAULT '', FechaPago CHAR(6) NOT NULL DEFAULT '',
  idEstado INT NOT NULL DEFAULT 0, idEspecial INT NOT NULL DEFAULT 0, Precio DECIMAL(10,2) NOT NULL DEFAULT 0,
  PrecioCli DECIMAL(10,2) NOT NULL DEFAULT 0, idTipoPrecioCli INT NOT NULL DEFAULT 0,
  PrecioColab DECIMAL(10,2) NOT NULL DEFAULT 0, chkCobrar INT NOT NULL DEFAULT 0, chkPagar INT NOT NULL DEFAULT 0,
  chkPagarKm INT NOT NULL DEFAULT 0, Km SMALLINT NOT NULL DEFAULT 0, ImporteKm DECIMAL(10,2) NOT NULL DEFAULT 0,
  PorIRPF DECIMAL(10,2) NOT NULL DEFAULT 0, Observaciones TEXT NOT NULL DEFAULT '',
  usrAlta VARCHAR(50) NOT NULL DEFAULT '', usrEnvio VARCHAR(50) NOT NULL DEFAULT '', PRIMARY KEY (idPlanificacion));

CREATE TABLE IF NOT EXISTS Agencia_PartidosExcluidos (
  idCompe INT NOT NULL DEFAULT 0, idCliente INT NOT NULL DEFAULT 0, idCal INT NOT NULL DEFAULT 0,
  idLoc INT NOT NULL DEFAULT 0, idVis INT NOT NULL DEFAULT 0, idTipoProducto INT NOT NULL DEFAULT 0,
  TipoEquipoLV INT NOT NULL DEFAULT 0, Fecha CHAR(8) NOT NULL DEFAULT '');

-- Planning of old seasons, moved here by FrmBkp (MoverPlanificacionAntigua): same columns.
CREATE TABLE IF NOT EXISTS Agencia_Planificacion_Historico LIKE Agencia_Planificacion;

-- Row of Agencia_Colaboradores / Agencia_Productos as it was before a change (Registrar_Cambios):
-- Clave is the key ("idColaborador=5"), Datos the grid row as column=value|column=value.
CREATE TABLE IF NOT EXISTS Historico_Cambios (
  idCambio INT NOT NULL AUTO_INCREMENT, Tabla VARCHAR(64) NOT NULL DEFAULT '', Clave VARCHAR(100) NOT NULL DEFAULT '',
  Datos TEXT NOT NULL DEFAULT '', usrCambio VARCHAR(50) NOT NULL DEFAULT '',
  FechaCambio DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP, PRIMARY KEY (idCambio));

-- ---------------------------------------------------------------- columns added later
-- A column added to a table above goes here as ALTER TABLE ... ADD COLUMN IF NOT EXISTS, so that a
-- database loaded from an earlier version of this file gets it too.
ALTER TABLE Temporadas ADD COLUMN IF NOT EXISTS usrAlta VARCHAR(50) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS usrModif VARCHAR(50) NOT NULL DEFAULT '';
ALTER TABLE Televisiones ADD COLUMN IF NOT EXISTS usrAlta VARCHAR(50) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS usrModif VARCHAR(50) NOT NULL DEFAULT '';
-- Servicios has no idDeporte (only the uncalled Comprobar_Existe_Servicio writes it): with it, the
-- unqualified idDeporte of Cargar_Servicios_Competiciones_Combo (Competiciones COM, Servicios SER) is ambiguous.
ALTER TABLE Servicios DROP COLUMN IF EXISTS idDeporte;
-- Calendario has no idDeporte either: frmExcluir's Sacar_Excluidos (Calendario CAL, Competiciones COM) reads it unqualified.
ALTER TABLE Calendario DROP COLUMN IF EXISTS idDeporte;
-- frmEstadios_COMPE's search filters the stadium pool on its remarks.
ALTER TABLE Estadios ADD COLUMN IF NOT EXISTS Observaciones TEXT NOT NULL DEFAULT '';
-- frmServicios_CLI reads and writes the clients' error-mail and BCC flags as numbers (0/1).
ALTER TABLE Clientes MODIFY COLUMN emailError INT NOT NULL DEFAULT 0, MODIFY COLUMN Envio_mail_BCC INT NOT NULL DEFAULT 0;

-- ---------------------------------------------------------------- seed rows (the plainest the start and jobs need)
-- Sports (idTipo 4); idConcepto is the sport id used everywhere (Array_Deportes index, 0..999).
INSERT IGNORE INTO Conceptos (idTipo, idConcepto, nbConcepto, abrConcepto) VALUES
  (4, 1, 'FUTBOL', 'FUT'), (4, 2, 'BALONCESTO', 'BAL');
-- One row for each other idTipo code the code names (combos and lookups).
INSERT IGNORE INTO Conceptos (idTipo, idConcepto, nbConcepto, abrConcepto) VALUES
  (-1, 4, 'DEPORTES', 'DEP'), (-2, 5, 'DIVISIONES', 'DIV'),
  (2, 1, 'CONCEPTO 2', 'C2'), (8, 1, 'PRODUCTO', 'PRO'), (10, 1, 'CLASIFICACION', 'CLA'),
  (12, 1, 'CONCEPTO 12', 'C12'), (16, 1, 'XML', 'XML'), (19, 1, 'VALDE', 'VAL'), (20, 1, 'LIGA', 'LIG'),
  (21, 1, 'ELIMINATORIA', 'ELI'), (21, 3, 'GRUPOS', 'GRU'), (22, 1, 'FINAL', 'F'),
  (24, 1, 'CLUBES', 'CLU'), (24, 2, 'SELECCIONES', 'SEL'), (25, 1, 'PRIMER ENTRENADOR', 'ENT'),
  (26, 2, 'REDACTOR', 'RED'), (28, 1, 'MAIL', 'MAI'), (29, 1, 'CAMPEON', 'CAM'),
  (30, 1, 'CRONICA', 'C'), (30, 2, 'FOTO', 'F'),
  (30, 7, 'EVENTOS FOTOS ESTUDIO', 'FE'), (30, 8, 'OTRAS FOTOS', 'FO'), (31, 1, 'COMPETICION', 'COM'), (31, 6, 'JUGADOR', 'JUG'),
  (32, 1, 'LISTA', 'LIS'), (60, 1, 'COMPETICION', 'COM'), (60, 2, 'EQUIPO', 'EQU'),
  (1, 0, 'NO', 'NO'), (1, 1, 'SI', 'SI'), (3, 0, 'ACTIVA', 'ACT'), (3, 7, 'FINALIZADA', 'FIN'),
  (5, 1, 'ESTADIO DEL LOCAL', 'LOC'), (6, 1, 'PREVIA', 'PRE'), (7, 1, 'CATEGORIA', 'CAT');
INSERT IGNORE INTO ConceptosDeportes (idDeporte, idTipo, idConcepto, nbConcepto) VALUES
  (0, 5, 1, 'PRIMERA'), (0, 8, 0, 'PENDIENTE'), (0, 8, 7, 'FINALIZADO');
-- A country: players, presidents and teams must name one (cb_Pais / cb_PaisNac).
INSERT IGNORE INTO Paises (Pais, nbPais) VALUES ('ESP', 'ESPAÑA');
-- Administrator with an empty password (FrmSelUser asks for a new one), full access level.
INSERT IGNORE INTO Documentadores (idDoc, nbDoc, idTipoDoc, Empleado, Password, NivelAcceso) VALUES
  (1, 'ADMINISTRADOR', 2, 1, '', 99);
-- Id ranges per table and sport (Sacar_Maximo_id_Tabla_con_Rangos, Sacar_Rangos).
INSERT IGNORE INTO Rangos (Tabla, idDeporte, Desde, Hasta) VALUES
  ('COMPETICIONES', 1, 1, 49999), ('COMPETICIONES', 2, 50000, 52999),
  ('EQUIPOS', 1, 1, 49999), ('EQUIPOS', 2, 50000, 59999),
  ('ESTADIOS', 1, 1, 49999), ('ESTADIOS', 2, 50000, 59999),
  ('JUGADORES', 1, 1, 499999), ('JUGADORES', 2, 500000, 599999);

-- ---------------------------------------------------------------- optaesp_allsports (frmArreglos)
CREATE DATABASE IF NOT EXISTS optaesp_allsports;
CREATE TABLE IF NOT EXISTS optaesp_allsports.Calendario LIKE Calendario;

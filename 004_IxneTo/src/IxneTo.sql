-- IxneTo.sdf: the tables of the program and the rows it needs to start (SQLite).
-- Column types carry the SQL Server Compact names; money and numeric add REAL so that SQLite keeps
-- their fractions in arithmetic. Identity keys are INTEGER PRIMARY KEY AUTOINCREMENT, text compares
-- without regard to case, bits hold 0/1 and dates the text yyyy-MM-dd HH:mm:ss.
CREATE TABLE Acq (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  Data datetime NOT NULL,
  Totale money REAL NOT NULL,
  Sconto int NOT NULL,
  Versato money REAL NOT NULL,
  Pagato bit NOT NULL,
  ID_Cliente int NOT NULL,
  Pagamento nvarchar(100) COLLATE NOCASE NOT NULL,
  IVA numeric REAL(5,2) NOT NULL,
  Provvisorio bit NOT NULL,
  nRicevuta nvarchar(50) COLLATE NOCASE,
  DEL bit DEFAULT 0 NOT NULL,
  MagAgg bit,
  idAcq nvarchar(50) COLLATE NOCASE DEFAULT '',
  SoloPN bit,
  valueAmicizia money REAL,
  idRegalato int,
  fintoTot money REAL,
  totalBors bit,
  centro int,
  idOp int,
  idBors int,
  idBollo nvarchar(50) COLLATE NOCASE,
  storno bit DEFAULT 0,
  Note ntext COLLATE NOCASE,
  BLOGtxt ntext COLLATE NOCASE,
  fattEleFile image
);
CREATE TABLE AcqTr (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  idTr int NOT NULL,
  idPr int NOT NULL,
  idApp int NOT NULL,
  idAcquisto int NOT NULL
);
CREATE TABLE Acquisti (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  BLOG nvarchar(4000) COLLATE NOCASE NOT NULL,
  Data datetime NOT NULL,
  ID_Promo int NOT NULL,
  Prodotto bit NOT NULL,
  ID_Acq int NOT NULL,
  Prezzo money REAL,
  PercIva numeric REAL(5,2),
  sconto int NOT NULL,
  idOp int NOT NULL,
  idAcquisto int NOT NULL
);
CREATE TABLE animali (
  id INTEGER PRIMARY KEY AUTOINCREMENT,
  nome nvarchar(100) COLLATE NOCASE NOT NULL,
  razza int NOT NULL,
  id_cliente int NOT NULL,
  data datetime,
  note nvarchar(4000) COLLATE NOCASE,
  pic image,
  DEL bit DEFAULT 0 NOT NULL
);
CREATE TABLE Appuntamento (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  DataPrenotazione datetime NOT NULL,
  Cliente int NOT NULL,
  Trattamento int NOT NULL,
  Ora int NOT NULL,
  Quarto1 bit,
  Quarto2 bit,
  Quarto3 bit,
  Quarto4 bit,
  Data datetime NOT NULL,
  Note ntext COLLATE NOCASE DEFAULT '' NOT NULL,
  CampoWeb nvarchar(255) COLLATE NOCASE,
  Centro int,
  Colore nvarchar(50) COLLATE NOCASE,
  Operatrice int NOT NULL,
  Annullato bit NOT NULL,
  PresoDa int NOT NULL,
  Provvisorio bit NOT NULL,
  ID_Acq int NOT NULL,
  Cabina int,
  Hide bit,
  idApp int,
  m1 int,
  m2 int,
  m3 int,
  m4 int,
  mInizio int,
  mFine int,
  min1 bit DEFAULT 0,
  min2 bit DEFAULT 0,
  min3 bit DEFAULT 0,
  min4 bit DEFAULT 0,
  min5 bit DEFAULT 0,
  min6 bit DEFAULT 0,
  min7 bit DEFAULT 0,
  min8 bit DEFAULT 0,
  min9 bit DEFAULT 0,
  min10 bit DEFAULT 0,
  min11 bit DEFAULT 0,
  min12 bit DEFAULT 0,
  idPromo int,
  idRegalato int,
  idAppMacc int,
  idanimale int,
  idOpLog int,
  googleId nvarchar(255) COLLATE NOCASE
);
CREATE TABLE ArchivioFile (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  ByteFile image,
  Data datetime,
  ID_Cliente int NOT NULL,
  Descrizione nvarchar(4000) COLLATE NOCASE,
  NomeFile nvarchar(500) COLLATE NOCASE
);
CREATE TABLE AvvisoCliente (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  Cliente int NOT NULL,
  Trattamento int,
  Data datetime NOT NULL,
  da datetime,
  a datetime,
  aggiuntaDate datetime,
  note nvarchar(4000) COLLATE NOCASE,
  noNotification bit NOT NULL,
  stato nvarchar(50) COLLATE NOCASE,
  centro int NOT NULL,
  data_a datetime,
  BLOG nvarchar(4000) COLLATE NOCASE
);
CREATE TABLE Borsellino (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  idCliente int NOT NULL,
  amount money REAL NOT NULL,
  Note nvarchar(4000) COLLATE NOCASE DEFAULT '' NOT NULL,
  data datetime,
  [value] money REAL,
  pagamento nvarchar(100) COLLATE NOCASE,
  centro int,
  valPagato money REAL,
  clcheregala int,
  borsPadre nvarchar(50) COLLATE NOCASE,
  idProBono int,
  del bit DEFAULT 0 NOT NULL
);
CREATE TABLE Cabina (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  Nome nvarchar(100) COLLATE NOCASE NOT NULL,
  DEL bit NOT NULL
);
CREATE TABLE campagna (
  id INTEGER PRIMARY KEY AUTOINCREMENT,
  nome nvarchar(255) COLLATE NOCASE NOT NULL,
  data datetime,
  centro int NOT NULL,
  DEL bit DEFAULT 0 NOT NULL
);
CREATE TABLE CategoriaTrattamento (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  Nome nvarchar(255) COLLATE NOCASE NOT NULL,
  Centro int NOT NULL,
  DEL bit NOT NULL,
  Version int NOT NULL,
  LANG int,
  scontomax int DEFAULT 100
);
CREATE TABLE Centro (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  CodiceCentro nvarchar(50) COLLATE NOCASE NOT NULL,
  Indirizzo nvarchar(255) COLLATE NOCASE NOT NULL,
  Provincia nvarchar(50) COLLATE NOCASE NOT NULL,
  Città nvarchar(100) COLLATE NOCASE NOT NULL,
  CAP nvarchar(10) COLLATE NOCASE NOT NULL,
  Civico nvarchar(20) COLLATE NOCASE NOT NULL,
  Telefono1 nvarchar(50) COLLATE NOCASE NOT NULL,
  Telefono2 nvarchar(50) COLLATE NOCASE NOT NULL,
  Email nvarchar(255) COLLATE NOCASE NOT NULL,
  DEL bit NOT NULL,
  Paese nvarchar(100) COLLATE NOCASE
);
CREATE TABLE Cliente (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  Nome nvarchar(100) COLLATE NOCASE NOT NULL,
  Cognome nvarchar(100) COLLATE NOCASE NOT NULL,
  DataNascita datetime,
  Sesso nvarchar(10) COLLATE NOCASE NOT NULL,
  CF nvarchar(20) COLLATE NOCASE NOT NULL,
  Telefono nvarchar(50) COLLATE NOCASE NOT NULL,
  Telefono2 nvarchar(50) COLLATE NOCASE NOT NULL,
  Indirizzo nvarchar(255) COLLATE NOCASE NOT NULL,
  Provincia nvarchar(50) COLLATE NOCASE NOT NULL,
  CAP nvarchar(10) COLLATE NOCASE NOT NULL,
  Email nvarchar(255) COLLATE NOCASE NOT NULL,
  Professione nvarchar(100) COLLATE NOCASE NOT NULL,
  Allergie nvarchar(4000) COLLATE NOCASE NOT NULL,
  Città nvarchar(100) COLLATE NOCASE NOT NULL,
  LuogoNascita nvarchar(100) COLLATE NOCASE NOT NULL,
  RagioneSociale nvarchar(255) COLLATE NOCASE NOT NULL,
  Centro int NOT NULL,
  PIVA nvarchar(20) COLLATE NOCASE NOT NULL,
  DEL bit NOT NULL,
  Punti numeric REAL(18,2),
  InvioDefault int,
  DataInserimento datetime,
  Premio bit,
  IDAnagrafica int,
  tipocapello nvarchar(100) COLLATE NOCASE,
  spesscapello nvarchar(100) COLLATE NOCASE,
  altrotipcap nvarchar(100) COLLATE NOCASE,
  altrospesscap nvarchar(100) COLLATE NOCASE,
  sconto int,
  idCampagna int,
  scontoType int DEFAULT 0 NOT NULL,
  semaforo int,
  ultimoAzzPunti datetime,
  barcode nvarchar(100) COLLATE NOCASE,
  altezza numeric REAL(18,2),
  comeConosciuto nvarchar(255) COLLATE NOCASE,
  fumatrice bit,
  operazioniRecenti nvarchar(4000) COLLATE NOCASE,
  farmaci nvarchar(4000) COLLATE NOCASE,
  disturbiGenerali nvarchar(4000) COLLATE NOCASE,
  sport bit,
  gravidanza bit,
  menopausa bit,
  cicloIrr bit,
  anticoncezionali bit,
  fototipo nvarchar(50) COLLATE NOCASE,
  pelle_grassa bit,
  pelle_secca bit,
  pelle_lipidica bit,
  pelle_impura bit,
  pelle_sensibile bit,
  pelle_acneica bit,
  inesViso nvarchar(4000) COLLATE NOCASE,
  inesCorpo nvarchar(4000) COLLATE NOCASE,
  pianoAlim bit,
  assDren bit,
  assInt bit,
  noteAlim nvarchar(4000) COLLATE NOCASE,
  pianoAlim_daQuando nvarchar(255) COLLATE NOCASE,
  diuresi nvarchar(255) COLLATE NOCASE,
  patologie nvarchar(4000) COLLATE NOCASE,
  lampade bit,
  tipoAlim bit,
  diuresi_lacqua nvarchar(255) COLLATE NOCASE,
  pelle_mista bit,
  pelle_couperose bit,
  pelle_rugosa bit,
  pelle_discromia bit,
  pelle_asfittica bit,
  celluliteBit bit,
  celluliteStr nvarchar(255) COLLATE NOCASE,
  assDrenStr nvarchar(255) COLLATE NOCASE,
  assIntStr nvarchar(255) COLLATE NOCASE,
  intestino nvarchar(255) COLLATE NOCASE,
  cremaCorpoBit bit,
  cremaVisoBit bit,
  cremaCorpoStr nvarchar(255) COLLATE NOCASE,
  cremaVisoStr nvarchar(255) COLLATE NOCASE,
  esteticaAvanzata bit,
  adipe bit,
  relax_cutaneo bit,
  teleangectasia bit,
  color nvarchar(20) COLLATE NOCASE,
  gdpr_filename nvarchar(255) COLLATE NOCASE DEFAULT '',
  idColore int,
  idSfumatura int,
  storicoColori nvarchar(4000) COLLATE NOCASE,
  idSfumaturaOld int,
  idColoreOld int,
  artrosi bit,
  placche bit,
  malattie bit,
  vaccinatocovid bit,
  placcheText nvarchar(4000) COLLATE NOCASE,
  malattieText nvarchar(4000) COLLATE NOCASE,
  mesiGravidanza int,
  civico nvarchar(20) COLLATE NOCASE,
  provinciaNascita nvarchar(50) COLLATE NOCASE,
  gdpr_jpg nvarchar(255) COLLATE NOCASE,
  straniero bit DEFAULT 0 NOT NULL,
  Note ntext COLLATE NOCASE DEFAULT '' NOT NULL,
  pic image,
  gdpr_file image
);
CREATE TABLE coloriCapelli (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  Nome nvarchar(100) COLLATE NOCASE NOT NULL,
  Codice nvarchar(50) COLLATE NOCASE NOT NULL
);
CREATE TABLE Coupon (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  Nome nvarchar(255) COLLATE NOCASE NOT NULL,
  codice nvarchar(6) COLLATE NOCASE NOT NULL,
  sconto int NOT NULL,
  sempreValido bit NOT NULL,
  dal datetime,
  al datetime,
  daStampare bit NOT NULL,
  spesaMinima money REAL,
  utilizzabileUnaVolta bit,
  DEL bit DEFAULT 0 NOT NULL,
  centro int NOT NULL
);
CREATE TABLE Dimagrimento (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  data datetime NOT NULL,
  idCliente int NOT NULL,
  peso numeric REAL(18,2),
  giroCollo numeric REAL(18,2),
  giroSeno numeric REAL(18,2),
  giroVita numeric REAL(18,2),
  giroAddome numeric REAL(18,2),
  giroFianchi numeric REAL(18,2),
  giroPolsi numeric REAL(18,2),
  giroCoscia numeric REAL(18,2),
  giroCaviglie numeric REAL(18,2)
);
CREATE TABLE Fattura (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  ID_Cliente int NOT NULL,
  ModalitàPagamento nvarchar(100) COLLATE NOCASE,
  Numero nvarchar(50) COLLATE NOCASE NOT NULL,
  Data datetime NOT NULL,
  Anno int NOT NULL,
  TotaleFattura money REAL NOT NULL,
  Cliente bit NOT NULL,
  Centro int NOT NULL,
  PDF image,
  ImpostaIVA money REAL,
  Scontrino bit NOT NULL,
  DEL bit DEFAULT 0 NOT NULL
);
CREATE TABLE Ferie (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  dal datetime NOT NULL,
  al datetime NOT NULL,
  [check] bit NOT NULL,
  tipo int NOT NULL,
  idUt int NOT NULL,
  ultdate datetime
);
CREATE TABLE fiches (
  id INTEGER PRIMARY KEY AUTOINCREMENT,
  idCliente int NOT NULL,
  dataAggiunta datetime NOT NULL,
  idCentro int NOT NULL,
  n int NOT NULL,
  idAcq int NOT NULL
);
CREATE TABLE fiches_default (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  idTr int NOT NULL,
  idPr int NOT NULL
);
CREATE TABLE fiches_ogg (
  id INTEGER PRIMARY KEY AUTOINCREMENT,
  idfiches int NOT NULL,
  idogg int NOT NULL,
  tipo int NOT NULL,
  qta int NOT NULL,
  idpromo int NOT NULL,
  blog nvarchar(4000) COLLATE NOCASE,
  idOp int NOT NULL
);
CREATE TABLE file_cliente (
  id INTEGER PRIMARY KEY AUTOINCREMENT,
  nomefile nvarchar(500) COLLATE NOCASE NOT NULL,
  idCl int NOT NULL,
  bytefile image
);
CREATE TABLE Fornitore (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  Nome nvarchar(255) COLLATE NOCASE NOT NULL,
  Piva nvarchar(20) COLLATE NOCASE NOT NULL,
  Paese nvarchar(100) COLLATE NOCASE NOT NULL,
  Città nvarchar(100) COLLATE NOCASE NOT NULL,
  Indirizzo nvarchar(255) COLLATE NOCASE NOT NULL,
  Provincia nvarchar(50) COLLATE NOCASE NOT NULL,
  CAP nvarchar(10) COLLATE NOCASE NOT NULL,
  Telefono nvarchar(50) COLLATE NOCASE NOT NULL,
  Cellulare nvarchar(50) COLLATE NOCASE NOT NULL,
  Fax nvarchar(50) COLLATE NOCASE NOT NULL,
  Email nvarchar(255) COLLATE NOCASE NOT NULL,
  Referente nvarchar(255) COLLATE NOCASE NOT NULL,
  Centro int NOT NULL,
  CF nvarchar(20) COLLATE NOCASE NOT NULL,
  DEL bit NOT NULL,
  Note nvarchar(4000) COLLATE NOCASE,
  InvioDef int NOT NULL
);
CREATE TABLE gdpr (
  testo ntext COLLATE NOCASE
);
CREATE TABLE HighlightedCells (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  [value] nvarchar(255) COLLATE NOCASE NOT NULL,
  [row] int NOT NULL,
  [column] int NOT NULL,
  [type] int NOT NULL
);
CREATE TABLE impegni (
  id INTEGER PRIMARY KEY AUTOINCREMENT,
  impegno nvarchar(4000) COLLATE NOCASE NOT NULL,
  data datetime NOT NULL,
  eseguito bit NOT NULL,
  centro int NOT NULL
);
CREATE TABLE Impostazioni (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  Logo image,
  Nome nvarchar(255) COLLATE NOCASE NOT NULL,
  PIVA nvarchar(20) COLLATE NOCASE NOT NULL,
  DoBackup bit NOT NULL,
  ColorTheme int,
  Apertura int,
  Chiusura int,
  IVA numeric REAL(5,2),
  SimboloValuta nvarchar(10) COLLATE NOCASE,
  InvioDefault int,
  MessaggioDefault nvarchar(4000) COLLATE NOCASE,
  EmailComp nvarchar(255) COLLATE NOCASE,
  PasswordComp nvarchar(255) COLLATE NOCASE,
  SMTPServerComp nvarchar(255) COLLATE NOCASE,
  SMTPPortComp nvarchar(10) COLLATE NOCASE,
  DataInvioComp datetime,
  ServizioComp bit,
  SSLComp bit,
  TipoSMS int,
  IntestazioneRA nvarchar(4000) COLLATE NOCASE,
  TestoMarketing nvarchar(4000) COLLATE NOCASE,
  OggMailMarketing nvarchar(255) COLLATE NOCASE,
  PortaAmicoEnabled bit,
  DisStampFisc bit,
  GuadagnaPunti numeric REAL(18,2),
  GuadagnaPremio int,
  PuntiAttivo bit,
  Periodicità bit,
  PerioDal datetime,
  PerioAl datetime,
  PuntiSMSEnabled bit,
  PuntiSMSText nvarchar(4000) COLLATE NOCASE,
  COM nvarchar(20) COLLATE NOCASE,
  CarScarAutomatico bit,
  AvvioRapido bit,
  SkipIntro bit,
  VisualMode int,
  AccessLogo bit,
  LogoW int,
  LogoH int,
  remUser nvarchar(255) COLLATE NOCASE,
  remPass nvarchar(255) COLLATE NOCASE,
  showMex1 bit,
  showMex2 bit,
  BackupEnabled bit,
  BackupData datetime,
  BackupPath nvarchar(500) COLLATE NOCASE,
  BackupPathDefault bit,
  FiltroTrattamento bit,
  FiltroCabine bit,
  FiltroMacchinari bit,
  AnotherApp bit,
  AskSearchApp bit,
  Check4Imp bit,
  CatTrattFilter bit,
  AllowMultiApp bit,
  DelApp bit,
  rapp nvarchar(255) COLLATE NOCASE,
  logoact bit,
  RemAppText nvarchar(4000) COLLATE NOCASE,
  RemAppAct bit,
  RemAppOre int,
  couponText nvarchar(4000) COLLATE NOCASE,
  couponOgg nvarchar(255) COLLATE NOCASE,
  moduloMagActive bit,
  moduloMagText nvarchar(4000) COLLATE NOCASE,
  moduloMagTipoInvio int,
  radioIncassi int,
  radioTrVen int,
  visNews bit,
  dataImpPN datetime,
  OrdPNdesc bit,
  prefIVAProd int,
  allProdButton bit,
  ContaIncQuad bit,
  InvioRegText nvarchar(4000) COLLATE NOCASE,
  InvioRegDef int,
  oggCompleanno nvarchar(255) COLLATE NOCASE,
  domenicaCheck bit,
  SmsGatewayAct bit,
  GatewaySmsIP nvarchar(255) COLLATE NOCASE,
  colorCustomTratt bit,
  customColor1 int,
  customColor2 int,
  nOpen nvarchar(255) COLLATE NOCASE,
  vjkt nvarchar(255) COLLATE NOCASE,
  credenzialiInviate bit,
  xvjx nvarchar(255) COLLATE NOCASE,
  backupCloud bit,
  NonMostrareAvvCloud bit,
  pianoconticheck1 bit,
  pianoconticheck2 bit,
  pnPren bit,
  opSwitch int,
  conteggioSaldi int,
  dilataRighe bit,
  giorniValOp int,
  fatturePath nvarchar(500) COLLATE NOCASE,
  invertiClienti bit,
  facsimilefattura bit,
  notificaAvvisiApp bit,
  scontomax_prodotti int,
  giorniPrimaComplex int,
  idCentro int NOT NULL,
  NotifyService bit,
  mittentesms nvarchar(255) COLLATE NOCASE,
  scontrino_piva nvarchar(255) COLLATE NOCASE,
  scontrino_mexpie nvarchar(4000) COLLATE NOCASE,
  fiches_printOp bit,
  domenicacheck2 bit,
  formatoFatt int,
  initialNfatt int,
  regimeForfettario bit,
  borsellino_conferma bit,
  fattEleRegime int,
  fattElePiva nvarchar(255) COLLATE NOCASE,
  fattEleState bit,
  fattElePath nvarchar(500) COLLATE NOCASE,
  incSenzaLegApp bit,
  riepApp_paperSizeEnabled bit,
  riepApp_papersizeWidth int,
  riepApp_papersizeHeight int,
  riepApp_sizeFont int,
  maximizeFormEnabled bit,
  cf nvarchar(255) COLLATE NOCASE,
  cancIncLogica bit,
  visDelAll bit,
  nRicevutaAutomatico bit,
  hideTotOp bit,
  hideDelOp bit,
  hideTotGestPag bit,
  hideCheckFriend bit,
  scontoInRiga bit,
  fontSize_fattura int,
  caricoMarcaDaBollo bit,
  tipoStampaRiepApp int,
  ipOrMac int,
  venerdìCheck bit,
  mercoledìCheck bit,
  venerdì2Check bit,
  typeCustomColor int,
  creaFattCheck bit,
  creaScontrCheck bit,
  _redimComboAppCheck bit,
  subnet nvarchar(255) COLLATE NOCASE,
  MultiAppSameParameter bit,
  showNewIncMenu bit,
  showNewClMenu bit,
  visProBono bit,
  showNewBorsMenu bit,
  rivNome nvarchar(255) COLLATE NOCASE,
  rivTelefono nvarchar(255) COLLATE NOCASE,
  rivEmail nvarchar(255) COLLATE NOCASE,
  rivSitoWeb nvarchar(255) COLLATE NOCASE,
  rivIndirizzo nvarchar(255) COLLATE NOCASE,
  rivPrezziLink nvarchar(255) COLLATE NOCASE,
  rivFbPage nvarchar(255) COLLATE NOCASE,
  rivPsw nvarchar(255) COLLATE NOCASE,
  visLogoHome bit,
  formatoStampaNonFiscale nvarchar(255) COLLATE NOCASE,
  xScontrNonFisc float,
  cassaAutomaticaPath nvarchar(500) COLLATE NOCASE,
  tipoInvioPromemoria int,
  promemoriaDalle int,
  promemoriaAlle int,
  notRestorePuntiFedelta bit,
  hideIVAFattNonFisc bit,
  allegatoMarketing nvarchar(500) COLLATE NOCASE,
  StampaSaldoPuntiScontrinoFiscale bit,
  dayAbilitatiPromemoriaApp ntext COLLATE NOCASE,
  gdprFile image,
  delayTimbro int,
  Ver int
);
CREATE TABLE impostazioni_aliquote (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  aliquota numeric REAL(5,2) NOT NULL,
  reparto int NOT NULL
);
CREATE TABLE impostazioni_colonne (
  gestvenduto nvarchar(4000) COLLATE NOCASE DEFAULT '' NOT NULL
);
CREATE TABLE incentivi (
  id INTEGER PRIMARY KEY AUTOINCREMENT,
  tipo int NOT NULL,
  incentivo numeric REAL(18,2) NOT NULL,
  idOgg int NOT NULL
);
CREATE TABLE incentiviMov (
  id INTEGER PRIMARY KEY AUTOINCREMENT,
  totale money REAL NOT NULL,
  percentuale int NOT NULL,
  val money REAL NOT NULL,
  idAcq int NOT NULL,
  liquidato bit NOT NULL,
  idOp int NOT NULL,
  tipo int NOT NULL,
  idOgg int NOT NULL,
  IDliquidazione int
);
CREATE TABLE liquidazioni (
  id INTEGER PRIMARY KEY AUTOINCREMENT,
  idUt int NOT NULL,
  data datetime NOT NULL,
  totale money REAL NOT NULL
);
CREATE TABLE log_probono (
  id INTEGER PRIMARY KEY AUTOINCREMENT,
  inOut int NOT NULL,
  idCliente int,
  [value] money REAL NOT NULL,
  data datetime NOT NULL,
  note nvarchar(4000) COLLATE NOCASE
);
CREATE TABLE logBorsellino (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  tipo int NOT NULL,
  amount money REAL NOT NULL,
  testo nvarchar(4000) COLLATE NOCASE,
  idBorsellino int NOT NULL,
  centro int NOT NULL
);
CREATE TABLE LogInvii (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  Data datetime NOT NULL,
  ID_Cliente int NOT NULL,
  Tipo nvarchar(50) COLLATE NOCASE NOT NULL,
  modulo int NOT NULL,
  info nvarchar(4000) COLLATE NOCASE,
  dest nvarchar(255) COLLATE NOCASE
);
CREATE TABLE Macchinario (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  Nome nvarchar(255) COLLATE NOCASE NOT NULL,
  DEL bit NOT NULL,
  tipoUt int NOT NULL,
  idUt int NOT NULL
);
CREATE TABLE maccSpecial (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  idTr int NOT NULL,
  idMacc int NOT NULL,
  [min] int NOT NULL,
  minString nvarchar(255) COLLATE NOCASE
);
CREATE TABLE Movimento (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  Tipo int NOT NULL,
  Data datetime NOT NULL,
  Movimento int NOT NULL,
  Operazione nvarchar(4000) COLLATE NOCASE NOT NULL,
  Entrata money REAL NOT NULL,
  Uscita money REAL NOT NULL,
  Saldo money REAL NOT NULL,
  idIncasso int NOT NULL,
  CoB int NOT NULL,
  sCassa money REAL NOT NULL,
  sBanca money REAL NOT NULL,
  sTotale money REAL NOT NULL,
  cf int,
  Prenotazioni money REAL NOT NULL,
  nRic nvarchar(50) COLLATE NOCASE,
  Cliente nvarchar(255) COLLATE NOCASE,
  idBors int,
  movFin bit NOT NULL,
  centro int NOT NULL,
  DEL bit DEFAULT 0 NOT NULL
);
CREATE TABLE MovMag (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  Data datetime NOT NULL,
  InOut bit NOT NULL,
  Causale nvarchar(255) COLLATE NOCASE,
  Q int NOT NULL,
  Prodotto int NOT NULL,
  prezzo money REAL
);
CREATE TABLE movPunti (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  punti numeric REAL(18,2) NOT NULL,
  data datetime NOT NULL,
  cliente int NOT NULL,
  idAcq nvarchar(50) COLLATE NOCASE
);
CREATE TABLE nonPresentato (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  idApp int NOT NULL,
  cliente nvarchar(255) COLLATE NOCASE,
  data datetime NOT NULL,
  trattamento nvarchar(255) COLLATE NOCASE,
  idCliente int NOT NULL,
  centro int NOT NULL
);
CREATE TABLE Permessi (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  Planner bit NOT NULL,
  Trattamenti bit NOT NULL,
  Prodotti bit NOT NULL,
  ID_Utente int NOT NULL,
  Vendite bit NOT NULL,
  Risorse bit NOT NULL,
  Crescita bit NOT NULL,
  PrimaNota bit NOT NULL,
  incassi bit NOT NULL,
  gestVenduto bit NOT NULL,
  gestPagCl bit NOT NULL,
  fornitori bit NOT NULL,
  preventivi bit NOT NULL
);
CREATE TABLE PianoDeiConti (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  Testo nvarchar(255) COLLATE NOCASE NOT NULL,
  Tipo int NOT NULL,
  DEL bit NOT NULL,
  LANG int NOT NULL,
  Saldo money REAL NOT NULL,
  Modificabile bit NOT NULL,
  AttPass int,
  CoB int,
  centro int
);
CREATE TABLE PortaAmico (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  idCl int NOT NULL,
  idClPre int NOT NULL,
  Premio bit NOT NULL,
  centro int NOT NULL
);
CREATE TABLE preventivi (
  id INTEGER PRIMARY KEY AUTOINCREMENT,
  data datetime NOT NULL,
  cliente int NOT NULL,
  nPreventivo nvarchar(50) COLLATE NOCASE NOT NULL,
  note nvarchar(4000) COLLATE NOCASE DEFAULT '' NOT NULL,
  tot money REAL NOT NULL,
  sconto money REAL NOT NULL
);
CREATE TABLE preventivi_elemento (
  id INTEGER PRIMARY KEY AUTOINCREMENT,
  testo nvarchar(4000) COLLATE NOCASE NOT NULL,
  importo money REAL NOT NULL,
  id_prev int NOT NULL
);
CREATE TABLE prodottiConsigliati (
  id INTEGER PRIMARY KEY AUTOINCREMENT,
  idcliente int NOT NULL,
  prodotto nvarchar(4000) COLLATE NOCASE,
  prodotto_acquistati nvarchar(4000) COLLATE NOCASE,
  prodotto_consegnati nvarchar(4000) COLLATE NOCASE,
  data datetime NOT NULL,
  note nvarchar(4000) COLLATE NOCASE,
  operatore int NOT NULL
);
CREATE TABLE Prodotto (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  Codice nvarchar(50) COLLATE NOCASE,
  Descrizione nvarchar(255) COLLATE NOCASE NOT NULL,
  ID_Fornitore int,
  Prezzo money REAL NOT NULL,
  Quantità int DEFAULT 0 NOT NULL,
  UM nvarchar(20) COLLATE NOCASE,
  PrezzoVendita money REAL,
  Minimo int,
  Utilizzo bit,
  Centro int NOT NULL,
  DEL bit DEFAULT 0 NOT NULL,
  aliquota numeric REAL(5,2),
  codbarre nvarchar(100) COLLATE NOCASE,
  scontomax int DEFAULT 100,
  messMag nvarchar(4000) COLLATE NOCASE,
  qtaMag int
);
CREATE TABLE progrFattura (
  id INTEGER PRIMARY KEY AUTOINCREMENT,
  num int NOT NULL,
  anno int NOT NULL,
  idAcq int NOT NULL,
  centro int NOT NULL
);
CREATE TABLE Promo (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  Nome nvarchar(255) COLLATE NOCASE NOT NULL,
  Descrizione nvarchar(4000) COLLATE NOCASE NOT NULL,
  Validità1 datetime NOT NULL,
  Validità2 datetime NOT NULL,
  Prezzo money REAL NOT NULL,
  Centro int NOT NULL,
  DEL bit NOT NULL,
  SempreValida bit NOT NULL,
  scontomax int DEFAULT 100 NOT NULL
);
CREATE TABLE Promo_Ogg (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  ID_Promo int NOT NULL,
  ID_Oggetto int NOT NULL,
  Prodotto bit NOT NULL,
  Qta int NOT NULL
);
CREATE TABLE razze (
  id INTEGER PRIMARY KEY AUTOINCREMENT,
  nome nvarchar(100) COLLATE NOCASE NOT NULL,
  DEL bit DEFAULT 0 NOT NULL
);
CREATE TABLE regali (
  id INTEGER PRIMARY KEY AUTOINCREMENT,
  idRegala int NOT NULL,
  idRiceve int NOT NULL,
  tratt int NOT NULL,
  data datetime NOT NULL,
  ass bit NOT NULL,
  idAcq int NOT NULL,
  idApp int NOT NULL,
  centro int NOT NULL
);
CREATE TABLE RegistroUtilizzoCoupon (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  cliente int NOT NULL,
  idacq int NOT NULL,
  idcoupon int NOT NULL,
  data datetime NOT NULL,
  centro int NOT NULL
);
CREATE TABLE scontoCliente (
  id INTEGER PRIMARY KEY AUTOINCREMENT,
  idCliente int NOT NULL,
  trattamento int NOT NULL,
  prezzo money REAL NOT NULL
);
CREATE TABLE sfumaturaCapelli (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  Nome nvarchar(100) COLLATE NOCASE NOT NULL,
  Codice nvarchar(50) COLLATE NOCASE NOT NULL
);
CREATE TABLE Timbrature (
  id INTEGER PRIMARY KEY AUTOINCREMENT,
  id_operatore int NOT NULL,
  startTime datetime,
  endTime datetime,
  delay int,
  storico nvarchar(4000) COLLATE NOCASE
);
CREATE TABLE tratt_razza (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  tratt int NOT NULL,
  razza int NOT NULL
);
CREATE TABLE Trattamento (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  Nome nvarchar(255) COLLATE NOCASE NOT NULL,
  Categoria int NOT NULL,
  Durata int NOT NULL,
  Prezzo money REAL NOT NULL,
  ItemPrenotabili int NOT NULL,
  Centro int NOT NULL,
  DEL bit NOT NULL,
  Version int NOT NULL,
  LANG int,
  Macc int,
  AssMacc bit,
  ACR nvarchar(50) COLLATE NOCASE,
  idUt nvarchar(20) COLLATE NOCASE,
  Super bit,
  Color nvarchar(20) COLLATE NOCASE,
  idMacc int,
  cab int,
  [type] int,
  scontomax int DEFAULT 100,
  hide bit DEFAULT 0 NOT NULL
);
CREATE TABLE Turni (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  da datetime NOT NULL,
  a datetime NOT NULL,
  tipo int NOT NULL,
  idUt int NOT NULL,
  [day] int NOT NULL,
  Rientro bit NOT NULL,
  unaTantum bit NOT NULL,
  dataUnaT datetime
);
CREATE TABLE ut_tr (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  idOp int NOT NULL,
  idTr int NOT NULL
);
CREATE TABLE Utenti (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  Nome nvarchar(100) COLLATE NOCASE NOT NULL,
  Cognome nvarchar(100) COLLATE NOCASE NOT NULL,
  DataNascita datetime NOT NULL,
  Sesso nvarchar(10) COLLATE NOCASE NOT NULL,
  Cellulare nvarchar(50) COLLATE NOCASE NOT NULL,
  Telefono nvarchar(50) COLLATE NOCASE NOT NULL,
  Email nvarchar(255) COLLATE NOCASE NOT NULL,
  Indirizzo nvarchar(255) COLLATE NOCASE NOT NULL,
  Città nvarchar(100) COLLATE NOCASE NOT NULL,
  Provincia nvarchar(50) COLLATE NOCASE NOT NULL,
  CAP nvarchar(10) COLLATE NOCASE NOT NULL,
  Username nvarchar(100) COLLATE NOCASE,
  Pass nvarchar(100) COLLATE NOCASE NOT NULL,
  Note nvarchar(4000) COLLATE NOCASE DEFAULT '' NOT NULL,
  CategoriaAccount int NOT NULL,
  CodiceCentro int NOT NULL,
  DEL bit NOT NULL,
  visFriendPay bit,
  hide bit,
  DataEl datetime,
  pin nvarchar(20) COLLATE NOCASE
);
CREATE TABLE valutazioni (
  id INTEGER PRIMARY KEY AUTOINCREMENT,
  idApp int NOT NULL
);
CREATE TABLE ValutazioniOnline (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  idcliente int NOT NULL,
  idtratt int NOT NULL,
  val int NOT NULL,
  blog nvarchar(4000) COLLATE NOCASE,
  idOp int NOT NULL
);
CREATE TABLE version (
  v nvarchar(50) COLLATE NOCASE NOT NULL
);

-- Rows for the first start: version, centre 1, the administrator (admin/admin), settings of centre 1,
-- the base accounts, the single rows that the code only updates, treatments after the demo range (1860).
INSERT INTO version (v) VALUES ('1.0.0.0');
INSERT INTO Centro (ID, CodiceCentro, Indirizzo, Provincia, Città, CAP, Civico, Telefono1, Telefono2, Email, DEL, Paese) VALUES (1, 'SEDE', '', '', '', '', '', '', '', '', 0, '');
INSERT INTO Utenti (ID, Nome, Cognome, DataNascita, Sesso, Cellulare, Telefono, Email, Indirizzo, Città, Provincia, CAP, Username, Pass, Note, CategoriaAccount, CodiceCentro, DEL, visFriendPay, hide) VALUES (1, 'Admin', '', '1900-01-01 00:00:00', 'M', '', '', '', '', '', '', '', 'admin', 'admin', '', 2, 1, 0, 0, 0);
INSERT INTO Impostazioni (idCentro, Nome, PIVA, DoBackup, IVA, Apertura, Chiusura, ColorTheme, SimboloValuta, Ver, fontSize_fattura) VALUES (1, '', '', 0, 22, 8, 20, -5526613, '€', 0, 11);
INSERT INTO PianoDeiConti (ID, Testo, Tipo, DEL, LANG, Saldo, Modificabile, AttPass, CoB, centro) VALUES
  (1, 'Vendita trattamenti, prodotti e promo', 0, 0, 0, 0, 0, 0, 0, 1),
  (6, 'Cassa', 2, 0, 0, 0, 0, 0, 1, 1),
  (7, 'Banca', 2, 0, 0, 0, 0, 0, 2, 1),
  (8, 'Inizializzazione Cassa/Banca', 0, 0, 0, 0, 0, 0, 0, 1);
INSERT INTO impostazioni_colonne (gestvenduto) VALUES ('Dettagli;10;DataVendita;15;Trattamento;25;EffPren;25;note;25;');
INSERT INTO gdpr (testo) VALUES ('');
INSERT INTO sqlite_sequence (name, seq) VALUES ('Trattamento', 1860);

-- JalvofenBD: schema and first-run rows for prjCtrlActivos (001 and 004).
-- Plain T-SQL in GO-separated batches (GO alone on a line ends a batch); run it inside the target
-- database (the connection's Initial Catalog), not against master.
--
-- Keys: a column the code always supplies (MAX(id)+1 or a number it owns) is a plain int PRIMARY KEY;
-- a column the code leaves out of its INSERTs is IDENTITY(1,1). In tblBien, tblArea, tblDescripcion,
-- tblMarca, tblModelo and tblFuncionarios the code does both: most INSERTs leave the id out, some
-- (MAX(id)+1, restores from a backup sheet, INSERT INTO tblBien SELECT * FROM tblBienBaja) supply it,
-- so those ids are IDENTITY columns that must also take an explicit value.
-- Tables without an id in the code have no key. Text is nvarchar, pictures/files varbinary(max).
-- The tables of 004's business layer (prjNegocios) follow the 001 tables.


-- Column order as the backup export names it (ID, EMPRESA, SOCIEDAD SAP); empEmpresa is the one-column catalog name.
CREATE TABLE dbo.[tblEmpresa] (
    [idEmpresa] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [NombreEmpresa] nvarchar(255),
    [SociedadSAP] nvarchar(50),
    [empEmpresa] nvarchar(255)
);

-- idUnidadNegocio, NombreUN, idEmpresa first (positional export).
CREATE TABLE dbo.[tblUnidadNegocio] (
    [idUnidadNegocio] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [NombreUN] nvarchar(255),
    [idEmpresa] int,
    [CBSAP] nvarchar(50),
    [isBodega] bit DEFAULT 0,
    [Exportar] bit DEFAULT 0,
    [idPerfil] int
);

-- Column order as the backup export names it (ID, CLASE DE ACTIVO, CODIGO SAP); cacClaseActivo is the one-column catalog name.
CREATE TABLE dbo.[tblClaseActivo] (
    [idClaseActivo] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [NombreCA] nvarchar(255),
    [CodigoSAP] int,
    [cacClaseActivo] nvarchar(255)
);

-- idTipoActivo, NombreTA, idClaseActivo first (positional export). AvisoGerente and ForzarResguardo are read with CInt into a CheckState, so 0/1 int.
CREATE TABLE dbo.[tblTipoActivo] (
    [idTipoActivo] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [NombreTA] nvarchar(255),
    [idClaseActivo] int,
    [AvisoGerente] int,
    [ForzarResguardo] int,
    [idperfil] int
);

CREATE TABLE dbo.[tblTipoPropiedad] (
    [idTipoPropiedad] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [NombreTP] nvarchar(255)
);

CREATE TABLE dbo.[tblRegion] (
    [idRegion] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [NombreRegion] nvarchar(255)
);

CREATE TABLE dbo.[tblUbicacion] (
    [idUbicacion] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [NombreUbicacion] nvarchar(255),
    [idRegion] int,
    [ubiUbicacion] nvarchar(255)
);

CREATE TABLE dbo.[tblEdificio] (
    [idEdificio] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [NombreEdificio] nvarchar(255),
    [idUbicacion] int,
    [idUN] int,
    [ed_Edificio] nvarchar(255)
);

CREATE TABLE dbo.[tblPiso] (
    [idPiso] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [NombrePiso] nvarchar(255),
    [idEdificio] int,
    [ps_piso] nvarchar(255)
);

-- idArea, NombreArea first: frmCrearCatalogoMobile.ArchivosTXT exports SELECT * by position. areArea is the one-column catalog name frmCatGen and the import use.
CREATE TABLE dbo.[tblArea] (
    [idArea] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [NombreArea] nvarchar(255),
    [areArea] nvarchar(255)
);

CREATE TABLE dbo.[tblCentroCostos] (
    [idCentroCostos] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [NombreCC] nvarchar(255),
    [CodigoSAPCC] nvarchar(50),
    [idUnidadNegocio] int,
    [LineaNegocio] nvarchar(255)
);

CREATE TABLE dbo.[tblEstacion] (
    [idEstacion] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [NombreEstacion] nvarchar(255)
);

CREATE TABLE dbo.[tblDescripcion] (
    [idDescripcion] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [NombreDescripcion] nvarchar(255)
);

-- idMarca, NombreMarca first (positional export); marMarca is the one-column catalog name.
CREATE TABLE dbo.[tblMarca] (
    [idMarca] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [NombreMarca] nvarchar(255),
    [marMarca] nvarchar(255)
);

CREATE TABLE dbo.[tblModelo] (
    [idModelo] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [NombreModelo] nvarchar(255)
);

-- Column order as the backup export names it; the flags are read straight into CheckBox.Checked.
CREATE TABLE dbo.[tblTipoSalida] (
    [idTipoSalida] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [TipoSalida] nvarchar(255),
    [CambiaUN] bit DEFAULT 0,
    [Factura] bit DEFAULT 0,
    [Deshabilita] bit DEFAULT 0,
    [Proveedor] bit DEFAULT 0,
    [CambiaUbi] bit DEFAULT 0,
    [bloqueado] int
);

CREATE TABLE dbo.[tblTipoBaja] (
    [idTipoBaja] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [TipoBaja] nvarchar(255)
);

CREATE TABLE dbo.[tblStatusBaja] (
    [stbStatusBaja] nvarchar(100),
    [stbStatusBajaDesc] nvarchar(255)
);

-- One-column catalogs rebuilt from the asset register by the import (INSERT with the name column only).
CREATE TABLE dbo.[tblCategEq] (
    [CategEquipo] nvarchar(255)
);

CREATE TABLE dbo.[tblClaveRegion] (
    [creClaveRegion] nvarchar(255)
);

CREATE TABLE dbo.[tblEdoConserv] (
    [edoEdoConserv] nvarchar(255)
);

CREATE TABLE dbo.[tblPuesto] (
    [puePuesto] nvarchar(255)
);

CREATE TABLE dbo.[tblStatusActivo] (
    [staStatusActivo] nvarchar(255)
);

CREATE TABLE dbo.[tblTipoConcil] (
    [ticTipoConcil] nvarchar(255)
);

CREATE TABLE dbo.[tblTipoDep] (
    [tidTipoDep] nvarchar(255)
);

CREATE TABLE dbo.[tblTipoEqpmto] (
    [TipoEqmto] nvarchar(255)
);

CREATE TABLE dbo.[tblTipoUsuario] (
    [tiuTipoUsuario] nvarchar(255)
);

-- The asset register. Column order matters: tblBienBaja and tblBienDup repeat it exactly (rows are copied with SELECT *), the SELECT * exports read it, and it follows the column lists of the bulk INSERTs.
-- bieIdBien: most INSERTs leave it out; frmBienesNew, frmBienesAltasMasivas, frmCrearCatalogoMobile.Carga and frmCancelarFolios (INSERT ... SELECT * FROM tblBienBaja) supply it.
CREATE TABLE dbo.[tblBien] (
    [bieIdBien] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [bieC_Cons_Original] nvarchar(50),
    [bieC_Cia] int,
    [bieC_No_Activo_SOLOMON] nvarchar(50),
    [bieC_Fecha_Adquisicion] datetime,
    [bieC_CentroCostos] nvarchar(50),
    [bieC_Codigo_Equipo] nvarchar(100),
    [bieC_Serie] nvarchar(100),
    [bieC_Status_Baja] nvarchar(50),
    [bieC_Fecha_Baja] datetime,
    [bieC_Factura] nvarchar(50),
    [bieC_Meses_de_Vida] int,
    [bieC_Status_Activo] nvarchar(50),
    [bieC_Tipo_Dep] nvarchar(50),
    [bieC_Fecha_Inicio_Dep] datetime,
    [bieC_Porc_Dep] decimal(18,2),
    [bieC_Clase_Activo] int,
    [bieC_MOI] decimal(18,2),
    [bieC_Dep_Mens] decimal(18,2),
    [bieC_Dep_Anual] decimal(18,2),
    [bieC_Dep_Acumulada] decimal(18,2),
    [bieC_Valor_Libros] decimal(18,2),
    [bieCN_Tipo_Concil] int,
    [bieF_Cons] int,
    [bieF_Fecha_Inventario] datetime,
    [bieF_Nombre_Usuario] nvarchar(255),
    [bieF_Puesto] nvarchar(255),
    [bieF_Area] int,
    [bieF_Empresa] nvarchar(255),
    [bieF_Ubicacion] nvarchar(255),
    [bieF_Clave_Region] nvarchar(50),
    [bieF_No_Edificio] nvarchar(50),
    [bieF_Piso] int,
    [bieF_Centro_Costos] int,
    [bieF_No_Empleado] nvarchar(50),
    [bieF_No_Extension] nvarchar(50),
    [bieF_No_Estacion] int,
    [bieF_Placa_Anterior] nvarchar(100),
    [bieF_Etiq_Provisional] nvarchar(100),
    [bieF_Tag] nvarchar(100),
    [bieF_Descripcion] int,
    [bieF_Marca] int,
    [bieF_Modelo] int,
    [bieF_Estado_Conserv] nvarchar(50),
    [bieF_Tipo_Usuario] nvarchar(50),
    [bieF_Observ] nvarchar(max),
    [bieF_No_Folio_Resguardo] nvarchar(50),
    [bieF_Restringido] bit,
    [bieF_TipoEqmto] nvarchar(100),
    [bieC_IniGtia] datetime,
    [bieC_FinGtia] datetime,
    [bieC_Fecha1] datetime,
    [bieC_Fecha2] datetime,
    [bieC_Var1] nvarchar(255),
    [bieC_Var2] nvarchar(255),
    [bieC_bigint1] bigint,
    [bieC_bigint2] bigint,
    [bieC_Num1] float,
    [bieC_Num2] float,
    [bieC_TipoPersonal] nvarchar(100),
    [bieC_Asignacion] nvarchar(100),
    [bieC_Periodo] nvarchar(50),
    [bieC_Mail] nvarchar(255),
    [bieC_Sucursal] nvarchar(255),
    [bieC_CartaFirmada] bit,
    [bieC_ConciliadoPrivemex] nvarchar(50),
    [bieC_NomJefeInm] nvarchar(255),
    [bieC_PuestoJefeInm] nvarchar(255),
    [bieC_ObservacionesInventario] nvarchar(max),
    [bieC_EtiquetaAnt] nvarchar(100),
    [bieC_UnidadNegocio] nvarchar(255),
    [bieC_FechaAlta] datetime,
    [bieC_DescripcionCategoria] nvarchar(255),
    [bieC_Responsable] nvarchar(255),
    [bieC_NoActivo] bigint,
    [bieC_CostoBase] decimal(18,2),
    [bieC_DeprecAFecha] decimal(18,2),
    [bieF_Tipo_Propiedad] int,
    [bieF_Tipo_Activo] int,
    [bieF_OrdenCompra] bigint,
    [SOC_SAP] nvarchar(50),
    [bienImagen] nvarchar(255)
);

-- Assets taken out of service: same columns, same order as tblBien; bieIdBien keeps the asset's id.
CREATE TABLE dbo.[tblBienBaja] (
    [bieIdBien] int NOT NULL PRIMARY KEY,
    [bieC_Cons_Original] nvarchar(50),
    [bieC_Cia] int,
    [bieC_No_Activo_SOLOMON] nvarchar(50),
    [bieC_Fecha_Adquisicion] datetime,
    [bieC_CentroCostos] nvarchar(50),
    [bieC_Codigo_Equipo] nvarchar(100),
    [bieC_Serie] nvarchar(100),
    [bieC_Status_Baja] nvarchar(50),
    [bieC_Fecha_Baja] datetime,
    [bieC_Factura] nvarchar(50),
    [bieC_Meses_de_Vida] int,
    [bieC_Status_Activo] nvarchar(50),
    [bieC_Tipo_Dep] nvarchar(50),
    [bieC_Fecha_Inicio_Dep] datetime,
    [bieC_Porc_Dep] decimal(18,2),
    [bieC_Clase_Activo] int,
    [bieC_MOI] decimal(18,2),
    [bieC_Dep_Mens] decimal(18,2),
    [bieC_Dep_Anual] decimal(18,2),
    [bieC_Dep_Acumulada] decimal(18,2),
    [bieC_Valor_Libros] decimal(18,2),
    [bieCN_Tipo_Concil] int,
    [bieF_Cons] int,
    [bieF_Fecha_Inventario] datetime,
    [bieF_Nombre_Usuario] nvarchar(255),
    [bieF_Puesto] nvarchar(255),
    [bieF_Area] int,
    [bieF_Empresa] nvarchar(255),
    [bieF_Ubicacion] nvarchar(255),
    [bieF_Clave_Region] nvarchar(50),
    [bieF_No_Edificio] nvarchar(50),
    [bieF_Piso] int,
    [bieF_Centro_Costos] int,
    [bieF_No_Empleado] nvarchar(50),
    [bieF_No_Extension] nvarchar(50),
    [bieF_No_Estacion] int,
    [bieF_Placa_Anterior] nvarchar(100),
    [bieF_Etiq_Provisional] nvarchar(100),
    [bieF_Tag] nvarchar(100),
    [bieF_Descripcion] int,
    [bieF_Marca] int,
    [bieF_Modelo] int,
    [bieF_Estado_Conserv] nvarchar(50),
    [bieF_Tipo_Usuario] nvarchar(50),
    [bieF_Observ] nvarchar(max),
    [bieF_No_Folio_Resguardo] nvarchar(50),
    [bieF_Restringido] bit,
    [bieF_TipoEqmto] nvarchar(100),
    [bieC_IniGtia] datetime,
    [bieC_FinGtia] datetime,
    [bieC_Fecha1] datetime,
    [bieC_Fecha2] datetime,
    [bieC_Var1] nvarchar(255),
    [bieC_Var2] nvarchar(255),
    [bieC_bigint1] bigint,
    [bieC_bigint2] bigint,
    [bieC_Num1] float,
    [bieC_Num2] float,
    [bieC_TipoPersonal] nvarchar(100),
    [bieC_Asignacion] nvarchar(100),
    [bieC_Periodo] nvarchar(50),
    [bieC_Mail] nvarchar(255),
    [bieC_Sucursal] nvarchar(255),
    [bieC_CartaFirmada] bit,
    [bieC_ConciliadoPrivemex] nvarchar(50),
    [bieC_NomJefeInm] nvarchar(255),
    [bieC_PuestoJefeInm] nvarchar(255),
    [bieC_ObservacionesInventario] nvarchar(max),
    [bieC_EtiquetaAnt] nvarchar(100),
    [bieC_UnidadNegocio] nvarchar(255),
    [bieC_FechaAlta] datetime,
    [bieC_DescripcionCategoria] nvarchar(255),
    [bieC_Responsable] nvarchar(255),
    [bieC_NoActivo] bigint,
    [bieC_CostoBase] decimal(18,2),
    [bieC_DeprecAFecha] decimal(18,2),
    [bieF_Tipo_Propiedad] int,
    [bieF_Tipo_Activo] int,
    [bieF_OrdenCompra] bigint,
    [SOC_SAP] nvarchar(50),
    [bienImagen] nvarchar(255)
);

-- Copies of assets found duplicated (INSERT INTO tblBienDup SELECT * FROM tblBien): same columns, same order as tblBien; a tag may be copied more than once, so no key.
CREATE TABLE dbo.[tblBienDup] (
    [bieIdBien] int,
    [bieC_Cons_Original] nvarchar(50),
    [bieC_Cia] int,
    [bieC_No_Activo_SOLOMON] nvarchar(50),
    [bieC_Fecha_Adquisicion] datetime,
    [bieC_CentroCostos] nvarchar(50),
    [bieC_Codigo_Equipo] nvarchar(100),
    [bieC_Serie] nvarchar(100),
    [bieC_Status_Baja] nvarchar(50),
    [bieC_Fecha_Baja] datetime,
    [bieC_Factura] nvarchar(50),
    [bieC_Meses_de_Vida] int,
    [bieC_Status_Activo] nvarchar(50),
    [bieC_Tipo_Dep] nvarchar(50),
    [bieC_Fecha_Inicio_Dep] datetime,
    [bieC_Porc_Dep] decimal(18,2),
    [bieC_Clase_Activo] int,
    [bieC_MOI] decimal(18,2),
    [bieC_Dep_Mens] decimal(18,2),
    [bieC_Dep_Anual] decimal(18,2),
    [bieC_Dep_Acumulada] decimal(18,2),
    [bieC_Valor_Libros] decimal(18,2),
    [bieCN_Tipo_Concil] int,
    [bieF_Cons] int,
    [bieF_Fecha_Inventario] datetime,
    [bieF_Nombre_Usuario] nvarchar(255),
    [bieF_Puesto] nvarchar(255),
    [bieF_Area] int,
    [bieF_Empresa] nvarchar(255),
    [bieF_Ubicacion] nvarchar(255),
    [bieF_Clave_Region] nvarchar(50),
    [bieF_No_Edificio] nvarchar(50),
    [bieF_Piso] int,
    [bieF_Centro_Costos] int,
    [bieF_No_Empleado] nvarchar(50),
    [bieF_No_Extension] nvarchar(50),
    [bieF_No_Estacion] int,
    [bieF_Placa_Anterior] nvarchar(100),
    [bieF_Etiq_Provisional] nvarchar(100),
    [bieF_Tag] nvarchar(100),
    [bieF_Descripcion] int,
    [bieF_Marca] int,
    [bieF_Modelo] int,
    [bieF_Estado_Conserv] nvarchar(50),
    [bieF_Tipo_Usuario] nvarchar(50),
    [bieF_Observ] nvarchar(max),
    [bieF_No_Folio_Resguardo] nvarchar(50),
    [bieF_Restringido] bit,
    [bieF_TipoEqmto] nvarchar(100),
    [bieC_IniGtia] datetime,
    [bieC_FinGtia] datetime,
    [bieC_Fecha1] datetime,
    [bieC_Fecha2] datetime,
    [bieC_Var1] nvarchar(255),
    [bieC_Var2] nvarchar(255),
    [bieC_bigint1] bigint,
    [bieC_bigint2] bigint,
    [bieC_Num1] float,
    [bieC_Num2] float,
    [bieC_TipoPersonal] nvarchar(100),
    [bieC_Asignacion] nvarchar(100),
    [bieC_Periodo] nvarchar(50),
    [bieC_Mail] nvarchar(255),
    [bieC_Sucursal] nvarchar(255),
    [bieC_CartaFirmada] bit,
    [bieC_ConciliadoPrivemex] nvarchar(50),
    [bieC_NomJefeInm] nvarchar(255),
    [bieC_PuestoJefeInm] nvarchar(255),
    [bieC_ObservacionesInventario] nvarchar(max),
    [bieC_EtiquetaAnt] nvarchar(100),
    [bieC_UnidadNegocio] nvarchar(255),
    [bieC_FechaAlta] datetime,
    [bieC_DescripcionCategoria] nvarchar(255),
    [bieC_Responsable] nvarchar(255),
    [bieC_NoActivo] bigint,
    [bieC_CostoBase] decimal(18,2),
    [bieC_DeprecAFecha] decimal(18,2),
    [bieF_Tipo_Propiedad] int,
    [bieF_Tipo_Activo] int,
    [bieF_OrdenCompra] bigint,
    [SOC_SAP] nvarchar(50),
    [bienImagen] nvarchar(255)
);

-- Employees. Column order as the INSERTs list it: the folio printouts read SELECT * by position (2 name, 3 post, 4 extension, 8 mail).
-- funImagen holds a file path. unpermiso holds the WHERE clause (on NombreUN) of the units the employee may query.
-- funId: frmEmpleados relies on the automatic id; frmCrearCatalogoMobile.NuevosCatalogos and the imports supply MAX(funId)+1.
CREATE TABLE dbo.[tblFuncionarios] (
    [funId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [funNo_Empleado] nvarchar(50),
    [funNombre_Usuario] nvarchar(255),
    [funPuesto] nvarchar(255),
    [funExtension] nvarchar(50),
    [funEstacion] nvarchar(50),
    [funImagen] nvarchar(255),
    [funTag] nvarchar(100),
    [fun_mail] nvarchar(255),
    [bloqueado] int,
    [unpermiso] nvarchar(max)
);

CREATE TABLE dbo.[tblFuncSistemas] (
    [funId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [funNo_Empleado] nvarchar(50),
    [funNombre_Usuario] nvarchar(255),
    [funPuesto] nvarchar(255),
    [funExtension] nvarchar(50),
    [funEstacion] nvarchar(50),
    [funImagen] nvarchar(255),
    [funTag] nvarchar(100),
    [fun_mail] nvarchar(255)
);

CREATE TABLE dbo.[tblPerfiles] (
    [idPerfil] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Nombre] nvarchar(255),
    [Perfil] nvarchar(max),
    [idtp] int
);

-- Permission tree: perNombre "Group - Item" hangs Item under the row named Group, which must come earlier by orden. perId is supplied by the code.
CREATE TABLE dbo.[tblPermisos] (
    [perId] int NOT NULL PRIMARY KEY,
    [perNombre] nvarchar(255),
    [perDescripcion] nvarchar(255),
    [orden] int
);

-- Logins: one row per user name and business unit. usuId is always supplied as MAX(usuId)+1.
-- usuPermisos and tblPerfiles.Perfil hold the permitted tblPermisos.perId values joined with "/" (frmPermisosEx).
CREATE TABLE dbo.[tblUsuarios] (
    [usuId] int NOT NULL PRIMARY KEY,
    [usuNombre] nvarchar(100),
    [usuPass] nvarchar(100),
    [usuIdFunc] int,
    [usuPermisos] nvarchar(max),
    [idUnidadNegocio] int,
    [idperfil] int
);

CREATE TABLE dbo.[tblconfiguraciones] (
    [tipo] nvarchar(100),
    [valor] nvarchar(max)
);

-- Asset movements (entradas y salidas), one row per asset and folio; Folio is computed by the code. notas is what frmConfigDB's update button adds.
CREATE TABLE dbo.[tblES] (
    [Folio] int,
    [idBien] int,
    [ispendiente] bit,
    [istransito] bit,
    [iscompleto] bit,
    [isfacturado] bit,
    [iscambiofolio] bit,
    [iscancelado] bit,
    [idPisoS] int,
    [idUNS] int,
    [idUNE] int,
    [idResponsable] int,
    [idTipoSalida] int,
    [feReg] datetime,
    [fePendiente] datetime,
    [feTransito] datetime,
    [feCompleto] datetime,
    [fePermisoProv] datetime,
    [folioAnt] int,
    [idRespCF] int,
    [idRespC] int,
    [entrega] nvarchar(255),
    [detalles] nvarchar(max),
    [firmasol] nvarchar(255),
    [firmapen] nvarchar(255),
    [firmaadmin] nvarchar(255),
    [firmavigs] nvarchar(255),
    [firmavige] nvarchar(255),
    [notas] varchar(250),
    [Departamento] nvarchar(255),
    [orden] nvarchar(100)
);

-- Custody receipts; Doc holds the signed PDF.
CREATE TABLE dbo.[tblResguardos] (
    [id_Resguardo] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [folio] int,
    [Tipo] nvarchar(50),
    [Fecha_ini] datetime,
    [Fecha_fin] datetime,
    [Firmado] int,
    [id_funcionario] int,
    [activo] int,
    [idunres] int,
    [Doc] varbinary(max)
);

-- Systems custody receipts; Doc holds the signed PDF.
CREATE TABLE dbo.[tblResguardos_sis] (
    [Id_Resguardo] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Fecha_ini] datetime,
    [Firmado] int,
    [Activo] int,
    [Doc] varbinary(max)
);

CREATE TABLE dbo.[tbldetalles_res] (
    [idFolio] int,
    [idbien] int,
    [iscancelado] bit DEFAULT 0,
    [idgen] int,
    [idcancel] int
);

-- Files attached to a movement folio; idrepofolios is the folio number, supplied by the code.
CREATE TABLE dbo.[tblrepofolios] (
    [idrepofolios] int NOT NULL PRIMARY KEY,
    [archivo] varbinary(max),
    [ubicacion] nvarchar(255),
    [descripcion] nvarchar(255),
    [extension] nvarchar(50)
);

CREATE TABLE dbo.[tblDuplicados] (
    [idDuplicados] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [TAG] nvarchar(100),
    [idUnidadNegocio] int,
    [fecha] datetime,
    [idUNRegistrado] int,
    [isatendido] bit,
    [isaplicado] bit,
    [idresponsable] int,
    [iddup] int
);

-- Detected changes: COLUMNA names the tblBien column that Aplicar sets to NUEVO; FECHA is the day (one row a tag a day).
CREATE TABLE dbo.[tblInsidencias] (
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [TAG] nvarchar(100),
    [COLUMNA] nvarchar(100),
    [ANTERIOR] nvarchar(255),
    [NUEVO] nvarchar(255),
    [FECHA] date,
    [ISREALIZADO] bit DEFAULT 0,
    [IDRESP] int,
    [IDAUTH] int,
    [IDUN] int,
    [Tipo] nvarchar(50),
    [Descripcion] nvarchar(max)
);

-- Inventory readings from the handhelds. frmInventarios reads SELECT * and takes column 7 as the Encontrado check box, so Encontrado sits eighth.
CREATE TABLE dbo.[tblInv] (
    [Tag] nvarchar(100),
    [Usuario] nvarchar(255),
    [Area] nvarchar(255),
    [Descripcion] nvarchar(255),
    [Marca] nvarchar(255),
    [Serie] nvarchar(100),
    [Modelo] nvarchar(255),
    [Encontrado] bit,
    [Fecha] datetime,
    [status] int
);

-- RFID gate log. Both INSERTs give 22 positional values in this order; regDate is compared with yyyy/MM/dd text, so it is text.
CREATE TABLE dbo.[tblregistro] (
    [regTag] nvarchar(100),
    [regDetalle] nvarchar(255),
    [regMarca] nvarchar(255),
    [regModelo] nvarchar(255),
    [regNoSerie] nvarchar(100),
    [regUsuarioAsignado] nvarchar(255),
    [regArea] nvarchar(255),
    [regUbicacion] nvarchar(255),
    [regCodigoEquipo] nvarchar(100),
    [regFactura] nvarchar(50),
    [regNoEdificio] nvarchar(50),
    [regNoPiso] nvarchar(50),
    [regFechaAdquisicion] nvarchar(50),
    [regStatus] nvarchar(50),
    [regDate] nvarchar(50),
    [regTime] nvarchar(50),
    [regIP] nvarchar(50),
    [regAnt] nvarchar(100),
    [regUbic] nvarchar(255),
    [regResting] nvarchar(50),
    [regsts] nvarchar(50),
    [regnom] nvarchar(255)
);

CREATE TABLE dbo.[tblLog] (
    [fecha] datetime,
    [tipo] nvarchar(255),
    [usuario] nvarchar(255)
);

CREATE TABLE dbo.[tblloglogin] (
    [iduser] int,
    [idun] int,
    [fecha] datetime
);

-- Change log of assets shown by logCambios; nothing in the code writes it.
CREATE TABLE dbo.[tbllogcambios] (
    [idbien] int,
    [campo] nvarchar(255),
    [anterior] nvarchar(255),
    [nuevo] nvarchar(255),
    [fecha] datetime,
    [idResponsable] int
);

-- Asset registrations counted by frmReporteInventarios; nothing in the code writes it.
CREATE TABLE dbo.[tblLogAlta] (
    [idlog] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [tag] nvarchar(100),
    [idun] int,
    [fecha] datetime
);

-- Mail log shown by frmReenviomail (columns as it reads them).
CREATE TABLE dbo.[tblcorreos] (
    [idcorreo] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [asunto] nvarchar(255),
    [paras] nvarchar(max),
    [saludo] nvarchar(255),
    [mensaje] nvarchar(max),
    [de] nvarchar(255),
    [nombre] nvarchar(255),
    [puesto] nvarchar(255),
    [tabla] nvarchar(max),
    [comentarios] nvarchar(max),
    [fecha] datetime
);

CREATE TABLE dbo.[tbltermino] (
    [idUN] int,
    [idArea] int,
    [fecha_inicio] datetime,
    [fecha_fin] datetime
);

-- One row per month: frmInventarios' monthly summary lists DISTINCT months from it.
CREATE TABLE dbo.[tblmes] (
    [feReg] datetime
);

-- Only exported with SELECT * by frmConfigDB's backup; the code names no column.
CREATE TABLE dbo.[tblEntSal] (
    [idEntSal] int IDENTITY(1,1) NOT NULL PRIMARY KEY
);

-- Only exported with SELECT * by frmConfigDB's backup; the code names no column.
CREATE TABLE dbo.[tblLogs] (
    [idLogs] int IDENTITY(1,1) NOT NULL PRIMARY KEY
);

-- Only exported with SELECT * by frmConfigDB's backup; the code names no column.
CREATE TABLE dbo.[tblMisInv] (
    [idMisInv] int IDENTITY(1,1) NOT NULL PRIMARY KEY
);

-- Spare parts. The INSERTs leave estado_ref and disponible out and the lists filter on estado_ref = 0 / disponible = 0, hence the defaults.
CREATE TABLE dbo.[tblRefacciones] (
    [idrefacciones] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [clave] nvarchar(100),
    [idDescripcion] int,
    [idLinea] int,
    [idModelo] int,
    [llevaSerie] int,
    [fecha_entrada] datetime,
    [isnew] bit,
    [estado] nvarchar(100),
    [idcondicion] int,
    [no_inventario] nvarchar(100),
    [idalmacen] int,
    [fecha_inventario] datetime,
    [serie] nvarchar(100),
    [cantidad] int,
    [almacen] int,
    [idrel] int,
    [aviso] nvarchar(100),
    [motivo] nvarchar(255),
    [estado_ref] int DEFAULT 0,
    [disponible] int DEFAULT 0,
    [alm_secundario] int,
    [idasignado] int,
    [isimport] bit,
    [fecha_baja] datetime,
    [acta_baja] nvarchar(100),
    [detalles_baja] nvarchar(max),
    [Observaciones] nvarchar(max)
);

-- frmagregaRefaccion reads SELECT * as 8 positional fields: 1 linea, 2 descripcion, 3 marca, 4 modelo, 7 modelo_terminal.
-- llevaserie is written as 1/0, compared with =1/=0 and read back as text holding "rue": bit.
CREATE TABLE dbo.[tblrelacion] (
    [clave] nvarchar(100),
    [linea] nvarchar(255),
    [descripcion] nvarchar(255),
    [marca] nvarchar(255),
    [modelo] nvarchar(255),
    [llevaserie] bit,
    [idrelacion] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [modelo_terminal] nvarchar(255)
);

CREATE TABLE dbo.[tblbmc] (
    [idbmc] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [clave1] nvarchar(100),
    [clave2] nvarchar(100),
    [clavecom] nvarchar(100),
    [clavesub] nvarchar(100),
    [componente] nvarchar(255),
    [subcomponente] nvarchar(255)
);

CREATE TABLE dbo.[tblLineas] (
    [idLineas] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [nombre_linea] nvarchar(255)
);

CREATE TABLE dbo.[tblMarcas_ref] (
    [idmarcas_ref] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [nombre_marca_ref] nvarchar(255)
);

CREATE TABLE dbo.[tblmodelos_Ref] (
    [idmodelos_ref] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [nombre_modelo_ref] nvarchar(255),
    [idmarca_ref] int
);

CREATE TABLE dbo.[tblDescripcion_Ref] (
    [idDescripcion] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [NombreDescripcion] nvarchar(255)
);

CREATE TABLE dbo.[tblCondiciones] (
    [idcondiciones] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [nombre_condicion] nvarchar(255),
    [nuevo] nvarchar(50)
);

CREATE TABLE dbo.[tblConceptos_salidas] (
    [idConceptos_salidas] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [nombre_concepto_salida] nvarchar(255)
);

CREATE TABLE dbo.[tblEmpresas_entrega] (
    [idEmpresas_entrega] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [nombre_empresa_entrega] nvarchar(255)
);

CREATE TABLE dbo.[tblPasillos] (
    [idpasillos] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [nombre_pasillo] nvarchar(255)
);

CREATE TABLE dbo.[tblPosiciones] (
    [idposiciones] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [nombre] nvarchar(255),
    [idpasillo] int
);

-- MANTENIMIENTO is 0/1 and read as text containing "1", so int.
CREATE TABLE dbo.[tblorigenes] (
    [idorigenes] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [nombre_origen] nvarchar(255),
    [ZONA] nvarchar(255),
    [RESPONSABLE] nvarchar(255),
    [CORREO] nvarchar(255),
    [MANTENIMIENTO] int
);

CREATE TABLE dbo.[tblreparadores] (
    [idreparador] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [nombre] nvarchar(255),
    [activo] int
);

CREATE TABLE dbo.[tblnuevaentrada] (
    [idnuevaentrada] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [guia] nvarchar(100),
    [idempresa] int,
    [idorigen] int,
    [fecha] datetime,
    [fecha_apertura] datetime,
    [estado] int,
    [finalizado] int
);

CREATE TABLE dbo.[tbldetalles_guia] (
    [iddetalles_guia] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [idref] int,
    [identrada] int,
    [guia] nvarchar(100),
    [cantidad] int,
    [fecha] datetime,
    [responsable] int,
    [cerrado] nvarchar(50),
    [aviso_entrada] nvarchar(100),
    [motivo_entrada] nvarchar(255),
    [Condicion_Entrada] nvarchar(255)
);

CREATE TABLE dbo.[tblProvisional] (
    [idprovisional] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [clave] nvarchar(100),
    [inventario] nvarchar(100),
    [descripcion] nvarchar(255),
    [marca] nvarchar(255),
    [modelo] nvarchar(255),
    [serie] nvarchar(100),
    [condicion] nvarchar(255),
    [observaciones] nvarchar(max),
    [idlinea] int,
    [iddescripcion] int,
    [idmarca] int,
    [idmodelo] int,
    [idcondicion] int,
    [pasillo] nvarchar(255),
    [posicion] nvarchar(255),
    [idpasillo] int,
    [idPosicion] int,
    [motivo] nvarchar(255),
    [esnueva] nvarchar(50),
    [llevaserie] nvarchar(50),
    [idrelacion] int,
    [actualiza] nvarchar(50),
    [cerrado] nvarchar(50),
    [aviso] nvarchar(100),
    [guia] nvarchar(100),
    [linea] nvarchar(255),
    [cantidad] nvarchar(50),
    [status] int
);

CREATE TABLE dbo.[tblProvisionalog] (
    [idprovisional] int,
    [clave] nvarchar(100),
    [inventario] nvarchar(100),
    [descripcion] nvarchar(255),
    [marca] nvarchar(255),
    [modelo] nvarchar(255),
    [serie] nvarchar(100),
    [condicion] nvarchar(255),
    [observaciones] nvarchar(max),
    [idlinea] int,
    [iddescripcion] int,
    [idmarca] int,
    [idmodelo] int,
    [idcondicion] int,
    [pasillo] nvarchar(255),
    [posicion] nvarchar(255),
    [idpasillo] int,
    [motivo] nvarchar(255),
    [esnueva] nvarchar(50),
    [llevaserie] nvarchar(50),
    [idrelacion] int,
    [actualiza] nvarchar(50),
    [cerrado] nvarchar(50),
    [aviso] nvarchar(100),
    [guia] nvarchar(100),
    [linea] nvarchar(255),
    [cantidad] nvarchar(50),
    [idposicion] int,
    [status] int
);

CREATE TABLE dbo.[tblSolicitudes_Ref] (
    [idSolicitudes_Ref] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [idRef_recomendada] int,
    [idRef_asignada] int,
    [cant] int,
    [cant_original] int,
    [linea] nvarchar(255),
    [descripcion] nvarchar(255),
    [clave1] nvarchar(100),
    [clave2] nvarchar(100),
    [motivo] nvarchar(255),
    [comentarios] nvarchar(max),
    [estado] int,
    [estado_maquina] nvarchar(100),
    [idresp] int,
    [idDestino] int,
    [cual] int,
    [Fecha_Registro] datetime,
    [fecha_Asignacion] datetime,
    [fecha_cancelacion] datetime,
    [motivo_cancelacion] nvarchar(255),
    [idcancel] int,
    [Folio_Laboratorio] int,
    [Correos_Enviados] nvarchar(max)
);

CREATE TABLE dbo.[tblSalidas_salas] (
    [folio] int,
    [idrefa] int,
    [idsolicitud] int,
    [iddestino] int,
    [idempresa] int,
    [guia] nvarchar(100),
    [fecha] datetime,
    [motivo] nvarchar(255),
    [comentarios] nvarchar(max),
    [idcondicion_salida] int,
    [isbaja] bit DEFAULT 0,
    [iscancel] bit DEFAULT 0
);

CREATE TABLE dbo.[tblsalidas_manto_ref] (
    [idsalidas_manto_ref] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [folio] int,
    [folio_registro] int,
    [idref] int,
    [idrepara] int,
    [iddestino] int,
    [idresp] int,
    [idcondicion] int,
    [motivo] int,
    [comentarios] nvarchar(max),
    [estado] int,
    [fecha_salida] datetime,
    [fecha_entrega] datetime,
    [fecha_regreso] datetime,
    [recibe] nvarchar(255),
    [idcondicion_regreso] int,
    [comentarios_recepcion] nvarchar(max),
    [fecha_cancelacion] datetime,
    [motivo_cancelacion] nvarchar(255),
    [guia] nvarchar(100)
);

CREATE TABLE dbo.[tblLogRefacciones] (
    [idlogrefacciones] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [idrefaccion] int,
    [identrada] int,
    [iddetalles] int,
    [fecha] datetime,
    [cambio] nvarchar(255),
    [campo] nvarchar(255),
    [dato_anterior] nvarchar(255),
    [dato_nuevo] nvarchar(255),
    [valor] nvarchar(255),
    [aplicada] int
);

CREATE TABLE dbo.[tblconversion] (
    [idconversion] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [idref] int,
    [idrel] int,
    [idrelant] int,
    [idsol] int,
    [fecha] datetime,
    [motivo] nvarchar(255),
    [estado] int
);

CREATE TABLE dbo.[tblcambiosol] (
    [idsol] int,
    [idrefant] int,
    [idrefnew] int,
    [iduser] int,
    [motivo_cambio] nvarchar(255),
    [fecha_registro] datetime
);

CREATE TABLE dbo.[tblrefinci] (
    [idrefinci] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [idref] int,
    [iddato] int,
    [Campo] nvarchar(255),
    [DatoAnterior] nvarchar(255),
    [Datonuevo] nvarchar(255),
    [Observaciones] nvarchar(max),
    [idusr] int,
    [idusa] int,
    [fecha_registro] datetime
);

CREATE TABLE dbo.[tblnoinv] (
    [Folio_n] int,
    [inventario] nvarchar(100),
    [Cantidad] int,
    [Linea] nvarchar(255),
    [Descripcion] nvarchar(255),
    [Marca] nvarchar(255),
    [Modelo] nvarchar(255),
    [Serie] nvarchar(100),
    [Motivo] nvarchar(255),
    [fecha] datetime
);

CREATE TABLE dbo.[tblnoinvref] (
    [Folio_n] int,
    [inventario] nvarchar(100),
    [Cantidad] int,
    [Linea] nvarchar(255),
    [Descripcion] nvarchar(255),
    [Marca] nvarchar(255),
    [Modelo] nvarchar(255),
    [Serie] nvarchar(100),
    [Motivo] nvarchar(255),
    [fecha] datetime
);

-- idDatosInv comes back through OUTPUT inserted.idDatosInv.
CREATE TABLE dbo.[tblDatosInv] (
    [idDatosInv] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [descripcion] nvarchar(255),
    [fechaInicio] datetime,
    [estatus] int,
    [noRefacciones] int
);

CREATE TABLE dbo.[tblRefInv] (
    [idref] int,
    [folio] int,
    [leido] int
);

-- Spare-part inventory headers; the INSERT leaves folio out, so it is the identity.
CREATE TABLE dbo.[tblrefCabInv] (
    [folio] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [motivo] nvarchar(255),
    [limite] datetime,
    [creado] datetime,
    [usuario] int,
    [totalRefacciones] int
);

CREATE TABLE dbo.[tbl_clientes] (
    [idclientes] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Nombre_Comercial] nvarchar(255),
    [Nombre] nvarchar(255),
    [Razon] nvarchar(255),
    [RFC] nvarchar(50),
    [Pais] nvarchar(100),
    [Estado] nvarchar(100),
    [Municipio] nvarchar(100),
    [CP] nvarchar(50),
    [idgiro] int,
    [Estado_cliente] nvarchar(50)
);

CREATE TABLE dbo.[tbl_contactos] (
    [idcontactos] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [idcliente] int,
    [Nombre] nvarchar(255),
    [Celular] nvarchar(50),
    [Telefono] nvarchar(50),
    [Extension] nvarchar(50),
    [Correo] nvarchar(255),
    [Empresa] nvarchar(255),
    [Puesto] nvarchar(255),
    [Rol_contacto] nvarchar(100)
);

CREATE TABLE dbo.[tbl_Direcciones] (
    [idDirecciones] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Pais] nvarchar(100),
    [Estado] nvarchar(100),
    [Municipio] nvarchar(100),
    [Direccion] nvarchar(255),
    [CP] nvarchar(50),
    [Telefono] nvarchar(50),
    [idcliente] int,
    [Descripcion] nvarchar(255),
    [Contacto] nvarchar(255)
);

CREATE TABLE dbo.[tbl_giros] (
    [idgiros] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Giro] nvarchar(255)
);

CREATE TABLE dbo.[tbl_proyectos] (
    [idproyectos] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [idcliente] int,
    [iduser] int,
    [Nombre] nvarchar(255),
    [Descripcion] nvarchar(max),
    [Fecha_Alta] datetime,
    [Estado] nvarchar(50),
    [importancia] nvarchar(50)
);

CREATE TABLE dbo.[tbl_acuerdos] (
    [idacuerdos] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Fecha_Acuerdo] datetime,
    [iscontacto] bit,
    [idcontacto] int,
    [Descripcion_Acuerdo] nvarchar(max),
    [isproyecto] bit,
    [idproyecto] int,
    [isuser] bit,
    [iduser] int,
    [idasigna] int,
    [idcliente] int
);

CREATE TABLE dbo.[tbl_eventos] (
    [ideventos] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Fecha_Realizado] datetime,
    [iscontacto] bit,
    [idcontacto] int,
    [Evento] nvarchar(max),
    [isproyecto] bit,
    [idproyecto] int,
    [iduser] int,
    [idcliente] int,
    [Medio] nvarchar(100),
    [idasigna] int
);

CREATE TABLE dbo.[tbl_viaticos] (
    [idviaticos] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Descripcion_viaticos] nvarchar(max),
    [Asignado] nvarchar(255),
    [idcliente] int,
    [isproyecto] bit,
    [idproyecto] int,
    [Resultado] nvarchar(max),
    [idusuario] int
);

CREATE TABLE dbo.[tbl_empresasentrega] (
    [idempresasentrega] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Nombre_Empresa_Entrega] nvarchar(255),
    [telefono] nvarchar(50)
);

CREATE TABLE dbo.[tbl_tiposmcia] (
    [idtiposmcia] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Tipo] nvarchar(255),
    [islote] bit,
    [ismp] bit,
    [VentaDirecta] bit,
    [Fabricacion] bit,
    [istag] bit
);

CREATE TABLE dbo.[tbl_mercancias] (
    [idmercancias] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Nombre] nvarchar(255),
    [Descripcion] nvarchar(max),
    [Marca] nvarchar(255),
    [Modelo] nvarchar(255),
    [Serie] nvarchar(100),
    [Cantidad] int,
    [Almacen] nvarchar(255),
    [Posicion] nvarchar(255),
    [Ubicacion] nvarchar(255),
    [idtipomcia] int,
    [estado] nvarchar(50),
    [min_stock] int,
    [Precio_Compra] decimal(18,2),
    [Precio_Venta] decimal(18,2),
    [Moneda] nvarchar(50)
);

CREATE TABLE dbo.[tbl_componentes] (
    [idcomponentes] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [idmercancia_comp] int,
    [idmercancia_master] int,
    [cantidad] int
);

CREATE TABLE dbo.[tbl_softwares] (
    [idsoftwares] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Nombre] nvarchar(255),
    [Descripcion] nvarchar(max),
    [Precio] decimal(18,2),
    [moneda] nvarchar(50)
);

CREATE TABLE dbo.[tbl_cotizaciones] (
    [idcotizacion] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Nombre] nvarchar(255),
    [Marca] nvarchar(255),
    [Modelo] nvarchar(255),
    [Descripcion] nvarchar(max),
    [idsoftware] int,
    [idproducto] int,
    [idlicencia] int,
    [estado] int,
    [cantidad] int,
    [PrecioUnitario] decimal(18,2),
    [moneda] nvarchar(50),
    [PrecioTotal] decimal(18,2),
    [Cambio] nvarchar(50),
    [idproyecto] int,
    [folio] int,
    [fecha] datetime,
    [idcontacto] int
);

-- Files attached to ERP records; archivo holds the file bytes.
CREATE TABLE dbo.[tbl_repositorio] (
    [idrepositorio] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [archivo] varbinary(max),
    [idlink] int,
    [ubicacion] nvarchar(255),
    [descripcion] nvarchar(255),
    [extension] nvarchar(50),
    [tipo] int
);

-- Tables of 004's business layer (prjNegocios).
CREATE TABLE dbo.CategoBienes (catIdCat int IDENTITY(1,1) PRIMARY KEY, catCatDesc varchar(100));
CREATE TABLE dbo.EstadoBien (estIdEstado int IDENTITY(1,1) PRIMARY KEY, estDescEstado varchar(100), estInactivaBien bit);
CREATE TABLE dbo.Observaciones (obsIdObser int IDENTITY(1,1) PRIMARY KEY, obsDetalleObs varchar(max));
CREATE TABLE dbo.Colores (colId int IDENTITY(1,1) PRIMARY KEY, colColor varchar(100));
CREATE TABLE dbo.Materiales (matId int IDENTITY(1,1) PRIMARY KEY, matMaterial varchar(100));
CREATE TABLE dbo.Equipos (equId int IDENTITY(1,1) PRIMARY KEY, equEquipo varchar(100));
CREATE TABLE dbo.Puestos (pstId int IDENTITY(1,1) PRIMARY KEY, pstPuesto varchar(100));
CREATE TABLE dbo.MotivosCambioEstado (motIdMotCambio int IDENTITY(1,1) PRIMARY KEY, motDescMotCambio varchar(100), motActivo bit);
CREATE TABLE dbo.Bienes (bieIdBien int IDENTITY(1,1) PRIMARY KEY, bieIdCat int, bieIdMarca int, bieIdEstado int, bieIdObser int, bieBienDesc varchar(200), bieModelo varchar(100), bieNumSerie varchar(100), bieColor varchar(100), bieMaterial varchar(100), bieClave varchar(50), bieCBGobierno varchar(50), bieCBDependencia varchar(50), bieFechaIngreso datetime, bieDisponible bit, bieActivo bit, bieImpreso bit, bieUbicacion int, bieCosto float, bieNoCompania int, bieIdUbicacion int, biePiso varchar(50), bieCodigoEntidad varchar(50), bieCentroCostos varchar(50), bieNoActivo varchar(50), bieInventarioAnt varchar(50), bieStatusActivo int, bieActivoPadre varchar(50), bieNoFactura varchar(50), bieNoProveedor varchar(50), bieConvenioAdquisicion varchar(100), bieFechaAdquisicion datetime, bieFechaInicioDepreciacion datetime, bieTipoDepreciacion int, biePorcDepreciacion float, bieMesesVidaUtilTotal int, bieMesesAcumulados int, bieVidaMesesPorAmortizar int, bieCodigoDistribucionContable varchar(50), bieDepreciacionAcumulada float, bieDepreciacionAnioAnterior float, bieDepreciacionPeriodo float, bieValorLibros float);
CREATE TABLE dbo.Funcionarios (funIdFuncionario int IDENTITY(1,1) PRIMARY KEY, funNombre varchar(100), funApePat varchar(100), funApeMat varchar(100), funPuesto varchar(100), funClaveNomina varchar(50), funIdDepto int, funIdUbicacion int, funActivo bit);
CREATE TABLE dbo.Departamentos (depIdDepto int IDENTITY(1,1) PRIMARY KEY, depDescDepto varchar(100), depIdArea int, depIdFuncionario int, depRFID varchar(50), depActivo bit);
CREATE TABLE dbo.Organizacion (orgIdOrg int IDENTITY(1,1) PRIMARY KEY, orgDescOrg varchar(200), orgDireccion varchar(200), orgTel1 varchar(50), orgTel2 varchar(50), orgIdFuncionario int, orgNombreLogo varchar(260), orgNombreLogo2 varchar(260), orgTitulo1 varchar(200), orgTitulo2 varchar(200), orgTitulo3 varchar(200), orgTitulo4 varchar(200));
CREATE TABLE dbo.Usuarios (usrCveUsuario int IDENTITY(1,1) PRIMARY KEY, usrNombre varchar(50), usrContra varchar(50), usrIdFuncionario int, usrActivo bit);
CREATE TABLE dbo.Resguardos (resIdResguardo int IDENTITY(1,1) PRIMARY KEY, resIdFuncionario int, resDescripcion varchar(100), resEstado int, resFechaEnt datetime, resFechaRec datetime, resIdUsuarioRec int, resImpreso bit);
CREATE TABLE dbo.ResguardosDetalle (dtrIdDetResguardo int IDENTITY(1,1) PRIMARY KEY, dtrIdResguardo int, dtrIdBien int, dtrIdEstadoEnt int, dtrIdEstadoRec int, dtrAlterado bit, dtrPorAsignar bit);
CREATE TABLE dbo.Auditorias (audIdAuditoria int IDENTITY(1,1) PRIMARY KEY, audIdResguardo int, audIdObser int, audFechaAud datetime, audFechaProg datetime, audIdFun int, audIdFunRecibe int, audIdFunSolventa int, audTipo int, audEstado int, audDeSistema int, audRecurrente bit, audRealizadaMovil bit);
CREATE TABLE dbo.AuditoriasDetalle (dtanIdDetalle int IDENTITY(1,1) PRIMARY KEY, dtanIdAuditoria int, dtanIdBien int, dtanIdDetResguardo int, dtanAsignado int, dtanObservacion varchar(10), dtanSolucion varchar(10), dtanIdCategoria int, dtanCategoria varchar(100), dtanDescripcion varchar(200), dtanIdMarca int, dtanMarca varchar(100), dtanModelo varchar(100), dtanClaveRFID varchar(50), dtanIdEstadoEntrega int, dtanEstadoEntrega varchar(100), dtanIdEstadoActual int, dtanEstadoActual varchar(100), dtanIdEstado int, dtanEstado varchar(100), dtanSeleccion varchar(5), dtanSolucionado varchar(5), dtanIdDetalleResguardo int, dtanColor int);
CREATE TABLE dbo.Actas (actidActa int IDENTITY(1,1) PRIMARY KEY, actIdAuditoria int, actIdResguardo int, actIdFunc int, actIdFuncRecibe int, actIdFuncTestigo1 int, actIdFuncTestigo2 int, actCargo1 varchar(100), actCargo2 varchar(100), actCargo3 varchar(100), actCargo4 varchar(100), actDeclaracion1 varchar(max), actDeclaracion2 varchar(max), actDeclaracion3 varchar(max), actFecha datetime, actHora1 datetime, actHora2 datetime, actFolio varchar(50), actTipo int);
CREATE TABLE dbo.Lectores (lecId int IDENTITY(1,1) PRIMARY KEY, lecDescripcion varchar(100), lecIP varchar(50), lecPuerto int, lecNivel int, lecActivo bit);
CREATE TABLE dbo.Habitaciones (habId int IDENTITY(1,1) PRIMARY KEY, habHabitacion varchar(50), habIdLector int, habOcupada bit);
CREATE TABLE dbo.ServiciosH (srhId int IDENTITY(1,1) PRIMARY KEY, srhIdHabitacion int, srhIdDepartamento int, srhIdFuncionario int, srhFechaAlta datetime, srhFechaTermino datetime, srhStatus int, srhClaveRFID varchar(50));

GO

-- CargarBienes: the asset listing frmInventarios exports to the listing template. The caller drops
-- the first column and copies the next seven into columns A to G of the sheet.
CREATE PROCEDURE dbo.CargarBienes
AS
BEGIN
    SELECT tblBien.bieIdBien,
           tblBien.bieF_Tag AS TAG,
           tblDescripcion.NombreDescripcion AS Descripcion,
           tblMarca.NombreMarca AS Marca,
           tblModelo.NombreModelo AS Modelo,
           tblBien.bieC_Serie AS Serie,
           tblBien.bieF_Nombre_Usuario AS Usuario,
           tblArea.NombreArea AS Area
    FROM tblBien
    LEFT JOIN tblDescripcion ON tblDescripcion.idDescripcion = tblBien.bieF_Descripcion
    LEFT JOIN tblMarca ON tblMarca.idMarca = tblBien.bieF_Marca
    LEFT JOIN tblModelo ON tblModelo.idModelo = tblBien.bieF_Modelo
    LEFT JOIN tblArea ON tblArea.idArea = tblBien.bieF_Area
    ORDER BY tblBien.bieF_Tag
END
GO

-- ---------------------------------------------------------------- first-run rows
-- One company and one business unit (the login lists tblUnidadNegocio), its PENDIENTE cost centre
-- (where movements leave assets waiting for a location), the administrator's employee record,
-- profile and user (admin / admin) with every permission, the settings rows the code reads, and
-- the months of frmInventarios' monthly summary.
INSERT INTO dbo.tblEmpresa (NombreEmpresa, SociedadSAP, empEmpresa) VALUES ('EMPRESA', '', 'EMPRESA');
INSERT INTO dbo.tblUnidadNegocio (NombreUN, idEmpresa, CBSAP, isBodega, Exportar) VALUES ('UNIDAD PRINCIPAL', 1, '', 0, 0);
INSERT INTO dbo.tblCentroCostos (NombreCC, CodigoSAPCC, idUnidadNegocio, LineaNegocio) VALUES ('PENDIENTE', '', 1, '');
INSERT INTO dbo.tblFuncionarios (funNo_Empleado, funNombre_Usuario, funPuesto, funExtension, funEstacion, funImagen, funTag, fun_mail, bloqueado, unpermiso)
    VALUES ('1', 'ADMINISTRADOR', 'ADMINISTRADOR', '', '', '', '', 'admin@localhost', 0, ' where (NombreUN = ''UNIDAD PRINCIPAL'' )');

-- Every permission the code checks: the Tag numbers of the menu items and tool buttons, the numbers
-- provisional() passes to lfTienePermisos, and frmPermisosCrear's base set (section n at 5n-4, then
-- Crear, Modificar, Eliminar).
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (1, 'Bienes', 'Ver ventana de Bienes', 1);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (2, 'Bienes - Crear', 'Crear Bienes', 2);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (3, 'Bienes - Modificar', 'Modificar Bienes', 3);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (4, 'Bienes - Eliminar', 'Eliminar Bienes', 4);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (6, 'Area', 'Ver ventana de Area', 5);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (7, 'Area - Crear', 'Crear Area', 6);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (8, 'Area - Modificar', 'Modificar Area', 7);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (9, 'Area - Eliminar', 'Eliminar Area', 8);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (11, 'Clase de Activo', 'Ver ventana de Clase de Activo', 9);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (12, 'Clase de Activo - Crear', 'Crear Clase de Activo', 10);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (13, 'Clase de Activo - Modificar', 'Modificar Clase de Activo', 11);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (14, 'Clase de Activo - Eliminar', 'Eliminar Clase de Activo', 12);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (16, 'Clave Region', 'Ver ventana de Clave Region', 13);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (17, 'Clave Region - Crear', 'Crear Clave Region', 14);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (18, 'Clave Region - Modificar', 'Modificar Clave Region', 15);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (19, 'Clave Region - Eliminar', 'Eliminar Clave Region', 16);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (21, 'Empresa', 'Ver ventana de Empresa', 17);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (22, 'Empresa - Crear', 'Crear Empresa', 18);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (23, 'Empresa - Modificar', 'Modificar Empresa', 19);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (24, 'Empresa - Eliminar', 'Eliminar Empresa', 20);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (26, 'Estado de Conservacion', 'Ver ventana de Estado de Conservacion', 21);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (27, 'Estado de Conservacion - Crear', 'Crear Estado de Conservacion', 22);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (28, 'Estado de Conservacion - Modificar', 'Modificar Estado de Conservacion', 23);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (29, 'Estado de Conservacion - Eliminar', 'Eliminar Estado de Conservacion', 24);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (31, 'Marca', 'Ver ventana de Marca', 25);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (32, 'Marca - Crear', 'Crear Marca', 26);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (33, 'Marca - Modificar', 'Modificar Marca', 27);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (34, 'Marca - Eliminar', 'Eliminar Marca', 28);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (36, 'Estatus Activo', 'Ver ventana de Estatus Activo', 29);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (37, 'Estatus Activo - Crear', 'Crear Estatus Activo', 30);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (38, 'Estatus Activo - Modificar', 'Modificar Estatus Activo', 31);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (39, 'Estatus Activo - Eliminar', 'Eliminar Estatus Activo', 32);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (41, 'Estatus Baja', 'Ver ventana de Estatus Baja', 33);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (42, 'Estatus Baja - Crear', 'Crear Estatus Baja', 34);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (43, 'Estatus Baja - Modificar', 'Modificar Estatus Baja', 35);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (44, 'Estatus Baja - Eliminar', 'Eliminar Estatus Baja', 36);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (46, 'Tipo Conciliacion', 'Ver ventana de Tipo Conciliacion', 37);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (47, 'Tipo Conciliacion - Crear', 'Crear Tipo Conciliacion', 38);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (48, 'Tipo Conciliacion - Modificar', 'Modificar Tipo Conciliacion', 39);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (49, 'Tipo Conciliacion - Eliminar', 'Eliminar Tipo Conciliacion', 40);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (51, 'Depreciacion', 'Ver ventana de Depreciacion', 41);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (52, 'Depreciacion - Crear', 'Crear Depreciacion', 42);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (53, 'Depreciacion - Modificar', 'Modificar Depreciacion', 43);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (54, 'Depreciacion - Eliminar', 'Eliminar Depreciacion', 44);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (56, 'Tipo Usuario', 'Ver ventana de Tipo Usuario', 45);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (57, 'Tipo Usuario - Crear', 'Crear Tipo Usuario', 46);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (58, 'Tipo Usuario - Modificar', 'Modificar Tipo Usuario', 47);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (59, 'Tipo Usuario - Eliminar', 'Eliminar Tipo Usuario', 48);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (61, 'Edificios', 'Ver ventana de Edificios', 49);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (62, 'Edificios - Crear', 'Crear Edificios', 50);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (63, 'Edificios - Modificar', 'Modificar Edificios', 51);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (64, 'Edificios - Eliminar', 'Eliminar Edificios', 52);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (66, 'Pisos', 'Ver ventana de Pisos', 53);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (67, 'Pisos - Crear', 'Crear Pisos', 54);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (68, 'Pisos - Modificar', 'Modificar Pisos', 55);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (69, 'Pisos - Eliminar', 'Eliminar Pisos', 56);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (71, 'Ubicacion', 'Ver ventana de Ubicacion', 57);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (72, 'Ubicacion - Crear', 'Crear Ubicacion', 58);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (73, 'Ubicacion - Modificar', 'Modificar Ubicacion', 59);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (74, 'Ubicacion - Eliminar', 'Eliminar Ubicacion', 60);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (76, 'Categoria Equipo', 'Ver ventana de Categoria Equipo', 61);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (77, 'Categoria Equipo - Crear', 'Crear Categoria Equipo', 62);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (78, 'Categoria Equipo - Modificar', 'Modificar Categoria Equipo', 63);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (79, 'Categoria Equipo - Eliminar', 'Eliminar Categoria Equipo', 64);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (81, 'Tipo Equipamiento', 'Ver ventana de Tipo Equipamiento', 65);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (82, 'Tipo Equipamiento - Crear', 'Crear Tipo Equipamiento', 66);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (83, 'Tipo Equipamiento - Modificar', 'Modificar Tipo Equipamiento', 67);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (84, 'Tipo Equipamiento - Eliminar', 'Eliminar Tipo Equipamiento', 68);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (86, 'Puesto', 'Ver ventana de Puesto', 69);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (87, 'Puesto - Crear', 'Crear Puesto', 70);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (88, 'Puesto - Modificar', 'Modificar Puesto', 71);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (89, 'Puesto - Eliminar', 'Eliminar Puesto', 72);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (91, 'Empleados', 'Ver ventana de Empleados', 73);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (92, 'Empleados - Crear', 'Crear Empleados', 74);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (93, 'Empleados - Modificar', 'Modificar Empleados', 75);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (94, 'Empleados - Eliminar', 'Eliminar Empleados', 76);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (96, 'Usuarios', 'Ver ventana de Usuarios', 77);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (97, 'Usuarios - Crear', 'Crear Usuarios', 78);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (98, 'Usuarios - Modificar', 'Modificar Usuarios', 79);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (99, 'Usuarios - Eliminar', 'Eliminar Usuarios', 80);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (101, 'Usuarios del sistema', 'Acceso a Usuarios del sistema', 81);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (106, 'Inventarios', 'Acceso a Inventarios', 82);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (107, 'Importar BD', 'Acceso a Importar BD', 83);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (108, 'Administracion', 'Acceso a Administracion', 84);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (111, 'Sincronizar', 'Acceso a Sincronizar', 85);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (112, 'Resguardos', 'Acceso a Resguardos', 86);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (113, 'Incidencias', 'Acceso a Incidencias', 87);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (114, 'Cambios y Cancelaciones', 'Acceso a Cambios y Cancelaciones', 88);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (115, 'Entradas Vigilancia', 'Acceso a Entradas Vigilancia', 89);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (116, 'Salidas Vigilancia', 'Acceso a Salidas Vigilancia', 90);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (117, 'Permiso Salidas', 'Acceso a Permiso Salidas', 91);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (118, 'Pendientes de Ubicacion', 'Acceso a Pendientes de Ubicacion', 92);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (121, 'Registro de CB', 'Acceso a Registro de CB', 93);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (123, 'Tipo de Salida', 'Acceso a Tipo de Salida', 94);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (162, 'Tipo de Salida - Nuevo', 'Nuevo Tipo de Salida', 95);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (163, 'Tipo de Salida - Modificar', 'Modificar Tipo de Salida', 96);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (164, 'Tipo de Salida - Eliminar', 'Eliminar Tipo de Salida', 97);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (124, 'Centro de Costos', 'Acceso a Centro de Costos', 98);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (153, 'Centro de Costos - Nuevo', 'Nuevo Centro de Costos', 99);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (154, 'Centro de Costos - Modificar', 'Modificar Centro de Costos', 100);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (155, 'Centro de Costos - Eliminar', 'Eliminar Centro de Costos', 101);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (126, 'Regiones', 'Acceso a Regiones', 102);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (176, 'Regiones - Nuevo', 'Nuevo Regiones', 103);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (177, 'Regiones - Modificar', 'Modificar Regiones', 104);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (178, 'Regiones - Eliminar', 'Eliminar Regiones', 105);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (129, 'Tipo de Activo', 'Acceso a Tipo de Activo', 106);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (165, 'Tipo de Activo - Nuevo', 'Nuevo Tipo de Activo', 107);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (166, 'Tipo de Activo - Modificar', 'Modificar Tipo de Activo', 108);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (167, 'Tipo de Activo - Eliminar', 'Eliminar Tipo de Activo', 109);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (130, 'Unidad de Negocio', 'Acceso a Unidad de Negocio', 110);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (150, 'Unidad de Negocio - Nuevo', 'Nuevo Unidad de Negocio', 111);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (151, 'Unidad de Negocio - Modificar', 'Modificar Unidad de Negocio', 112);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (152, 'Unidad de Negocio - Eliminar', 'Eliminar Unidad de Negocio', 113);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (131, 'Tipo de Propiedad', 'Acceso a Tipo de Propiedad', 114);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (168, 'Tipo de Propiedad - Nuevo', 'Nuevo Tipo de Propiedad', 115);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (169, 'Tipo de Propiedad - Modificar', 'Modificar Tipo de Propiedad', 116);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (170, 'Tipo de Propiedad - Eliminar', 'Eliminar Tipo de Propiedad', 117);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (132, 'Descripcion', 'Acceso a Descripcion', 118);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (173, 'Descripcion - Nuevo', 'Nuevo Descripcion', 119);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (174, 'Descripcion - Modificar', 'Modificar Descripcion', 120);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (175, 'Descripcion - Eliminar', 'Eliminar Descripcion', 121);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (133, 'Modelo', 'Acceso a Modelo', 122);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (156, 'Modelo - Nuevo', 'Nuevo Modelo', 123);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (157, 'Modelo - Modificar', 'Modificar Modelo', 124);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (158, 'Modelo - Eliminar', 'Eliminar Modelo', 125);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (134, 'Estacion', 'Acceso a Estacion', 126);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (159, 'Estacion - Nuevo', 'Nuevo Estacion', 127);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (160, 'Estacion - Modificar', 'Modificar Estacion', 128);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (161, 'Estacion - Eliminar', 'Eliminar Estacion', 129);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (135, 'Duplicados', 'Acceso a Duplicados', 130);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (136, 'Entradas y Salidas', 'Acceso a Entradas y Salidas', 131);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (137, 'Consulta de Folios', 'Acceso a Consulta de Folios', 132);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (139, 'Unidades de Negocio Permitidas', 'Acceso a Unidades de Negocio Permitidas', 133);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (179, 'Ubicar pendientes', 'Acceso a Ubicar pendientes', 134);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (180, 'Perfiles', 'Acceso a Perfiles', 135);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (181, 'Logs de Inicios de Sesion', 'Acceso a Logs de Inicios de Sesion', 136);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (182, 'Log de Cambios de Bienes', 'Acceso a Log de Cambios de Bienes', 137);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (183, 'Disponibilidad en Almacenes', 'Acceso a Disponibilidad en Almacenes', 138);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (184, 'Refacciones', 'Acceso a Refacciones', 139);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (185, 'Inventario de Refacciones', 'Acceso a Inventario de Refacciones', 140);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (186, 'Lineas', 'Acceso a Lineas', 141);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (187, 'Marcas de Refacciones', 'Acceso a Marcas de Refacciones', 142);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (188, 'Modelos de Refacciones', 'Acceso a Modelos de Refacciones', 143);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (189, 'Cambios Pendientes', 'Acceso a Cambios Pendientes', 144);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (190, 'Empresas de Entrega', 'Acceso a Empresas de Entrega', 145);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (191, 'Condiciones', 'Acceso a Condiciones', 146);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (192, 'Conceptos', 'Acceso a Conceptos', 147);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (196, 'Salida a Salas', 'Acceso a Salida a Salas', 148);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (198, 'Pasillos', 'Acceso a Pasillos', 149);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (199, 'Posiciones', 'Acceso a Posiciones', 150);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (200, 'Empleados Resguardos', 'Acceso a Empleados Resguardos', 151);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (201, 'Resguardos de Sistemas', 'Acceso a Resguardos de Sistemas', 152);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (300, 'Descripciones de Refacciones', 'Acceso a Descripciones de Refacciones', 153);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (301, 'Refacciones Deshabilitadas', 'Acceso a Refacciones Deshabilitadas', 154);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (302, 'Relaciones', 'Acceso a Relaciones', 155);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (303, 'Relacion BMC', 'Acceso a Relacion BMC', 156);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (304, 'Salida de Refacciones', 'Acceso a Salida de Refacciones', 157);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (305, 'Origenes y Destinos', 'Acceso a Origenes y Destinos', 158);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (307, 'Refacciones sin Stock', 'Acceso a Refacciones sin Stock', 159);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (308, 'Surtido', 'Acceso a Surtido', 160);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (310, 'Entrada de Guia', 'Acceso a Entrada de Guia', 161);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (311, 'Reparacion y Mantenimiento', 'Acceso a Reparacion y Mantenimiento', 162);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (312, 'Baja de Refacciones', 'Acceso a Baja de Refacciones', 163);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (313, 'Reportes de Refacciones', 'Acceso a Reportes de Refacciones', 164);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (314, 'Generar Inventario', 'Acceso a Generar Inventario', 165);
INSERT INTO dbo.tblPermisos (perId, perNombre, perDescripcion, orden) VALUES (315, 'Registro de Guia', 'Acceso a Registro de Guia', 166);

INSERT INTO dbo.tblPerfiles (Nombre, Perfil, idtp) VALUES ('ADMINISTRADOR', '1/2/3/4/6/7/8/9/11/12/13/14/16/17/18/19/21/22/23/24/26/27/28/29/31/32/33/34/36/37/38/39/41/42/43/44/46/47/48/49/51/52/53/54/56/57/58/59/61/62/63/64/66/67/68/69/71/72/73/74/76/77/78/79/81/82/83/84/86/87/88/89/91/92/93/94/96/97/98/99/101/106/107/108/111/112/113/114/115/116/117/118/121/123/162/163/164/124/153/154/155/126/176/177/178/129/165/166/167/130/150/151/152/131/168/169/170/132/173/174/175/133/156/157/158/134/159/160/161/135/136/137/139/179/180/181/182/183/184/185/186/187/188/189/190/191/192/196/198/199/200/201/300/301/302/303/304/305/307/308/310/311/312/313/314/315', -1);
INSERT INTO dbo.tblUsuarios (usuId, usuNombre, usuPass, usuIdFunc, usuPermisos, idUnidadNegocio, idperfil)
    VALUES (1, 'admin', 'admin', 1, '1/2/3/4/6/7/8/9/11/12/13/14/16/17/18/19/21/22/23/24/26/27/28/29/31/32/33/34/36/37/38/39/41/42/43/44/46/47/48/49/51/52/53/54/56/57/58/59/61/62/63/64/66/67/68/69/71/72/73/74/76/77/78/79/81/82/83/84/86/87/88/89/91/92/93/94/96/97/98/99/101/106/107/108/111/112/113/114/115/116/117/118/121/123/162/163/164/124/153/154/155/126/176/177/178/129/165/166/167/130/150/151/152/131/168/169/170/132/173/174/175/133/156/157/158/134/159/160/161/135/136/137/139/179/180/181/182/183/184/185/186/187/188/189/190/191/192/196/198/199/200/201/300/301/302/303/304/305/307/308/310/311/312/313/314/315', 1, 1);

INSERT INTO dbo.tblconfiguraciones (tipo, valor) VALUES ('VERSION ANDROID', '1.0');
INSERT INTO dbo.tblconfiguraciones (tipo, valor) VALUES ('MAIL', 'admin@localhost');
INSERT INTO dbo.tblconfiguraciones (tipo, valor) VALUES ('MAIL2', 'admin@localhost');

INSERT INTO dbo.tblmes (feReg) VALUES ('2026-01-01T00:00:00');
INSERT INTO dbo.tblmes (feReg) VALUES ('2026-02-01T00:00:00');
INSERT INTO dbo.tblmes (feReg) VALUES ('2026-03-01T00:00:00');
INSERT INTO dbo.tblmes (feReg) VALUES ('2026-04-01T00:00:00');
INSERT INTO dbo.tblmes (feReg) VALUES ('2026-05-01T00:00:00');
INSERT INTO dbo.tblmes (feReg) VALUES ('2026-06-01T00:00:00');
INSERT INTO dbo.tblmes (feReg) VALUES ('2026-07-01T00:00:00');
INSERT INTO dbo.tblmes (feReg) VALUES ('2026-08-01T00:00:00');
INSERT INTO dbo.tblmes (feReg) VALUES ('2026-09-01T00:00:00');
INSERT INTO dbo.tblmes (feReg) VALUES ('2026-10-01T00:00:00');
INSERT INTO dbo.tblmes (feReg) VALUES ('2026-11-01T00:00:00');
INSERT INTO dbo.tblmes (feReg) VALUES ('2026-12-01T00:00:00');
GO

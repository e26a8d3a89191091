-- Esquema y datos de ejemplo del menú: solo las tablas y columnas que lee el código.
drop table if exists gui_funcionalidad, seg_perfil_funcionalidad, seg_usuario, seg_empresa, doc_documentoComentario;

-- Opciones del menú: id_funcionalidad es el padre (0 en el primer nivel); nombreControl da el color.
create table gui_funcionalidad (
    id integer primary key,
    id_funcionalidad integer not null,
    funcionalidad varchar(100) not null,
    url varchar(200) not null default '',
    nombreControl varchar(50) not null default '',
    nombreComando varchar(50) not null default '',
    esmenu integer not null default 1,
    orden integer not null,
    active integer not null default 1
);

create table seg_perfil_funcionalidad (
    id_perfil integer not null,
    id_funcionalidad integer not null,
    active integer not null default 1
);

create table seg_usuario (
    id integer primary key,
    usuario varchar(50) not null,
    id_perfil integer not null
);

create table seg_empresa (
    id_empresa varchar(10) primary key,
    usarRecordatorios integer not null
);

create table doc_documentoComentario (
    id serial primary key,
    id_empresa varchar(10) not null,
    id_usuario integer not null,
    id_usuarioOriginal integer not null,
    cerrada integer not null default 0,
    fechaRecordar_fh timestamp not null
);

insert into gui_funcionalidad (id, id_funcionalidad, funcionalidad, url, nombreControl, nombreComando, esmenu, orden, active) values
    (1, 0, 'Seguridad', '', '#3366CC', '', 1, 1, 1),
    (10, 1, 'Usuarios', '../../forms/seg/usuario.aspx', '', '', 1, 1, 1),
    (11, 1, 'Perfiles', '', '', '', 1, 2, 1),
    (110, 11, 'Perfil', '../../forms/seg/perfil.aspx', '', '', 1, 1, 1),
    (111, 11, 'Permisos', '../../forms/seg/permiso.aspx', '', '', 1, 2, 1),
    (12, 1, 'Limpiar caché', '../../forms/gui/cache.aspx', '', 'gui', 1, 3, 1),
    (13, 1, 'Bitácora', '../../forms/seg/bitacora.aspx', '', '', 0, 4, 1),
    (2, 0, 'Administración', '', '#993300', '', 1, 2, 1),
    (20, 2, 'Empresas', '../../forms/seg/empresa.aspx', '', '', 1, 1, 1),
    (3, 0, 'Documentos', '', 'verde', '', 1, 3, 1),
    (30, 3, 'Documento', '../../forms/doc/documento.aspx', '', '', 1, 1, 1),
    (31, 3, 'Archivo', '../../forms/doc/archivo.aspx', '', '', 1, 2, 0),
    (4, 0, 'Indicadores', '', '#006600', '', 1, 4, 1),
    (40, 4, 'Tablero', '../../forms/rep/tablero.aspx', '', '', 1, 1, 0);

-- Perfil 1: super administrador (appSettings idPerfilSuperAdministrador); perfil 2: usuario.
insert into seg_perfil_funcionalidad (id_perfil, id_funcionalidad, active) values
    (2, 1, 1), (2, 10, 1), (2, 11, 1), (2, 110, 1), (2, 111, 0), (2, 12, 1),
    (2, 2, 1), (2, 20, 1), (2, 3, 1), (2, 30, 1), (2, 4, 1);

insert into seg_usuario (id, usuario, id_perfil) values (1, 'admin', 1), (2, 'ana', 2), (3, 'luis', 2);

insert into seg_empresa (id_empresa, usarRecordatorios) values ('E1', 1), ('E2', 0);

insert into doc_documentoComentario (id_empresa, id_usuario, id_usuarioOriginal, cerrada, fechaRecordar_fh) values
    ('E1', 1, 2, 0, now() - interval '2 days'),
    ('E1', 1, 2, 0, now() - interval '1 day'),
    ('E1', 1, 1, 0, now() + interval '10 years'),
    ('E1', 1, 1, 1, now() - interval '3 days'),
    ('E1', 2, 3, 0, now() + interval '10 years'),
    ('E2', 3, 3, 0, now() - interval '1 day');

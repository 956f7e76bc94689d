-- JALRINIX company database: the plainest rows the program needs to run.
-- Company, one branch (01), one administrator (ADMIN) in the group ADMIN, configuration and
-- parameter rows, a few movement types, a few rows of each SAT catalogue (the codes these rows use).

-- Version of the database: must match the program's Major.Minor (007's AssemblyVersion 1.0).
INSERT INTO version (ver_may, ver_men) VALUES (1, 0);

-- Company and branch
INSERT INTO genemp (gemp_nom_fis, gemp_nom_com, gemp_cal, gemp_num_ext, gemp_num_int, gemp_col, gemp_cp, gemp_ciu, gemp_mun, gemp_est, gemp_pai, gemp_tel1, gemp_tel2, gemp_rfc, gemp_web, gemp_reg_fis)
VALUES ('EMPRESA DE PRUEBA SA DE CV', 'EMPRESA DE PRUEBA', 'AV. PRINCIPAL', '100', '', 'CENTRO', '23000', 'LA PAZ', 'LA PAZ', 'BAJA CALIFORNIA SUR', 'MEXICO', '6121234567', '', 'EKU9003173C9', '', '601');

INSERT INTO gensuc (gsuc_cod, gsuc_nom, gsuc_cal, gsuc_num_ext, gsuc_num_int, gsuc_col, gsuc_cp, gsuc_ciu, gsuc_mun, gsuc_est, gsuc_pai, gsuc_tel1, gsuc_tel2, gsuc_app_cli)
VALUES ('01', 'MATRIZ', 'AV. PRINCIPAL', '100', '', 'CENTRO', '23000', 'LA PAZ', 'LA PAZ', 'BAJA CALIFORNIA SUR', 'MEXICO', '6121234567', '', 'PUBLICO');

-- Users: a group with every right (an empty parameter string denies nothing) and its administrator.
-- The password is Core.Funciones.Seguridad.Cifrar("admin", CadenaDeSeguridad) with
-- CadenaDeSeguridad = "zenritor" (My.Resources.XmlCadenaCSP); the parameters give access to every branch
-- (NP_ALL), branch 01 at login and the group ADMIN.
INSERT INTO gengpousu (ggus_cod, ggus_nom, ggus_par) VALUES ('ADMIN', 'ADMINISTRADORES', '');
INSERT INTO genusu (gusu_cod, gusu_nom, gusu_pas, gusu_par)
VALUES ('ADMIN', 'ADMINISTRADOR', 'firou', ';SUCURSALESACCESO=NP_ALL;SUCURSALINICIO=01;GRUPOSUSUARIO=ADMIN;');

-- Taxes and exchange rates
INSERT INTO genimp (gimp_cod, gimp_fac) VALUES (0, 0), (1, 16), (2, 8);
INSERT INTO gentc (gtc_cod, gtc_nom, gtc_tc) VALUES (1, 'PESOS', 1), (2, 'DOLARES', 17.5);

-- Configuration and parameters: one row each
INSERT INTO configuracion (cfg_avi_fro, cfg_avi_hos, cfg_avi_pto, cfg_avi_ssl, cfg_avi_usu, cfg_avi_pas, cfg_avi_asu, cfg_fe_key, cfg_fe_cer, cfg_fe_pas)
VALUES ('', '127.0.0.1', 25, 0, '', '', '', '', '', '');
INSERT INTO bancfgpar (bcp_val_sal) VALUES (0);
INSERT INTO comcfgpar (ccp_mod_cos, ccp_sol_doc) VALUES (0, 0);
INSERT INTO invcfgpar (icp_val_exi, icp_per_dup, icp_per_mul, icp_con_host, icp_con_uuid, icp_cal_pre, icp_mod_cos) VALUES (0, 1, 0, '', '', 0, 1);
INSERT INTO vencfgpar (vcp_sin_pre, vcp_mod_pre, vcp_sol_ven, vcp_tel_obl, vcp_un_doc) VALUES (0, 0, 0, 0, 0);
INSERT INTO pvtacfgpar (pvcp_ini_fol, pvcp_fac_art, pvcp_uno_def, pvcp_pag_tot, pvcp_cfg_tic, pvcp_cfg_cor, pvcp_cfg_pag, pvcp_cfg_seg, pvcp_cfg_efe) VALUES (0, '', 1, 1, '', '', '', '', '');
INSERT INTO coocfgpar (cocp_clf_env, cocp_clf_rec, cocp_cfg_env, cocp_cfg_rec, cocp_cfg_sal, cocp_cfg_cor) VALUES ('', '', '', '', '', '');
INSERT INTO rescfgpar (rcp_cfg_pre, rcp_cfg_srv_tip) VALUES ('', 0);

-- Movement types (tip: 1 adds to the balance, 2 takes from it)
INSERT INTO vencfgmov (vcm_cod, vcm_nom, vcm_abr, vcm_tip, vcm_rep) VALUES (1, 'FACTURA', 'FA', 1, 0), (2, 'PAGO', 'PA', 2, 0);
INSERT INTO comcfgmov (ccm_cod, ccm_nom, ccm_abr, ccm_tip, ccm_rep) VALUES (1, 'COMPRA', 'CO', 1, 0), (2, 'PAGO', 'PA', 2, 0);
INSERT INTO invcfgmov (icm_cod, icm_nom, icm_abr, icm_tip, icm_rep) VALUES (1, 'ENTRADA', 'EN', 1, 0), (2, 'SALIDA', 'SA', 2, 0);
INSERT INTO bancfgmov (bcm_cod, bcm_nom, bcm_abr, bcm_tip, bcm_rep) VALUES (1, 'DEPOSITO', 'DE', 1, 0), (2, 'CHEQUE', 'CH', 2, 0);

-- Customer for sales to the general public (the branch's gsuc_app_cli)
INSERT INTO vencfgtip (vct_cod, vct_nom) VALUES ('01', 'GENERAL');
INSERT INTO vencfggir (vcg_cod, vcg_nom) VALUES ('01', 'GENERAL');
INSERT INTO vencli (vcli_cod, vcli_nom_fis, vcli_nom_com, vcli_cal, vcli_num_ext, vcli_num_int, vcli_col, vcli_cp, vcli_ciu, vcli_mun, vcli_est, vcli_pai, vcli_tel1, vcli_tel2, vcli_rfc, vcli_dia_cre, vcli_com, vcli_tip, vcli_gir, vcli_lis_pre, vcli_ret_isr, vcli_ret_iva, vcli_reg_fis)
VALUES ('PUBLICO', 'PUBLICO EN GENERAL', 'PUBLICO EN GENERAL', '', '', '', '', '23000', 'LA PAZ', 'LA PAZ', 'BAJA CALIFORNIA SUR', 'MEXICO', '', '', 'XAXX010101000', 0, '', '01', '01', 1, 0, 0, '616');

-- SAT catalogues: a few rows of each
INSERT INTO satregfis (srfi_cod, srfi_nom) VALUES ('601', 'General de Ley Personas Morales'), ('612', 'Personas Físicas con Actividades Empresariales y Profesionales'), ('616', 'Sin obligaciones fiscales'), ('626', 'Régimen Simplificado de Confianza');
INSERT INTO satuso (suso_cod, suso_nom) VALUES ('G01', 'Adquisición de mercancías'), ('G03', 'Gastos en general'), ('S01', 'Sin efectos fiscales'), ('CP01', 'Pagos');
INSERT INTO satforpag (sfpa_cod, sfpa_nom) VALUES ('01', 'Efectivo'), ('03', 'Transferencia electrónica de fondos'), ('04', 'Tarjeta de crédito'), ('28', 'Tarjeta de débito'), ('99', 'Por definir');
INSERT INTO satmetpag (smpa_cod, smpa_nom) VALUES ('PUE', 'Pago en una sola exhibición'), ('PPD', 'Pago en parcialidades o diferido');
INSERT INTO satmon (smon_cod, smon_nom) VALUES ('MXN', 'Peso Mexicano'), ('USD', 'Dólar americano'), ('XXX', 'Los códigos asignados para las transacciones en que intervenga ninguna moneda');
INSERT INTO sattipcom (stco_cod, stco_nom) VALUES ('I', 'Ingreso'), ('E', 'Egreso'), ('T', 'Traslado'), ('P', 'Pago');
INSERT INTO satuni (suni_cod, suni_nom) VALUES ('H87', 'Pieza'), ('E48', 'Unidad de servicio'), ('ACT', 'Actividad'), ('KGM', 'Kilogramo');
INSERT INTO satpro (spro_cod, spro_nom) VALUES ('01010101', 'No existe en el catálogo'), ('84111506', 'Servicios de facturación'), ('50121500', 'Pescado'), ('43211500', 'Computadores');
INSERT INTO satadu (sadu_cod, sadu_nom) VALUES ('01', 'ACAPULCO, ACAPULCO DE JUAREZ, GUERRERO.'), ('24', 'NUEVO LAREDO, NUEVO LAREDO, TAMAULIPAS.');
INSERT INTO satban (sban_cod, sban_nom) VALUES ('002', 'BANAMEX'), ('012', 'BBVA BANCOMER'), ('014', 'SANTANDER'), ('072', 'BANORTE');

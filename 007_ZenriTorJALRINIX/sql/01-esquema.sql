-- JALRINIX company database: schema (MariaDB / MySQL).
-- One table per Estructura of 007 (Database/Módulos/**), with the columns its Registro reads and writes.
-- Generated from the code; comprobar.py lists the SQL of the code that names no table or column here.

CREATE TABLE avisos (
  avi_cat VARCHAR(40),
  avi_cod VARCHAR(40),
  avi_con SMALLINT,
  avi_ema VARCHAR(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE banacr (
  bacr_cod VARCHAR(40) NOT NULL,
  bacr_rub VARCHAR(40),
  bacr_nom VARCHAR(255),
  bacr_cal VARCHAR(255),
  bacr_num_ext VARCHAR(255),
  bacr_num_int VARCHAR(255),
  bacr_col VARCHAR(255),
  bacr_cp VARCHAR(255),
  bacr_ciu VARCHAR(255),
  bacr_mun VARCHAR(255),
  bacr_est VARCHAR(255),
  bacr_pai VARCHAR(255),
  bacr_tel1 VARCHAR(255),
  bacr_tel2 VARCHAR(255),
  PRIMARY KEY (bacr_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE bancfgmov (
  bcm_cod SMALLINT NOT NULL,
  bcm_nom VARCHAR(255),
  bcm_abr VARCHAR(255),
  bcm_tip SMALLINT,
  bcm_rep INT,
  PRIMARY KEY (bcm_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE bancfgpar (
  bcp_val_sal SMALLINT
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE bancfgrub (
  bcr_cod VARCHAR(40) NOT NULL,
  bcr_nom VARCHAR(255),
  PRIMARY KEY (bcr_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE bancta (
  bcta_cod VARCHAR(40) NOT NULL,
  bcta_suc VARCHAR(40),
  bcta_ban VARCHAR(40),
  bcta_nom VARCHAR(255),
  bcta_cal VARCHAR(255),
  bcta_num_ext VARCHAR(255),
  bcta_num_int VARCHAR(255),
  bcta_col VARCHAR(255),
  bcta_cp VARCHAR(255),
  bcta_ciu VARCHAR(255),
  bcta_mun VARCHAR(255),
  bcta_est VARCHAR(255),
  bcta_pai VARCHAR(255),
  bcta_tel1 VARCHAR(255),
  bcta_tel2 VARCHAR(255),
  bcta_fol VARCHAR(40),
  bcta_sal DECIMAL(18,6),
  bcta_rep INT,
  PRIMARY KEY (bcta_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE bandoc (
  bdoc_cta VARCHAR(40) NOT NULL,
  bdoc_tip SMALLINT NOT NULL,
  bdoc_fol VARCHAR(40) NOT NULL,
  bdoc_rub VARCHAR(40),
  bdoc_fch DATETIME,
  bdoc_sta VARCHAR(255),
  bdoc_ben VARCHAR(255),
  bdoc_imp DECIMAL(18,6),
  bdoc_con VARCHAR(255),
  bdoc_ref_mod VARCHAR(255),
  bdoc_ref_tip SMALLINT,
  bdoc_ref_fol VARCHAR(255),
  bdoc_ref_esp VARCHAR(255),
  bdoc_fch_can DATETIME,
  PRIMARY KEY (bdoc_cta,bdoc_tip,bdoc_fol)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE comapl (
  capl_suc VARCHAR(40),
  capl_tip SMALLINT,
  capl_fol VARCHAR(40),
  capl_ref_tip SMALLINT,
  capl_ref_fol VARCHAR(255),
  capl_ref_pro VARCHAR(255),
  capl_imp DECIMAL(18,6)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE comcfggir (
  ccg_cod VARCHAR(40) NOT NULL,
  ccg_nom VARCHAR(255),
  PRIMARY KEY (ccg_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE comcfgmov (
  ccm_cod SMALLINT NOT NULL,
  ccm_nom VARCHAR(255),
  ccm_abr VARCHAR(255),
  ccm_tip SMALLINT,
  ccm_rep INT,
  PRIMARY KEY (ccm_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE comcfgpar (
  ccp_mod_cos SMALLINT,
  ccp_sol_doc TINYINT(1)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE comcfgtip (
  cct_cod VARCHAR(40) NOT NULL,
  cct_nom VARCHAR(255),
  PRIMARY KEY (cct_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE comdoc (
  cdoc_suc VARCHAR(40) NOT NULL,
  cdoc_tip SMALLINT NOT NULL,
  cdoc_fol VARCHAR(40) NOT NULL,
  cdoc_pro VARCHAR(40),
  cdoc_fch DATETIME,
  cdoc_sta VARCHAR(255),
  cdoc_sub DECIMAL(18,6),
  cdoc_imp DECIMAL(18,6),
  cdoc_tot DECIMAL(18,6),
  cdoc_sal DECIMAL(18,6),
  cdoc_ref_mod VARCHAR(255),
  cdoc_ref_tip SMALLINT,
  cdoc_ref_fol VARCHAR(255),
  cdoc_ref_esp VARCHAR(255),
  cdoc_fch_ven DATETIME,
  cdoc_fch_can DATETIME,
  cdoc_uuid VARCHAR(40),
  PRIMARY KEY (cdoc_suc,cdoc_tip,cdoc_fol)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE compro (
  cpro_cod VARCHAR(40) NOT NULL,
  cpro_rub VARCHAR(40),
  cpro_nom_fis VARCHAR(255),
  cpro_nom_com VARCHAR(255),
  cpro_cal VARCHAR(255),
  cpro_num_ext VARCHAR(255),
  cpro_num_int VARCHAR(255),
  cpro_col VARCHAR(255),
  cpro_cp VARCHAR(255),
  cpro_ciu VARCHAR(255),
  cpro_mun VARCHAR(255),
  cpro_est VARCHAR(255),
  cpro_pai VARCHAR(255),
  cpro_tel1 VARCHAR(255),
  cpro_tel2 VARCHAR(255),
  cpro_rfc VARCHAR(255),
  cpro_dia_cre INT,
  cpro_com TEXT,
  cpro_tip VARCHAR(40),
  cpro_gir VARCHAR(40),
  PRIMARY KEY (cpro_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE comren (
  cren_suc VARCHAR(40) NOT NULL,
  cren_tip SMALLINT NOT NULL,
  cren_fol VARCHAR(40) NOT NULL,
  cren_pro VARCHAR(40),
  cren_ren INT NOT NULL,
  cren_can DECIMAL(18,6),
  cren_uni VARCHAR(40),
  cren_art VARCHAR(40),
  cren_des VARCHAR(255),
  cren_sub_uni DECIMAL(18,6),
  cren_imp_uni DECIMAL(18,6),
  cren_sub_tot DECIMAL(18,6),
  cren_imp_tot DECIMAL(18,6),
  cren_tot DECIMAL(18,6),
  PRIMARY KEY (cren_suc,cren_tip,cren_fol,cren_ren)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE comsal (
  csal_suc VARCHAR(40) NOT NULL,
  csal_pro VARCHAR(40) NOT NULL,
  csal_sal DECIMAL(18,6),
  PRIMARY KEY (csal_suc,csal_pro)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE configuracion (
  cfg_avi_fro VARCHAR(255),
  cfg_avi_hos VARCHAR(255),
  cfg_avi_pto INT,
  cfg_avi_ssl TINYINT(1),
  cfg_avi_usu VARCHAR(255),
  cfg_avi_pas VARCHAR(255),
  cfg_avi_asu VARCHAR(255),
  cfg_fe_key VARCHAR(255),
  cfg_fe_cer VARCHAR(255),
  cfg_fe_pas VARCHAR(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE consultas (
  con_cod INT NOT NULL AUTO_INCREMENT,
  con_mod VARCHAR(255),
  con_tip SMALLINT,
  con_nom VARCHAR(255),
  con_des VARCHAR(255),
  con_use_pag TINYINT(1),
  con_con LONGTEXT,
  PRIMARY KEY (con_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE coocfgpar (
  cocp_clf_env VARCHAR(255),
  cocp_clf_rec VARCHAR(255),
  cocp_cfg_env LONGTEXT,
  cocp_cfg_rec LONGTEXT,
  cocp_cfg_sal LONGTEXT,
  cocp_cfg_cor LONGTEXT
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE coopes (
  copes_cod VARCHAR(40) NOT NULL,
  copes_nom VARCHAR(255),
  copes_cli VARCHAR(40),
  copes_pro VARCHAR(40),
  PRIMARY KEY (copes_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE dashboards (
  das_cod INT NOT NULL AUTO_INCREMENT,
  das_mod VARCHAR(255),
  das_tip SMALLINT,
  das_nom VARCHAR(255),
  das_des VARCHAR(255),
  das_rep LONGTEXT,
  das_sql_per LONGTEXT,
  PRIMARY KEY (das_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE folios (
  fol_suc VARCHAR(40) NOT NULL,
  fol_mod VARCHAR(40) NOT NULL,
  fol_mov SMALLINT NOT NULL,
  fol_sig VARCHAR(255),
  PRIMARY KEY (fol_suc,fol_mod,fol_mov)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE genemp (
  gemp_nom_fis VARCHAR(255),
  gemp_nom_com VARCHAR(255),
  gemp_cal VARCHAR(255),
  gemp_num_ext VARCHAR(255),
  gemp_num_int VARCHAR(255),
  gemp_col VARCHAR(255),
  gemp_cp VARCHAR(255),
  gemp_ciu VARCHAR(255),
  gemp_mun VARCHAR(255),
  gemp_est VARCHAR(255),
  gemp_pai VARCHAR(255),
  gemp_tel1 VARCHAR(255),
  gemp_tel2 VARCHAR(255),
  gemp_rfc VARCHAR(255),
  gemp_web VARCHAR(255),
  gemp_reg_fis VARCHAR(40)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE gengpousu (
  ggus_cod VARCHAR(40) NOT NULL,
  ggus_nom VARCHAR(255),
  ggus_par LONGTEXT,
  PRIMARY KEY (ggus_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE genimp (
  gimp_cod SMALLINT NOT NULL,
  gimp_fac DECIMAL(18,6),
  PRIMARY KEY (gimp_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE gensuc (
  gsuc_cod VARCHAR(40) NOT NULL,
  gsuc_nom VARCHAR(255),
  gsuc_cal VARCHAR(255),
  gsuc_num_ext VARCHAR(255),
  gsuc_num_int VARCHAR(255),
  gsuc_col VARCHAR(255),
  gsuc_cp VARCHAR(255),
  gsuc_ciu VARCHAR(255),
  gsuc_mun VARCHAR(255),
  gsuc_est VARCHAR(255),
  gsuc_pai VARCHAR(255),
  gsuc_tel1 VARCHAR(255),
  gsuc_tel2 VARCHAR(255),
  gsuc_app_cli VARCHAR(255),
  PRIMARY KEY (gsuc_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE gentc (
  gtc_cod SMALLINT NOT NULL,
  gtc_nom VARCHAR(255),
  gtc_tc DECIMAL(18,6),
  PRIMARY KEY (gtc_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE genusu (
  gusu_cod VARCHAR(40) NOT NULL,
  gusu_nom VARCHAR(255),
  gusu_pas VARCHAR(255),
  gusu_par LONGTEXT,
  PRIMARY KEY (gusu_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE invart (
  iart_cod VARCHAR(40) NOT NULL,
  iart_clf VARCHAR(40),
  iart_nom VARCHAR(255),
  iart_uni_com VARCHAR(255),
  iart_uni_ven VARCHAR(255),
  iart_fac_con DECIMAL(18,6),
  iart_cos DECIMAL(18,6),
  iart_imp_com DECIMAL(18,6),
  iart_imp_ven DECIMAL(18,6),
  iart_es_mod TINYINT(1),
  iart_con_exi TINYINT(1),
  iart_es_kit TINYINT(1),
  iart_sat_pro VARCHAR(40),
  iart_sat_uni VARCHAR(40),
  iart_des TEXT,
  iart_mar VARCHAR(255),
  iart_con_ser TINYINT(1),
  iart_eti TINYINT(1),
  iart_lng_ser INT,
  iart_exi_blo TINYINT(1),
  iart_blo_mov TINYINT(1),
  PRIMARY KEY (iart_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE invcfgmov (
  icm_cod SMALLINT NOT NULL,
  icm_nom VARCHAR(255),
  icm_abr VARCHAR(255),
  icm_tip SMALLINT,
  icm_rep INT,
  PRIMARY KEY (icm_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE invcfgpar (
  icp_val_exi SMALLINT,
  icp_per_dup TINYINT(1),
  icp_per_mul TINYINT(1),
  icp_con_host VARCHAR(255),
  icp_con_uuid VARCHAR(255),
  icp_cal_pre SMALLINT,
  icp_mod_cos TINYINT(1)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE invclf (
  iclf_cod VARCHAR(40) NOT NULL,
  iclf_nom VARCHAR(255),
  iclf_dia_gar INT,
  iclf_app_inc TINYINT(1),
  PRIMARY KEY (iclf_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE invdesc (
  idsc_cod INT NOT NULL AUTO_INCREMENT,
  idsc_suc VARCHAR(40),
  idsc_ord INT,
  idsc_clf VARCHAR(40),
  idsc_art VARCHAR(40),
  idsc_tip VARCHAR(40),
  idsc_gir VARCHAR(40),
  idsc_reg TINYINT(1),
  idsc_por DECIMAL(18,6),
  idsc_fch_ini DATETIME,
  idsc_fch_fin DATETIME,
  PRIMARY KEY (idsc_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE invdoc (
  idoc_suc VARCHAR(40) NOT NULL,
  idoc_tip SMALLINT NOT NULL,
  idoc_fol VARCHAR(40) NOT NULL,
  idoc_fch DATETIME,
  idoc_sta VARCHAR(255),
  idoc_con VARCHAR(255),
  idoc_imp DECIMAL(18,6),
  idoc_ref_mod VARCHAR(255),
  idoc_ref_tip SMALLINT,
  idoc_ref_fol VARCHAR(255),
  idoc_ref_esp VARCHAR(255),
  idoc_fch_can DATETIME,
  PRIMARY KEY (idoc_suc,idoc_tip,idoc_fol)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE invexi (
  iexi_suc VARCHAR(40) NOT NULL,
  iexi_art VARCHAR(40) NOT NULL,
  iexi_min DECIMAL(18,6),
  iexi_max DECIMAL(18,6),
  iexi_exi DECIMAL(18,6),
  iexi_dia_gar INT,
  PRIMARY KEY (iexi_suc,iexi_art)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE invkit (
  ikit_art VARCHAR(40) NOT NULL,
  ikit_ren INT NOT NULL,
  ikit_can DECIMAL(18,6),
  ikit_com VARCHAR(40),
  PRIMARY KEY (ikit_art,ikit_ren)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE invlismar (
  ilm_lis SMALLINT NOT NULL,
  ilm_cat VARCHAR(40) NOT NULL,
  ilm_cod VARCHAR(40) NOT NULL,
  ilm_mar DECIMAL(18,6),
  ilm_tip SMALLINT,
  PRIMARY KEY (ilm_lis,ilm_cat,ilm_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE invlispre (
  ilpr_cod SMALLINT NOT NULL,
  ilpr_art VARCHAR(40) NOT NULL,
  ilpr_pre DECIMAL(18,6),
  PRIMARY KEY (ilpr_cod,ilpr_art)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE invlisprenam (
  ilpn_cod SMALLINT NOT NULL,
  ilpn_nom VARCHAR(255),
  ilpn_mar DECIMAL(18,6),
  ilpn_tip SMALLINT,
  PRIMARY KEY (ilpn_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE invren (
  iren_suc VARCHAR(40) NOT NULL,
  iren_tip SMALLINT NOT NULL,
  iren_fol VARCHAR(40) NOT NULL,
  iren_ren INT NOT NULL,
  iren_can DECIMAL(18,6),
  iren_uni VARCHAR(40),
  iren_fac_con DECIMAL(18,6),
  iren_art VARCHAR(40),
  iren_des VARCHAR(255),
  iren_imp_uni DECIMAL(18,6),
  iren_imp_tot DECIMAL(18,6),
  PRIMARY KEY (iren_suc,iren_tip,iren_fol,iren_ren)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE invser (
  iser_art VARCHAR(40) NOT NULL,
  iser_ser VARCHAR(40) NOT NULL,
  iser_suc VARCHAR(40),
  PRIMARY KEY (iser_art,iser_ser)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE invserhis (
  iserh_art VARCHAR(40),
  iserh_cod INT NOT NULL AUTO_INCREMENT,
  iserh_des_esp VARCHAR(255),
  iserh_des_fol VARCHAR(255),
  iserh_des_mod VARCHAR(255),
  iserh_des_suc VARCHAR(255),
  iserh_des_tip SMALLINT,
  iserh_fch DATETIME,
  iserh_ori_esp VARCHAR(255),
  iserh_ori_fol VARCHAR(255),
  iserh_ori_mod VARCHAR(255),
  iserh_ori_ren INT,
  iserh_ori_suc VARCHAR(255),
  iserh_ori_tip SMALLINT,
  iserh_ser VARCHAR(40),
  PRIMARY KEY (iserh_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE mensajes (
  men_cod INT NOT NULL AUTO_INCREMENT,
  men_nom VARCHAR(255),
  men_con LONGTEXT,
  PRIMARY KEY (men_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE parametrosespeciales (
  pes_cat VARCHAR(40) NOT NULL,
  pes_cod VARCHAR(40) NOT NULL,
  pes_par LONGTEXT,
  PRIMARY KEY (pes_cat,pes_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE plantillas (
  pla_cod SMALLINT NOT NULL,
  pla_con LONGTEXT,
  PRIMARY KEY (pla_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE pvtacfgmov (
  pvcm_adi_art VARCHAR(40),
  pvcm_adi_imp DECIMAL(18,6),
  pvcm_cod SMALLINT NOT NULL,
  pvcm_nom VARCHAR(255),
  pvcm_sol_cli TINYINT(1),
  pvcm_sol_nom TINYINT(1),
  PRIMARY KEY (pvcm_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE pvtacfgpar (
  pvcp_ini_fol TINYINT(1),
  pvcp_fac_art VARCHAR(40),
  pvcp_uno_def TINYINT(1),
  pvcp_pag_tot TINYINT(1),
  pvcp_cfg_tic LONGTEXT,
  pvcp_cfg_cor LONGTEXT,
  pvcp_cfg_pag LONGTEXT,
  pvcp_cfg_seg LONGTEXT,
  pvcp_cfg_efe LONGTEXT
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE pvtadoc (
  pvdoc_suc VARCHAR(40),
  pvdoc_ref_tip SMALLINT,
  pvdoc_ref_fol VARCHAR(255),
  pvdoc_caj VARCHAR(40),
  pvdoc_tip SMALLINT,
  pvdoc_fol VARCHAR(40),
  pvdoc_fch DATETIME,
  pvdoc_nom VARCHAR(255),
  pvdoc_pag_efe DECIMAL(18,6),
  pvdoc_pag_tar DECIMAL(18,6),
  pvdoc_pag_tb DECIMAL(18,6),
  pvdoc_pag_td DECIMAL(18,6),
  pvdoc_pag_cam DECIMAL(18,6)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE pvtaefe (
  pvefe_suc VARCHAR(40),
  pvefe_caj VARCHAR(40),
  pvefe_tip SMALLINT,
  pvefe_fch DATETIME,
  pvefe_com VARCHAR(255),
  pvefe_tot DECIMAL(18,6)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE pvtatem (
  pvtem_suc VARCHAR(40),
  pvtem_caj VARCHAR(40),
  pvtem_nom VARCHAR(255),
  pvtem_inf LONGTEXT
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE reportes (
  rep_cod INT NOT NULL AUTO_INCREMENT,
  rep_mod VARCHAR(255),
  rep_tip SMALLINT,
  rep_nom VARCHAR(255),
  rep_des VARCHAR(255),
  rep_rep LONGTEXT,
  rep_sql_per LONGTEXT,
  PRIMARY KEY (rep_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE rescfgpar (
  rcp_cfg_pre LONGTEXT,
  rcp_cfg_srv_tip SMALLINT
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE satadu (
  sadu_cod VARCHAR(40) NOT NULL,
  sadu_nom VARCHAR(255),
  PRIMARY KEY (sadu_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE satban (
  sban_cod VARCHAR(40) NOT NULL,
  sban_nom VARCHAR(255),
  PRIMARY KEY (sban_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE satforpag (
  sfpa_cod VARCHAR(40) NOT NULL,
  sfpa_nom VARCHAR(255),
  PRIMARY KEY (sfpa_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE satmetpag (
  smpa_cod VARCHAR(40) NOT NULL,
  smpa_nom VARCHAR(255),
  PRIMARY KEY (smpa_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE satmon (
  smon_cod VARCHAR(40) NOT NULL,
  smon_nom VARCHAR(255),
  PRIMARY KEY (smon_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE satpro (
  spro_cod VARCHAR(40) NOT NULL,
  spro_nom VARCHAR(255),
  PRIMARY KEY (spro_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE satregfis (
  srfi_cod VARCHAR(40) NOT NULL,
  srfi_nom VARCHAR(255),
  PRIMARY KEY (srfi_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE sattipcom (
  stco_cod VARCHAR(40) NOT NULL,
  stco_nom VARCHAR(255),
  PRIMARY KEY (stco_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE satuni (
  suni_cod VARCHAR(40) NOT NULL,
  suni_nom VARCHAR(255),
  PRIMARY KEY (suni_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE satuso (
  suso_cod VARCHAR(40) NOT NULL,
  suso_nom VARCHAR(255),
  PRIMARY KEY (suso_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE venapl (
  vapl_suc VARCHAR(40),
  vapl_tip SMALLINT,
  vapl_fol VARCHAR(40),
  vapl_ref_suc VARCHAR(255),
  vapl_ref_tip SMALLINT,
  vapl_ref_fol VARCHAR(255),
  vapl_ref_cli VARCHAR(255),
  vapl_imp DECIMAL(18,6),
  vapl_num_par SMALLINT,
  vapl_sal_ant DECIMAL(18,6)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE vencfggir (
  vcg_cod VARCHAR(40) NOT NULL,
  vcg_nom VARCHAR(255),
  PRIMARY KEY (vcg_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE vencfgmov (
  vcm_cod SMALLINT NOT NULL,
  vcm_nom VARCHAR(255),
  vcm_abr VARCHAR(255),
  vcm_tip SMALLINT,
  vcm_rep INT,
  PRIMARY KEY (vcm_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE vencfgpar (
  vcp_sin_pre TINYINT(1),
  vcp_mod_pre SMALLINT,
  vcp_sol_ven TINYINT(1),
  vcp_tel_obl TINYINT(1),
  vcp_un_doc TINYINT(1)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE vencfgtip (
  vct_cod VARCHAR(40) NOT NULL,
  vct_nom VARCHAR(255),
  PRIMARY KEY (vct_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE vencli (
  vcli_cod VARCHAR(40) NOT NULL,
  vcli_nom_fis VARCHAR(255),
  vcli_nom_com VARCHAR(255),
  vcli_cal VARCHAR(255),
  vcli_num_ext VARCHAR(255),
  vcli_num_int VARCHAR(255),
  vcli_col VARCHAR(255),
  vcli_cp VARCHAR(255),
  vcli_ciu VARCHAR(255),
  vcli_mun VARCHAR(255),
  vcli_est VARCHAR(255),
  vcli_pai VARCHAR(255),
  vcli_tel1 VARCHAR(255),
  vcli_tel2 VARCHAR(255),
  vcli_rfc VARCHAR(255),
  vcli_dia_cre INT,
  vcli_com TEXT,
  vcli_tip VARCHAR(40),
  vcli_gir VARCHAR(40),
  vcli_lis_pre SMALLINT,
  vcli_ret_isr DECIMAL(18,6),
  vcli_ret_iva DECIMAL(18,6),
  vcli_reg_fis VARCHAR(40),
  PRIMARY KEY (vcli_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE vendoc (
  vdoc_suc VARCHAR(40) NOT NULL,
  vdoc_tip SMALLINT NOT NULL,
  vdoc_fol VARCHAR(40) NOT NULL,
  vdoc_cli VARCHAR(40),
  vdoc_fch DATETIME,
  vdoc_sta VARCHAR(255),
  vdoc_sub DECIMAL(18,6),
  vdoc_dsc DECIMAL(18,6),
  vdoc_imp DECIMAL(18,6),
  vdoc_tot DECIMAL(18,6),
  vdoc_sal DECIMAL(18,6),
  vdoc_ref_mod VARCHAR(255),
  vdoc_ref_tip SMALLINT,
  vdoc_ref_fol VARCHAR(255),
  vdoc_ref_esp VARCHAR(255),
  vdoc_fch_ven DATETIME,
  vdoc_fch_can DATETIME,
  vdoc_met_pag VARCHAR(40),
  vdoc_for_pag VARCHAR(40),
  vdoc_uso_cfd VARCHAR(40),
  vdoc_fch_pag DATETIME,
  vdoc_ven VARCHAR(40),
  vdoc_pag_efe DECIMAL(18,6),
  vdoc_pag_tar DECIMAL(18,6),
  vdoc_pag_tb DECIMAL(18,6),
  vdoc_pag_td DECIMAL(18,6),
  vdoc_pag_cam DECIMAL(18,6),
  vdoc_isr_ret DECIMAL(18,6),
  vdoc_iva_ret DECIMAL(18,6),
  vdoc_uuid_sus VARCHAR(255),
  vdoc_uuid_can VARCHAR(255),
  vdoc_caj VARCHAR(40),
  vdoc_cos DECIMAL(18,6),
  PRIMARY KEY (vdoc_suc,vdoc_tip,vdoc_fol)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE venren (
  vren_suc VARCHAR(40) NOT NULL,
  vren_tip SMALLINT NOT NULL,
  vren_fol VARCHAR(40) NOT NULL,
  vren_cli VARCHAR(40),
  vren_ren INT NOT NULL,
  vren_can DECIMAL(18,6),
  vren_uni VARCHAR(40),
  vren_art VARCHAR(40),
  vren_des VARCHAR(255),
  vren_sub_uni DECIMAL(18,6),
  vren_imp_uni DECIMAL(18,6),
  vren_sub_tot DECIMAL(18,6),
  vren_dsc DECIMAL(18,6),
  vren_imp_tot DECIMAL(18,6),
  vren_tot DECIMAL(18,6),
  vren_isr_ret DECIMAL(18,6),
  vren_iva_ret DECIMAL(18,6),
  vren_cos_uni DECIMAL(18,6),
  vren_cos_tot DECIMAL(18,6),
  PRIMARY KEY (vren_suc,vren_tip,vren_fol,vren_ren)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE vensal (
  vsal_suc VARCHAR(40) NOT NULL,
  vsal_cli VARCHAR(40) NOT NULL,
  vsal_sal DECIMAL(18,6),
  PRIMARY KEY (vsal_suc,vsal_cli)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE vensat (
  vsat_suc VARCHAR(40) NOT NULL,
  vsat_tip SMALLINT NOT NULL,
  vsat_fol VARCHAR(40) NOT NULL,
  vsat_cad LONGTEXT,
  vsat_uuid VARCHAR(40),
  vsat_fch VARCHAR(40),
  vsat_cer LONGTEXT,
  vsat_cer_sat LONGTEXT,
  vsat_sel LONGTEXT,
  vsat_sel_sat LONGTEXT,
  vsat_xml LONGTEXT,
  PRIMARY KEY (vsat_suc,vsat_tip,vsat_fol)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE venven (
  vven_cod VARCHAR(40) NOT NULL,
  vven_nom VARCHAR(255),
  vven_cal VARCHAR(255),
  vven_num_ext VARCHAR(255),
  vven_num_int VARCHAR(255),
  vven_col VARCHAR(255),
  vven_cp VARCHAR(255),
  vven_ciu VARCHAR(255),
  vven_mun VARCHAR(255),
  vven_est VARCHAR(255),
  vven_pai VARCHAR(255),
  vven_tel1 VARCHAR(255),
  vven_tel2 VARCHAR(255),
  vven_app_suc VARCHAR(255),
  vven_app_pas VARCHAR(255),
  PRIMARY KEY (vven_cod)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE version (
  ver_may SMALLINT,
  ver_men SMALLINT
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- View named by the bank auxiliary report (Filtros/Bancos/Auxiliar: opening balance):
-- bank movements with their branch, signed by the movement type (1 adds to the balance, 2 takes from it).
CREATE VIEW documentos AS
SELECT bdoc_cta AS Cuenta, bdoc_tip AS Tipo, bdoc_fol AS Folio, bdoc_fch AS Fecha, bdoc_sta AS Estatus,
       bcta_suc AS Sucursal, IF(bcm_tip = 2, -bdoc_imp, bdoc_imp) AS Importe
FROM bandoc
JOIN bancta ON bcta_cod = bdoc_cta
LEFT JOIN bancfgmov ON bcm_cod = bdoc_tip;

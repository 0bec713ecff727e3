DROP TABLE IF EXISTS packinginfo;
CREATE TABLE packinginfo (
  packinglistno varchar(255) DEFAULT NULL,
  buyercode varchar(255) DEFAULT NULL,
  exporter varchar(255) DEFAULT NULL,
  buyerifother varchar(255) DEFAULT NULL,
  consignee varchar(255) DEFAULT NULL,
  exporterref varchar(255) DEFAULT NULL,
  notifyaddress varchar(255) DEFAULT NULL,
  precarriageby varchar(255) DEFAULT NULL,
  placeofreceipt varchar(255) DEFAULT NULL,
  countryoforgin varchar(255) DEFAULT NULL,
  countryoffinal varchar(255) DEFAULT NULL,
  vesselfilghtno varchar(255) DEFAULT NULL,
  portofloading varchar(255) DEFAULT NULL,
  portofdischarge varchar(255) DEFAULT NULL,
  finaldestination varchar(255) DEFAULT NULL,
  termofpayment varchar(255) DEFAULT NULL,
  marksno varchar(255) DEFAULT NULL,
  kindsofpackage varchar(255) DEFAULT NULL,
  descriptionofgoods varchar(255) DEFAULT NULL
);

#!/bin/sh
# Installs the SAS stand-in at /CotQuestG/SAS Scripts/ under the names of the scripts that the
# program starts, and links /C:/CotQuestG to /CotQuestG, so that "C:\CotQuestG\..." read from /
# and the path that Process.Start runs reach one folder.
set -e
mkdir -p "/CotQuestG/SAS Scripts" /C:
for name in GUI_cot_analysis_Fixed_Lowest_k GUI_cot_analysis_k_not_fixed GUI_outlier_detection; do
    install -m 755 "$(dirname "$0")/sas-standin.sh" "/CotQuestG/SAS Scripts/$name.sas"
done
ln -sfn /CotQuestG /C:/CotQuestG
